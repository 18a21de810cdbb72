''' <summary>
''' Page 18, Schedule E, the income adjustments (table Page18a), the main part of the page 18
''' report.
''' </summary>
Public Class ICFMR_AdjustmentsForIncome
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page18a order by Pg18a_Page18a_PK")
        mObjNumKeyPress = AddressOf ClsCommonValidation.Sub_DgAdjIncomeKeyPress
    End Sub
End Class
