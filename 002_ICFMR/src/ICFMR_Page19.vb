''' <summary>
''' Page 19, Schedule F, costs per day by category: the lines of table Page19 with, for each
''' category and the total, the allowable costs, the client days and the cost per day, as the page
''' 19 report computes them from pages 2 and 11 to 17 (clsCommonFunction.Sub_BindReport). Nothing
''' on it is typed or stored.
''' </summary>
Public Class ICFMR_Page19
    Inherits ICFMR_TablePage

    ''' <summary>
    ''' Categories A to D (keys 1 to 4) and the total (key 5).
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {1, 2, 3, 4, 5}

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select Pg19_Page19_PK, Pg19_SrNo, Pg19_Description, 0.0 as Pg19_AllowableCosts, 0.0 as Pg19_ClientDays, 0.0 as Pg19_CostPerDay from Page19 order by Pg19_Page19_PK")
        mStrComputed = New String() {"_AllowableCosts", "_ClientDays", "_CostPerDay"}
        mIntUntypedKeys = IntUntypedKeys
    End Sub

    ''' <summary>
    ''' Builds the page 19 report and reads its figures (txtA1 to txtD3: allowable costs, client
    ''' days and cost per day of categories A to D; txtD4: the total cost per day). The total's
    ''' allowable costs are the sum of the categories'. The report the program holds stays as it was.
    ''' </summary>
    Protected Overrides Sub Sub_Compute()
        Dim strCategories() As String = {"A", "B", "C", "D"}
        Dim objHeld As CrystalDecisions.CrystalReports.Engine.ReportDocument = ObjReport
        Dim dblTotal As Double
        Dim i As Integer
        Sub_BindReport(18)
        For i = 0 To 3
            Sub_SetLine(i + 1, Func_Figure(strCategories(i) & "1"), "Pg19_AllowableCosts")
            Sub_SetLine(i + 1, Func_Figure(strCategories(i) & "2"), "Pg19_ClientDays")
            Sub_SetLine(i + 1, Func_Figure(strCategories(i) & "3"), "Pg19_CostPerDay")
            dblTotal += Func_Line(i + 1)
        Next
        Sub_SetLine(5, dblTotal, "Pg19_AllowableCosts")
        Sub_SetLine(5, Func_Figure("A2"), "Pg19_ClientDays")
        Sub_SetLine(5, Func_Figure("D4"), "Pg19_CostPerDay")
        ObjReport.Close()
        ObjReport = objHeld
        ' The figures are only shown.
        mTables(0).AcceptChanges()
    End Sub

    ''' <summary>
    ''' The number that the report's text object txt&lt;strName&gt; shows ("$1,234.5" gives 1234.5).
    ''' </summary>
    Private Shared Function Func_Figure(ByVal strName As String) As Double
        Dim txt As CrystalDecisions.CrystalReports.Engine.TextObject = ObjReport.ReportDefinition.ReportObjects("txt" & strName)
        Return Val(Replace(Replace(txt.Text & "", "$", ""), ",", ""))
    End Function
End Class
