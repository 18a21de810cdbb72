''' <summary>
''' The plain pages (ICFMR_TablePage and the page classes on it), each test on its own copy of the
''' cost-report template opened through clsCommonFunction.con as the program opens a report.
''' </summary>
Public Class TablePagesTests
    Inherits TestSupport

    Private ReadOnly mStrFolder As String = OpenNewProvider()

    Public Overrides Sub Dispose()
        clsCommonFunction.objPage16 = Nothing
        MyBase.Dispose()
    End Sub

    Private Shared Function Func_Find(Of T As Control)(ByVal ctlParent As Control, Optional ByVal strTag As String = Nothing) As T
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is T AndAlso (strTag Is Nothing OrElse strTag.Equals(ctl.Tag)) Then Return CType(ctl, T)
            Dim ctlFound As T = Func_Find(Of T)(ctl, strTag)
            If Not ctlFound Is Nothing Then Return ctlFound
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub GridPageSavesTheCellLeftAndShowsItWhenTheReportIsOpenedAgain()
        Dim dg As DataGrid = Func_Find(Of DataGrid)(Show(New ICFMR_Page9(800, 600)))
        ' Line 31, accounts payable: grid row 1, the balance sheet amount in column 2.
        TypeIn(dg, 1, 2, "1234")
        dg.CurrentCell = New DataGridCell(2, 2)

        OpenReport(mStrFolder)
        clsCommonFunction.objPage9 = Show(New ICFMR_Page9(800, 600))
        clsCommonFunction.objfrmName = "ICFMR_Page9"
        clsCommonFunction.Page_ShowGridData()

        Assert.Equal(1234.0, CDbl(Func_Find(Of DataGrid)(clsCommonFunction.objPage9)(1, 2)))
        clsCommonFunction.objPage9 = Nothing
    End Sub

    <Fact>
    Public Sub OneRowPageSavesItsBoxesAndShowsThemWhenTheReportIsOpenedAgain()
        Dim objPage As ICFMR_Page2 = Show(New ICFMR_Page2(800, 600))
        Func_Find(Of TextBox)(objPage, "Pg2_TotClientDaysPaidAndPayable").Text = "36,500"
        objPage.Deactive()

        OpenReport(mStrFolder)
        objPage = Show(New ICFMR_Page2(800, 600))

        Assert.Equal("36500", Func_Find(Of TextBox)(objPage, "Pg2_TotClientDaysPaidAndPayable").Text)
    End Sub

    <Fact>
    Public Sub PageSavesTheCellBeingTypedAndItsAllowableExpensesWhenTheMainWindowTakesTheFocus()
        Dim frmMain As Form = Show(New Form())
        Dim objPage As New ICFMR_Page11(800, 600)
        objPage.Owner = frmMain
        Show(objPage)
        ' Line 1, QMRP: grid row 1, expenses per books in column 2.
        TypeIn(Func_Find(Of DataGrid)(objPage), 1, 2, "5000")
        frmMain.Focus()
        Application.DoEvents()

        Assert.Equal(5000.0, CDbl(Sql("Select Pg11_ExpensePerBooks from Page11 where Pg11_Page11_PK = 2")))
        Assert.Equal(5000.0, CDbl(Sql("Select Pg11_AllowableExpenses from Page11 where Pg11_Page11_PK = 2")))
    End Sub

    <Fact>
    Public Sub RowTypedIntoTheEmptyLastRowIsSavedOnDownToTheNewEmptyRowBelow()
        Dim dg As DataGrid = Func_Find(Of DataGrid)(Show(New ICFMR_Page22(800, 600)))
        ' Description in column 0, cost in column 2; the cursor is in the empty row already.
        dg.CurrentCell = New DataGridCell(0, 2)
        TypeIn(dg, 0, 0, "Van")
        dg.CurrentCell = New DataGridCell(0, 2)
        Application.DoEvents()
        ' The new empty row is there for the Down key to reach.
        Assert.Equal(2, CType(dg.DataSource, DataView).Count)
        TypeIn(dg, 0, 2, "30000")
        dg.CurrentCell = New DataGridCell(1, 2)
        Application.DoEvents()

        Assert.Equal("Van", Sql("Select Pg22_Description from Page22"))
        Assert.Equal(30000.0, CDbl(Sql("Select Pg22_Cost from Page22")))
    End Sub

    <Fact>
    Public Sub Page18AdjustmentShowsInTheScheduleLineItsTotalsAndTheTableTheReportReads()
        clsCommonFunction.objPage16 = Show(New ICFMR_Page16(800, 600))
        Dim dg16 As DataGrid = Func_Find(Of DataGrid)(clsCommonFunction.objPage16)
        ' Line 37: grid row 0; expenses in column 2, adjustments in 3, allowable expenses in 4.
        TypeIn(dg16, 0, 2, "1000")
        clsCommonFunction.objPage16.Deactive()

        Dim objPage18 As ICFMR_Page18 = Show(New ICFMR_Page18(800, 600))
        Dim dv As DataView = CType(Func_Find(Of DataGrid)(objPage18).DataSource, DataView)
        ' The user types into the empty row at the end.
        Dim drv As DataRowView = dv(dv.Count - 1)
        drv("Pg18b_PageNo") = 16
        drv("Pg18b_SchedLineRef") = "37"
        drv("Pg18b_Explanation") = "Non-allowable interest"
        drv("Pg18b_Amount") = -400
        drv.EndEdit()
        objPage18.Deactive()

        ' Page 16, open, was shown again.
        dg16 = Func_Find(Of DataGrid)(clsCommonFunction.objPage16)
        Assert.Equal(-400.0, CDbl(dg16(0, 3)))
        Assert.Equal(600.0, CDbl(dg16(0, 4)))
        Assert.Equal("-400", clsCommonFunction.objPage16.Controls.Find("txtTotAdjustments", True)(0).Text)
        Assert.Equal(-400.0, CDbl(Sql("Select Pg16_Adjustments from Page16 where Pg16_Page16_PK = 1")))
        Assert.Equal("C", Sql("Select Pg18b_Schedule from Page18b"))

        ' One to line 22 of page 15, closed, in the empty row that follows, is written into its line, but
        ' not into key 23 (line 36), its miscellaneous total, which its own form keeps; page 16 totals schedule C.
        drv = dv(dv.Count - 1)
        drv("Pg18b_PageNo") = 15
        drv("Pg18b_SchedLineRef") = "22"
        drv("Pg18b_Amount") = -250
        drv.EndEdit()
        objPage18.Deactive()
        Assert.Equal(-250.0, Sql("Select Pg15_Adjustments from Page15 where Pg15_Page15_PK = 2"))
        Assert.Equal(-250.0, Sql("Select Pg15_AllowableExpenses from Page15 where Pg15_Page15_PK = 2"))
        Assert.Equal(0.0, Sql("Select Pg15_Adjustments from Page15 where Pg15_Page15_PK = 23"))
        Assert.Equal("-650", clsCommonFunction.objPage16.Controls.Find("txtTotAdjustments", True)(0).Text)

        ' Deleting the adjustment takes it off the line again.
        dv(0).Delete()
        objPage18.Deactive()
        Assert.Equal(1000.0, CDbl(Func_Find(Of DataGrid)(clsCommonFunction.objPage16)(0, 4)))
    End Sub

    <Fact>
    Public Sub PagesAreReadOnlyWhileNoReportIsOpen()
        clsCommonFunction.DataFileOpen = False
        Dim objPage11 As ICFMR_Page11 = Show(New ICFMR_Page11(800, 600))
        Dim dg As DataGrid = Func_Find(Of DataGrid)(objPage11)
        Dim txtDays As TextBox = Func_Find(Of TextBox)(Show(New ICFMR_Page2(800, 600)), "Pg2_TotClientDaysPaidAndPayable")

        ' The lines show, and nothing takes an edit.
        Assert.Equal("QMRP", dg(1, 1))
        Assert.False(dg.Enabled)
        Assert.True(dg.TableStyles(0).ReadOnly)
        Assert.False(txtDays.Enabled)
        dg(1, 2) = 99
        objPage11.Deactive()
        Assert.True(IsDBNull(Sql("Select Pg11_ExpensePerBooks from Page11 where Pg11_Page11_PK = 2")))
    End Sub

    <Fact>
    Public Sub PageSavesNothingOnceAnotherReportIsOpen()
        Dim objPage As ICFMR_Page11 = Show(New ICFMR_Page11(800, 600))
        TypeIn(Func_Find(Of DataGrid)(objPage), 1, 2, "5000")
        clsCommonFunction.CurrentDataSelected = "7654321_06-30-2006"
        objPage.Deactive()
        clsCommonFunction.CurrentDataSelected = Nothing

        Assert.True(IsDBNull(Sql("Select Pg11_ExpensePerBooks from Page11 where Pg11_Page11_PK = 2")))
    End Sub

    Private Shared Function Func_Amount(ByVal intPage As Integer, ByVal intKey As Integer, Optional ByVal strColumn As String = "Amount") As Object
        Return Sql("Select Pg" & intPage & "_" & strColumn & " from Page" & intPage & " where Pg" & intPage & "_Page" & intPage & "_PK = ?", intKey)
    End Function

    <Fact>
    Public Sub Page9ComputesAndStoresItsTotalsAndItsTotalCellsTakeNoInput()
        Dim objPage As ICFMR_Page9 = Show(New ICFMR_Page9(800, 600))
        Dim dg As DataGrid = Func_Find(Of DataGrid)(objPage)
        ' Grid row r is key r + 1, the amount column 2: line 31 (key 2), line 40 (key 12), retained
        ' earnings (key 21), and line 47 (key 26), a total.
        TypeIn(dg, 1, 2, "1000")
        TypeIn(dg, 11, 2, "50000")
        TypeIn(dg, 20, 2, "12000")
        TypeIn(dg, 25, 2, "7")
        Assert.False(CType(dg.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn).TextBox.Visible)
        objPage.Deactive()

        ' Lines 39, 44, 45, 46 and 47 on the page and in the report.
        Dim dblTotals() As Double = {1000, 50000, 51000, 12000, 63000}
        Dim intKeys() As Integer = {10, 16, 17, 25, 26}
        For i As Integer = 0 To 4
            Assert.Equal(dblTotals(i), CDbl(dg(intKeys(i) - 1, 2)))
            Assert.Equal(dblTotals(i), Func_Amount(9, intKeys(i), "BalanceSheetAmt"))
        Next
    End Sub

    <Fact>
    Public Sub Page10ComputesAndStoresItsTotalsFromItsLinesItsMiscellaneousTabAndTheSchedules()
        Sql("Insert into Page10Misc (Pg10Misc_Description, Pg10Misc_Amount) values ('Sale of scrap', 250)")
        Sql("Update Page11 set Pg11_ExpensePerBooks = 300000 where Pg11_Page11_PK = 2")
        Sql("Update Page15 set Pg15_ExpensePerBooks = 10000 where Pg15_Page15_PK = 2")
        Sql("Update Page17 set Pg17_ExpensePerBooks = 5000 where Pg17_Page17_PK = 2")
        Dim objPage As ICFMR_Page10 = Show(New ICFMR_Page10(800, 600))
        Dim dg As DataGrid = Func_Find(Of DataGrid)(objPage)
        ' Grid row r is key r + 1: Medicaid (line 48, key 2), interest income (line 53, key 8), and
        ' line 73, total revenue (key 28).
        TypeIn(dg, 1, 2, "500000")
        TypeIn(dg, 7, 2, "1000")
        TypeIn(dg, 27, 2, "9")
        objPage.Deactive()

        ' Lines 52, 71 (the miscellaneous tab), 72, 73, 74 (schedules A-D) and 75.
        Dim dblTotals() As Double = {500000, 250, 1250, 501250, 315000, 186250}
        Dim intKeys() As Integer = {6, 26, 27, 28, 29, 30}
        For i As Integer = 0 To 5
            Assert.Equal(dblTotals(i), CDbl(dg(intKeys(i) - 1, 2)))
            Assert.Equal(dblTotals(i), Func_Amount(10, intKeys(i)))
        Next
    End Sub

    <Fact>
    Public Sub ScheduleHeadingTakesNoAmountAndIsNotCounted()
        ' 77 saved on page 11's heading before it was locked.
        Sql("Update Page11 set Pg11_ExpensePerBooks = 77, Pg11_AllowableExpenses = 77 where Pg11_Page11_PK = 1")
        Dim objPage As ICFMR_Page11 = Show(New ICFMR_Page11(800, 600))
        Dim dg As DataGrid = Func_Find(Of DataGrid)(objPage)
        TypeIn(dg, 0, 2, "77")
        Assert.False(CType(dg.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn).TextBox.Visible)
        TypeIn(dg, 1, 2, "5000")
        objPage.Deactive()

        Assert.True(IsDBNull(dg(0, 2)))
        Assert.Equal("5,000", objPage.Controls.Find("txtTotExpPerBk", True)(0).Text)
        Assert.Equal("5,000", objPage.Controls.Find("txtTotAllowableExpenses", True)(0).Text)
        Assert.True(IsDBNull(Func_Amount(11, 1, "ExpensePerBooks")))
        Assert.True(IsDBNull(Func_Amount(11, 1, "AllowableExpenses")))
    End Sub

    <Fact>
    Public Sub Page19ShowsEachCategorysAllowableCostsClientDaysAndCostPerDayAsItsReportComputesThem()
        Sql("Update Page2 set Pg2_TotClientDaysPaidAndPayable = 365")
        Sql("Update Page11 set Pg11_AllowableExpenses = 30000 where Pg11_Page11_PK = 2")
        Sql("Update Page12 set Pg12_AllowableExpenses = 6500 where Pg12_Page12_PK = 1")
        Sql("Update Page13 set Pg13_AllowableExpenses = 1000 where Pg13_Page13_PK = 2")
        Sql("Update Page17 set Pg17_AllowableExpenses = 3650 where Pg17_Page17_PK = 2")
        Dim dg As DataGrid = Func_Find(Of DataGrid)(Show(New ICFMR_Page19(800, 600)))

        ' A (pages 11 and 12), B (1000 / 365 = 2.74), C (none), D, and the total; nothing to save.
        Dim dblFigures(,) As Double = {{36500, 365, 100}, {1000, 365, 2.74}, {0, 365, 0}, {3650, 365, 10}, {41150, 365, 112.74}}
        For intRow As Integer = 0 To 4
            For intCol As Integer = 0 To 2
                Assert.Equal(dblFigures(intRow, intCol), CDbl(dg(intRow, intCol + 2)))
            Next
        Next
        Assert.Null(CType(dg.DataSource, DataView).Table.GetChanges())
    End Sub

    <Fact>
    Public Sub Page24ComputesAndStoresItsLinesFromLines1To4AndScheduleA()
        Sql("Update Page11 set Pg11_AllowableExpenses = 100000 where Pg11_Page11_PK = 2")
        Sql("Update Page12 set Pg12_AllowableExpenses = 20000 where Pg12_Page12_PK = 1")
        Dim objPage As ICFMR_Page24 = Show(New ICFMR_Page24(800, 600))
        Dim dg As DataGrid = Func_Find(Of DataGrid)(objPage)
        ' Grid row r is line r + 1: the rate, the days and the floor percentage.
        TypeIn(dg, 0, 2, "150")
        TypeIn(dg, 1, 2, "1000")
        TypeIn(dg, 3, 2, "0.94")
        TypeIn(dg, 2, 2, "5")
        objPage.Deactive()
        Dim dblLines() As Double = {150, 1000, 150000, 0.94, 141000, 120000, 21000}
        For intKey As Integer = 1 To 7
            Assert.Equal(dblLines(intKey - 1), CDbl(dg(intKey - 1, 2)))
            Assert.Equal(dblLines(intKey - 1), Func_Amount(24, intKey))
        Next

        ' A floor below the costs exceeds them by nothing.
        TypeIn(dg, 3, 2, "0.5")
        objPage.Deactive()
        Assert.Equal(75000.0, Func_Amount(24, 5))
        Assert.Equal(0.0, Func_Amount(24, 7))
    End Sub

    <Fact>
    Public Sub ReportsOfPages10And24TakeTheSchedulesAsTheyAreWhenPrinted()
        ' Stored when Schedule A was 12,234.56; it is 13,234.56 by the time pages 10 and 24 are
        ' printed: page 10's total expenses (key 29) are that, and page 24's floor exceeds it by
        ' 865.44 to the cent.
        Sql("Update Page24 set Pg24_Amount = case Pg24_Page24_PK when 1 then 5 when 2 then 3000 when 3 then 15000 when 4 then 0.94 when 5 then 14100 when 6 then 12234.56 else 1865.44 end")
        Sql("Update Page11 set Pg11_AllowableExpenses = 13234.56 where Pg11_Page11_PK = 2")
        Sql("Update Page11 set Pg11_ExpensePerBooks = 13234.56 where Pg11_Page11_PK = 2")
        clsCommonFunction.Sub_BindReport(9)
        Assert.Equal(13234.56, Func_Amount(10, 29))
        clsCommonFunction.Sub_BindReport(23)
        Assert.Equal(13234.56, Func_Amount(24, 6))
        Assert.Equal(865.44, Func_Amount(24, 7))
    End Sub
End Class
