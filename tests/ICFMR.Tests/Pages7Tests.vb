''' <summary>
''' Pages 3, 6, 8, 15 and 23 on their own copy of the cost-report template, opened through
''' clsCommonFunction.con as the program opens a report, each page shown as its opener shows it.
''' </summary>
Public Class Pages7Tests
    Inherits TestSupport

    Public Sub New()
        OpenNewProvider()
    End Sub

    Private Shared Sub Sub_Key(ByVal objPage As Form, ByVal key As Keys)
        Raise(objPage, "ProcessCmdKey", Message.Create(IntPtr.Zero, &H100, IntPtr.Zero, IntPtr.Zero), key)
    End Sub

    <Fact>
    Public Sub Page3_OwnerTypedIntoTheEmptyGridIsSavedAndShownAgain()
        Dim objPage As ICFMR_Page3 = Show(New ICFMR_Page3(800, 600))
        Dim txtName As TextBox = CType(objPage.Dgown5.TableStyles(0).GridColumnStyles(0), DataGridTextBoxColumn).TextBox
        ' The first key typed on the new-row line, then the name; leaving the cell saves the row.
        Raise(txtName, "OnKeyPress", New KeyPressEventArgs("J"c))
        txtName.Text = "John Smith"
        TypeIn(objPage.Dgown5, 0, 1, "President")
        Assert.Equal("John Smith", Sql("select Pg3a_Name from Page3a"))
        Assert.Equal("President", Sql("select Pg3a_Function from Page3a"))

        objPage = Show(New ICFMR_Page3(800, 600))
        Assert.Equal("John Smith", objPage.Dgown5(0, 0))
        ' A cell cleared, the page then left, is saved empty.
        TypeIn(objPage.Dgown5, 0, 1, "")
        objPage.Deactive()
        Assert.Equal(DBNull.Value, Sql("select Pg3a_Function from Page3a"))
    End Sub

    ''' <summary>
    ''' Leaving the change-of-ownership grid from the type column of its new-row line keeps the rows
    ''' in their places, the places the saves write them to.
    ''' </summary>
    <Fact>
    Public Sub Page3_ChangesStayInPlaceWhenTheGridIsLeftFromItsNewRow()
        Sql("insert into Page3b values (1, 'Ownership', 'A Corp', 'B Corp', '2006-01-15'), (2, 'Licensure', 'Old', 'New', '2006-03-01')")
        Dim objPage As ICFMR_Page3 = Show(New ICFMR_Page3(800, 600))
        objPage.Tbmain.SelectedTab = objPage.Tbchangeinown
        Application.DoEvents()
        objPage.DgChOwn.CurrentCell = New DataGridCell(2, 0)
        Raise(objPage.DgChOwn, "OnLeave", EventArgs.Empty)
        Assert.Equal("Licensure", objPage.DgChOwn(1, 0).ToString)
    End Sub

    <Fact>
    Public Sub Page6_FieldIsSavedWhenLeftAndShownAgain()
        Dim objPage As ICFMR_Page6 = Show(New ICFMR_Page6(800, 600))
        ' The box the page focuses as it opens, left empty, stays empty: no 0 that the report doesn't hold.
        TypeAndLeave(objPage.txtNoVehiclesOwnedLeased, "")
        Assert.Equal("", objPage.txtNoVehiclesOwnedLeased.Text)
        Assert.Equal(DBNull.Value, Sql("select Pg5_NoOfVehiclesOwnedOrLeased from Page6"))
        TypeAndLeave(objPage.txtAmtFirstMort, "150000")
        Assert.Equal(150000.0, Sql("select Pg5_FMAmt from Page6"))

        objPage = Show(New ICFMR_Page6(800, 600))
        Assert.Equal(150000.0, Val(objPage.txtAmtFirstMort.Text.Replace(",", "")))
    End Sub

    <Fact>
    Public Sub Page8_AmountsAreSavedWithTheirSubtotalAndTotal()
        Dim objPage As ICFMR_Page8 = Show(New ICFMR_Page8(800, 600))
        objPage.DgScheduleC.CurrentCell = New DataGridCell(1, 2)
        objPage.DgScheduleC(1, 2) = 1000
        Sub_Key(objPage, Keys.Enter)
        ' Row 5 is a deduction: the amount typed is stored negative.
        objPage.DgScheduleC.CurrentCell = New DataGridCell(5, 2)
        Sub_Key(objPage, Keys.D2)
        objPage.DgScheduleC(5, 2) = 200
        Sub_Key(objPage, Keys.Enter)
        Assert.Equal(1000.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 2"))
        Assert.Equal(-200.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 6"))
        Assert.Equal(800.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 12"))
        Assert.Equal(800.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 34"))
        ' A cleared row 5 counts as 0.
        objPage.DgScheduleC(5, 2) = DBNull.Value
        Sub_Key(objPage, Keys.Enter)
        Assert.Equal(1000.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 12"))
        ' Row 15 is a deduction too: an amount put in without a digit key (pasted) is stored negative,
        ' and Enter on it again keeps it, after Enter on the line below and a change of row 5.
        objPage.DgScheduleC.CurrentCell = New DataGridCell(15, 2)
        objPage.DgScheduleC(15, 2) = 700
        Sub_Key(objPage, Keys.Enter)
        Assert.Equal(-700.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 16"))
        Sub_Key(objPage, Keys.Enter)
        objPage.DgScheduleC(5, 2) = -300
        objPage.DgScheduleC.CurrentCell = New DataGridCell(15, 2)
        Sub_Key(objPage, Keys.Enter)
        Assert.Equal(-700.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 16"))
        ' A digit typed on row 17 and cleared again leaves it empty.
        objPage.DgScheduleC.CurrentCell = New DataGridCell(17, 2)
        Sub_Key(objPage, Keys.D5)
        objPage.DgScheduleC(17, 2) = DBNull.Value
        Sub_Key(objPage, Keys.Enter)
        Assert.Equal(DBNull.Value, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 18"))
    End Sub

    ''' <summary>
    ''' A deduction left by a click on another line (row 5) or by leaving the page (row 15) is stored
    ''' negative, as after Enter.
    ''' </summary>
    <Fact>
    Public Sub Page8_DeductionLeftByAClickOrWithThePageIsStoredNegative()
        Dim objPage As ICFMR_Page8 = Show(New ICFMR_Page8(800, 600))
        TypeIn(objPage.DgScheduleC, 5, 2, "200")
        Dim rcCell As System.Drawing.Rectangle = objPage.DgScheduleC.GetCellBounds(2, 2)
        Raise(objPage.DgScheduleC, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, rcCell.X + 5, rcCell.Y + 5, 0))
        TypeIn(objPage.DgScheduleC, 15, 2, "300")
        objPage.Deactive()
        Assert.Equal(-200.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 6"))
        Assert.Equal(-300.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 16"))
        Assert.Equal(-500.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 34"))
    End Sub

    <Fact>
    Public Sub Page8_TakesAmountsAgainWhenShownAgainAfterAnotherPage()
        Dim objPage As ICFMR_Page8 = Show(New ICFMR_Page8(800, 600))
        objPage.DgScheduleC.CurrentCell = New DataGridCell(3, 2)
        objPage.DgScheduleC(3, 2) = 500
        ' Another page's label leaves page 8; page 8's label shows it again, refilled.
        objPage.Deactive()
        objPage.Show_GridData()
        ' The rows that Enter selects show their amounts in the highlight again, not white on white.
        Assert.NotEqual(System.Drawing.Color.White, objPage.DgScheduleC.SelectionBackColor)
        objPage.DgScheduleC.CurrentCell = New DataGridCell(4, 2)
        Assert.Equal(New DataGridCell(4, 2), objPage.DgScheduleC.CurrentCell)
        objPage.DgScheduleC(4, 2) = 700
        Sub_Key(objPage, Keys.Enter)
        Assert.Equal(700.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 5"))
        Assert.Equal(1200.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 34"))
    End Sub

    ''' <summary>
    ''' Down from row 5 passes the "Other current assets" heading (the page moves to row 6, the grid
    ''' on to row 7); the amount typed on Inventories is stored once a click leaves the row.
    ''' </summary>
    <Fact>
    Public Sub Page8_AmountTypedBelowAHeadingIsStoredWhenAClickLeavesIt()
        Dim objPage As ICFMR_Page8 = Show(New ICFMR_Page8(800, 600))
        objPage.DgScheduleC.CurrentCell = New DataGridCell(5, 2)
        Sub_Key(objPage, Keys.Down)
        objPage.DgScheduleC.CurrentCell = New DataGridCell(7, 2)
        TypeIn(objPage.DgScheduleC, 7, 2, "3000")
        objPage.DgScheduleC.CurrentCell = New DataGridCell(9, 2)
        Assert.Equal(3000.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 8"))
        objPage.Deactive()
        Assert.Equal(3000.0, Sql("select Pg8_BalanceSheetAmt from Page8 where Pg8_Page8_PK = 34"))
    End Sub

    ''' <summary>
    ''' Right-clicks line 9 of page 8, or presses Ctrl+F5 there, and answers the dialog with strText, by OK
    ''' or Cancel.
    ''' </summary>
    Private Sub Sub_Rename(ByVal objPage As ICFMR_Page8, ByVal strText As String, ByVal blnOK As Boolean, Optional ByVal blnKey As Boolean = False)
        objPage.DgScheduleC.CurrentCell = New DataGridCell(10, 1)
        Answer(Sub()
                   If blnKey Then Sub_Key(objPage, Keys.Control Or Keys.F5) Else Raise(objPage, "DgScheduleC_MouseUp", objPage.DgScheduleC, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
               End Sub,
               onForm:=Sub(frm)
                           CType(frm, ICFMR_UpdateSpecify).txtSpecify.Text = strText
                           If blnOK Then CType(frm, ICFMR_UpdateSpecify).btnOK.PerformClick() Else CType(frm, ICFMR_UpdateSpecify).btnCancel.PerformClick()
                       End Sub)
    End Sub

    <Fact>
    Public Sub Page8_OtherSpecifyIsRenamedThroughTheDialogAndKeptOnCancel()
        Dim objPage As ICFMR_Page8 = Show(New ICFMR_Page8(800, 600))
        Sub_Rename(objPage, "Deposits with vendors", True)
        Assert.Equal("Deposits with vendors", Sql("select Pg8_Description from Page8 where Pg8_Page8_PK = 11"))
        Assert.Equal("Deposits with vendors", objPage.DgScheduleC(10, 1))
        Sub_Rename(objPage, "Not kept", False)
        Assert.Equal("Deposits with vendors", Sql("select Pg8_Description from Page8 where Pg8_Page8_PK = 11"))
    End Sub

    <Fact>
    Public Sub Page8_CtrlF5RenameEndsOnTheLinesAmountAsTheRightClickDoes()
        Dim objPage As ICFMR_Page8 = Show(New ICFMR_Page8(800, 600))
        Sub_Rename(objPage, "Utility deposits", True, True)
        Assert.Equal("Utility deposits", Sql("select Pg8_Description from Page8 where Pg8_Page8_PK = 11"))
        Assert.Equal(New DataGridCell(10, 2), objPage.DgScheduleC.CurrentCell)
        ' Leaving the page (another schedule label) then saves without an error.
        objPage.Deactive()
    End Sub

    <Fact>
    Public Sub Page15_ExpenseIsSavedAsTypedWithItsAllowableExpense()
        Sql("update Page15 set Pg15_Adjustments = -50 where Pg15_Page15_PK = 2")
        Dim objPage As ICFMR_Page15 = Show(New ICFMR_Page15(800, 600))
        TypeIn(objPage.DgPage15, 1, 2, "1000")
        Assert.Equal(1000.0, Sql("select Pg15_ExpensePerBooks from Page15 where Pg15_Page15_PK = 2"))
        Assert.Equal(950.0, Sql("select Pg15_AllowableExpenses from Page15 where Pg15_Page15_PK = 2"))

        objPage = Show(New ICFMR_Page15(800, 600))
        Assert.Equal(1000.0, objPage.DgPage15(1, 2))
    End Sub

    <Fact>
    Public Sub Page15_HeadingsTakeNoExpense()
        Dim objPage As ICFMR_Page15 = Show(New ICFMR_Page15(800, 600))
        ' Rows 0 and 7, "Administrative and General" and "Other Administrative Costs", open no box; row 6 does.
        For Each intRow As Integer In {0, 7, 6}
            objPage.DgPage15.CurrentCell = New DataGridCell(intRow, 2)
            Application.DoEvents()
            Assert.Equal(intRow = 6, CType(objPage.DgPage15.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn).TextBox.Visible)
        Next
    End Sub

    <Fact>
    Public Sub Page15_MiscellaneousTotalsTakeThePage15AdjustmentsOfPage18b()
        Sql("update Page15 set Pg15_ExpensePerBooks = 500 where Pg15_Page15_PK = 19")
        Sql("insert into Page18b (Pg18b_PageNo, Pg18b_ScheduleID, Pg18b_Amount) values (15, 19, -100), (15, 20, 40), (14, 19, 999)")
        Dim objPage As ICFMR_Page15 = Show(New ICFMR_Page15(800, 600))
        Assert.Equal("440", objPage.TextBox4.Text)
        Assert.Equal(400.0, Sql("select Pg15_AllowableExpenses from Page15 where Pg15_Page15_PK = 19"))

        ' An expense typed on misc line 36b is saved, and leaving it brings the totals and key 23 up to date.
        TypeIn(objPage.DgMiscPage15, 1, 2, "300")
        objPage.DgMiscPage15.CurrentCell = New DataGridCell(0, 2)
        Assert.Equal(800.0, Sql("select Pg15_ExpensePerBooks from Page15 where Pg15_Page15_PK = 23"))
        Assert.Equal(740.0, Sql("select Pg15_AllowableExpenses from Page15 where Pg15_Page15_PK = 23"))
        Assert.Equal(740.0, objPage.DgPage15(18, 4))
    End Sub

    <Fact>
    Public Sub Page15_MiscellaneousLinesAreSavedAsTyped()
        ' Expenses with cents, as Import General Ledger writes them: 31.2 in all.
        Sql("update Page15 set Pg15_ExpensePerBooks = 10.4 where Pg15_Page15_PK in (19, 20, 21)")
        Dim objPage As ICFMR_Page15 = Show(New ICFMR_Page15(800, 600))
        Assert.Equal("31", objPage.TextBox2.Text)
        ' Line 36a edited to 10.45 is saved so.
        TypeIn(objPage.DgMiscPage15, 0, 2, "10.45")
        Assert.Equal(10.45, Sql("select Pg15_ExpensePerBooks from Page15 where Pg15_Page15_PK = 19"))
        ' After an expense typed on line 31, clicks on misc line 36b's description add no line.
        TypeIn(objPage.DgPage15, 13, 2, "6")
        objPage.DgMiscPage15.CurrentCell = New DataGridCell(1, 1)
        For intI As Integer = 1 To 2
            Raise(objPage, "DgMiscPage15_MouseUp", objPage.DgMiscPage15, New MouseEventArgs(MouseButtons.Left, 1, 100, 35, 0))
        Next
        Assert.Equal(23L, Sql("select count(*) from Page15"))
        ' A pasted amount that is no number is reported.
        Assert.NotEmpty(Answer(Sub() TypeIn(objPage.DgMiscPage15, 1, 2, "$10.40")))
    End Sub

    <Fact>
    Public Sub Page23_FigureIsSavedAndShownAgain()
        Dim objPage As ICFMR_Page23 = Show(New ICFMR_Page23(800, 600))
        objPage.txtPervInt.Text = "10"
        Assert.Equal(10.0, Sql("select Pg23_Intermittent from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 1"))

        objPage = Show(New ICFMR_Page23(800, 600))
        Assert.Equal("10", objPage.txtPervInt.Text)
        Assert.Equal("77.79", objPage.txtDirectRateInt.Text)

        ' Where the regional settings part thousands with a period and decimals with a comma, 1234 left,
        ' then shown again and left, stays 1234, and a product keeps its cents.
        Dim objCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Empty(Answer(
                Sub()
                    TypeAndLeave(objPage.txtPervInt, "1234")
                    TypeAndLeave(objPage.txtMedInt, "10")
                    objPage = Show(New ICFMR_Page23(800, 600))
                    Raise(objPage.txtPervInt, "OnLostFocus", EventArgs.Empty)
                End Sub))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = objCulture
        End Try
        Assert.Equal(1234.0, Sql("select Pg23_Intermittent from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 1"))
        Assert.Equal(777.9, Sql("select Pg23_Intermittent from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 4"))
    End Sub

    <Fact>
    Public Sub Page23_ShowsTheOtherReportOnceItIsOpened()
        Dim strOther As String = NewProvider()
        Dim objPage As ICFMR_Page23 = Show(New ICFMR_Page23(800, 600))
        objPage.txtPervInt.Text = "10"
        clsCommonFunction.objPage23 = objPage
        clsCommonFunction.objfrmName = "ICFMR_Page23"
        OpenReport(strOther)
        clsCommonFunction.FetchAndLoadData()
        clsCommonFunction.objPage23 = Nothing
        Assert.Equal(0.0, Val(objPage.txtPervInt.Text))
    End Sub

    <Fact>
    Public Sub Page23_ComputedRevenueKeepsItsCentsWhenReopenedAndSaved()
        Dim objPage As ICFMR_Page23 = Show(New ICFMR_Page23(800, 600))
        ' Line 4 is line 2 times line 3's rates: 50 x 86.43 and 30 x 101.12; line 6 adds line 5.
        TypeAndLeave(objPage.txtMedLimited, "50")
        TypeAndLeave(objPage.txtMedExt, "30")
        TypeAndLeave(objPage.txtPervPlusrevenue, "1000")
        Assert.Equal(8355.1, CDbl(Sql("select Pg23_Total from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 6")), 6)

        ' Shown again, as on coming back to it, the page keeps line 4 as computed, and its next save
        ' writes it back unchanged.
        objPage.Show_FormData()
        Assert.Equal(4321.5, CDbl(objPage.txtTotDirectRateLimited.Text), 6)
        TypeAndLeave(objPage.txtPervInt, "10")
        Assert.Equal(4321.5, CDbl(Sql("select Pg23_Limited from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 4")), 6)
        Assert.Equal(8355.1, CDbl(Sql("select Pg23_Total from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 6")), 6)

        ' Line 5 typed with the cents that its decimal check allows keeps them when left.
        TypeAndLeave(objPage.txtPervPlusrevenue, "1000.25")
        Assert.Equal(1000.25, CDbl(Sql("select Pg23_Total from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 5")), 6)
    End Sub

    <Fact>
    Public Sub Page23_DaysTypedAtTheCaretAreTheDaysStored()
        Dim objPage As ICFMR_Page23 = Show(New ICFMR_Page23(800, 600))
        TypeAndLeave(objPage.txtMedInt, "1000")
        ' Typed key by key: line 2's 1,000 deleted and 3000 typed; then 6500 at the start of the box
        ' beside it, which holds nothing.
        objPage.txtMedInt.SelectAll()
        For Each strKey As String In {"", "3", "0", "0", "0"}
            objPage.txtMedInt.SelectedText = strKey
        Next
        objPage.txtMedLimited.SelectionStart = 0
        For Each strKey As String In {"6", "5", "0", "0"}
            objPage.txtMedLimited.SelectedText = strKey
        Next
        Assert.Equal(3000.0, Sql("select Pg23_Intermittent from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 2"))
        Assert.Equal(6500.0, Sql("select Pg23_Limited from Page23 where Pg23_refGroupNo = 1 and Pg23_RefLineNo = 2"))
        Assert.Equal("", objPage.txtMedExt.Text)
    End Sub

    <Fact>
    Public Sub Page18_FindsTheFirstAndLastLinesOfTheCaptionsRanges()
        ' Page 11 lines 1-18b, page 12 19a-34, page 14 1-21, page 15 22-36d, page 16 37-52b; a line
        ' number is found whatever its case, as Jet compares text.
        Dim strLines(,) As String = {{"11", "1"}, {"11", "18B"}, {"12", "19a"}, {"12", "34"}, {"14", "1"}, {"14", "21"}, {"15", "22"}, {"15", "36d"}, {"16", "37"}, {"16", "52b"}}
        Dim objPage18 As ICFMR_Page18 = Show(New ICFMR_Page18(800, 600))
        Dim dv As DataView = CType(CType(objPage18.Controls.Find("pnlPage", True)(0).Controls(0), DataGrid).DataSource, DataView)
        For i As Integer = 0 To strLines.GetLength(0) - 1
            ' Each typed into the empty row at the end.
            Dim drv As DataRowView = dv(dv.Count - 1)
            drv("Pg18b_PageNo") = strLines(i, 0)
            drv("Pg18b_SchedLineRef") = strLines(i, 1)
            drv("Pg18b_Amount") = -100
            drv.EndEdit()
            objPage18.Deactive()
        Next
        Assert.Equal(10L, Sql("select count(*) from Page18b where Pg18b_ScheduleID is not null"))
        Assert.Equal(-100.0, Sql("select Pg12_Adjustments from Page12 where Pg12_Page12_PK = 1"))
    End Sub
End Class
