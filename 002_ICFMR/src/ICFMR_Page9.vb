''' <summary>
''' Page 9, balance sheet, liabilities and capital: the lines of table Page9 with their balance
''' sheet amounts, as page 8 shows the assets. The page computes and stores its subtotals and
''' totals; line 47, total liabilities and capital, is what the validation edits compare with page
''' 8's total assets.
''' </summary>
Public Class ICFMR_Page9
    Inherits ICFMR_TablePage

    ''' <summary>
    ''' Headings 1, 11 and 18; totals 10 (line 39, current liabilities), 16 (line 44, long-term
    ''' liabilities), 17 (line 45, liabilities), 25 (line 46, capital) and 26 (line 47, liabilities
    ''' and capital).
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {1, 10, 11, 16, 17, 18, 25, 26}

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page9 order by Pg9_Page9_PK")
        mStrCaptions.Add("Pg9_SrNo", "No")
        mStrCaptions.Add("Pg9_Description", "Accounts")
        mStrCaptions.Add("Pg9_BalanceSheetAmt", "Balance Sheet Per Books")
        mIntWidths.Add("Pg9_BalanceSheetAmt", 170)
        mObjNumKeyPress = AddressOf ClsCommonValidation.Sub_DgSchCBalLiabilityKeyPress
        mIntUntypedKeys = IntUntypedKeys
    End Sub

    Protected Overrides Sub Sub_Compute()
        Sub_SetLine(10, Func_Sum(2, 9))
        Sub_SetLine(16, Func_Sum(12, 15))
        Sub_SetLine(17, Func_Line(10) + Func_Line(16))
        Sub_SetLine(25, Func_Sum(19, 24))
        Sub_SetLine(26, Func_Line(17) + Func_Line(25))
    End Sub
End Class
