''' <summary>
''' Page 9, balance sheet, liabilities and capital: the lines of table Page9 with their balance
''' sheet amounts, as page 8 shows the assets.
''' </summary>
Public Class ICFMR_Page9
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page9 order by Pg9_Page9_PK")
        mStrCaptions.Add("Pg9_SrNo", "No")
        mStrCaptions.Add("Pg9_Description", "Accounts")
        mStrCaptions.Add("Pg9_BalanceSheetAmt", "Balance Sheet Per Books")
        mIntWidths.Add("Pg9_BalanceSheetAmt", 170)
        mObjNumKeyPress = AddressOf ClsCommonValidation.Sub_DgSchCBalLiabilityKeyPress
    End Sub
End Class
