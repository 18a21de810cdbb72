' Handles the main form's schedule navigation: choosing a cost report folder and opening its
' database, laying out the column of page labels in Panel1, and opening or reusing the page form
' for a clicked label. Folder selection reopens the shared clsCommonFunction.con connection, reads
' ICFMR_DontShow, then loads data and enables menus. The two layout routines share the
' iPanelControlsHeight counter and the pt field, and each arrow button resets the counter to zero
' before a full pass. Page handlers call calldeactivate and DisposePage1 first, highlight their
' label through lblclick, and record the shown page in clsCommonFunction fields such as objPage11
' and objfrm, which the Reports, Schedules and menu handlers later close or send back.
Partial Public Class ICFMR_Mainpage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick any file inside a cost report folder, derives that folder's database path
    ''' from the pick, checks it, then reopens the shared connection on it and loads the pages.
    ''' </summary>
    Private Sub ViewOrSelectListOfProviderFolders()

        Dim farrsplit() As String
        Dim strdirectoryarr() As String
        Dim lngarr As Integer
        Dim strfoldername As String
        Dim objFrmMsgBox As New Form1

        Dim VbResult As System.Windows.Forms.DialogResult

        Dim strdbname As String
        Dim k As Integer

        ' Cleared first, so a cancelled dialog leaves strdbpath empty.
        strdbpath = ""

        ' IndexOf > 0 needs "bin" after the first character. C:\App\bin\ becomes C:\App\Data;
        ' C:\App\ becomes C:\App\data.
        If System.AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
            diaopenfile.InitialDirectory = System.AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\Data")
        Else
            diaopenfile.InitialDirectory = System.AppDomain.CurrentDomain.BaseDirectory & "data"
        End If

        diaopenfile.Title = "Please Select ICF/MR Cost Report Folder"
        ' Only the chosen file's folder is used, so the filter and the default name Info just let
        ' the user land inside a folder.
        diaopenfile.Filter = "Cost report folders shown above|*.123"
        diaopenfile.FileName = "Info"

        VbResult = diaopenfile.ShowDialog()

        If VbResult = System.Windows.Forms.DialogResult.OK Then

            strdbpath = diaopenfile.FileName
            ' C:\App\Data\Facility1\Info.123 splits into five parts; the next-to-last, Facility1,
            ' names the database Facility1.mdb, and the file name Info.123 is swapped for it to
            ' give C:\App\Data\Facility1\Facility1.mdb.
            farrsplit = strdbpath.Split(System.IO.Path.DirectorySeparatorChar)
            lngarr = farrsplit.Length
            strdbname = farrsplit(lngarr - 2) + ".mdb"

            strfoldername = farrsplit(lngarr - 1)
            strdbpath = Replace(strdbpath, strfoldername, strdbname)
            ' Both keep the bare folder name, as every other writer does.
            clsCommonFunction.CurrentDataFolderName = strdbname.Replace(".mdb", "")

            clsCommonFunction.CurrentDataSelected = strdbname.Replace(".mdb", "")

            ' A file picked directly in the data root has the parent folder Data, so it yields
            ' DATA.MDB. ToUpper makes the match ignore case.
            If strdbname.ToUpper = ("DATA.MDB") Then
                MsgBox("Switching to 'DATA' directory is prohibited." + vbCrLf + "Please try again.", MsgBoxStyle.Critical, "Error")

            Else

                'Error Check whether the Selected Folder is proper
                strdirectoryarr = System.IO.Directory.GetDirectories(diaopenfile.InitialDirectory)
                ' The folder passes only when it is an immediate subfolder of the initial
                ' directory. C:\APP\DATA\FACILITY1 plus .MDB equals C:\APP\DATA plus \ plus
                ' FACILITY1.MDB.
                Dim fDirectoryExists As Boolean = False
                For k = 0 To strdirectoryarr.Length - 1
                    If strdirectoryarr(k).ToUpper & (".MDB") = diaopenfile.InitialDirectory.ToUpper & System.IO.Path.DirectorySeparatorChar & strdbname.ToUpper Then
                        fDirectoryExists = True
                    End If
                Next
                ' A folder without the database named after it is refused too, before the open one is closed.
                If fDirectoryExists = False Or Not System.IO.File.Exists(strdbpath) Then
                    MsgBox("Invalid cost report folder! ", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If

                ' The connection string cannot be changed while the connection is open, so any
                ' current database is closed first.
                If clsCommonFunction.con.State = ConnectionState.Open Then
                    clsCommonFunction.con.Close()
                End If

                clsCommonFunction.con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & strdbpath
                clsCommonFunction.con.Open()

                ' DataFileOpen is set before UpdateDatabaseOnLoad runs against the newly opened
                ' database.
                clsCommonFunction.DataFileOpen = True
                clsCommonFunction.UpdateDatabaseOnLoad()


                Dim objDataSet1 As DataSet
                Dim objCmd As OleDb.OleDbCommand
                Dim ObjAdp As OleDb.OleDbDataAdapter

                objDataSet1 = New DataSet()
                ObjAdp = New OleDb.OleDbDataAdapter()
                objCmd = New OleDb.OleDbCommand()

                Dim iIndex As Int32

                ' A failure reading ICFMR_DontShow shows the exception text, and loading still
                ' continues.
                Try
                    objCmd.CommandType = CommandType.Text
                    objCmd.Connection = clsCommonFunction.con
                    objCmd.CommandText = "Select * from ICFMR_DontShow"

                    ObjAdp.SelectCommand = objCmd
                    ObjAdp.Fill(objDataSet1)

                    iIndex = objDataSet1.Tables(0).Rows.Count

                    ' With an empty table, DontShowAgain keeps whatever value it had from the
                    ' previously opened folder.
                    If iIndex > 0 Then
                        ' Only a first-row, first-column value of 1 suppresses Form1; any other
                        ' value turns it back on.
                        If objDataSet1.Tables(0).Rows(0)(0) = 1 Then
                            clsCommonFunction.DontShowAgain = True
                            clsCommonFunction.DataFileOpen = True

                        Else
                            clsCommonFunction.DontShowAgain = False
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString())
                End Try


                strfoldername = diaopenfile.FileName
                ' The path must contain "Data", in any casing.
                If InStr(strfoldername, "Data", CompareMethod.Text) > 0 Then
                    Dim farrsplit1() As String
                    Dim strdirectoryname1 As String
                    farrsplit1 = strfoldername.Split(System.IO.Path.DirectorySeparatorChar)
                    strdirectoryname1 = farrsplit1(3)
                    If farrsplit1(2) = "Data" And farrsplit1(3) = strdirectoryname1 And farrsplit1(4) = "AccessDB.mdb" Then
                    End If
                    ' Form1 is shown unless the folder's ICFMR_DontShow row turned it off, and
                    ' answered before the pages are filled, as when opening from the menu.
                    If clsCommonFunction.DontShowAgain Then
                    Else
                        objFrmMsgBox.ShowDialog()

                    End If

                    ' Runs after Form1 is closed: facility details and the top label are set, data
                    ' is loaded, and only then are ObjMenuItem and the eighth File menu item
                    ' (index 7) enabled.
                    clsCommonFunction.setFacilityDetails()
                    Sub_SetTopLabel()

                    clsCommonFunction.FetchAndLoadData()

                    clsCommonFunction.ObjMenuItem.Enabled = True
                    clsCommonFunction.ObjMenuItemFile.MenuItems(7).Enabled = True

                Else
                    MsgBox("Please select the Correct Folder")
                End If

            End If
        End If
        ' Reached on cancel, on the DATA refusal, on the wrong-folder message and after a load,
        ' but not after the invalid-folder Exit Sub.
        diaopenfile.FileName = ""
        diaopenfile.Dispose()

    End Sub

    ''' <summary>
    ''' Opens printer setup through a new clsCommonFunction instance. Any exception is caught and
    ''' dropped without a message.
    ''' </summary>
    Private Sub Mnuprintersetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnuprintersetup.Click
        Dim obj As New clsCommonFunction
        Try
            obj.Sub_PrinterSetup()
        Catch ex As Exception
            obj = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Shows the import page modally. A form shown with ShowDialog is hidden, not disposed, when it
    ''' closes, so Dispose runs after it returns.
    ''' </summary>
    Private Sub Mnuimp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnuimp.Click
        Dim objPage As New ICFMR_ImpotGLPage()
        objPage.ShowDialog()
        objPage.Dispose()

    End Sub


    ''' <summary>
    ''' Places the control 2 pixels below its reference and adds the reference height plus 2 to the
    ''' running total. Every call hides the up and schedules buttons and LblReports and shows the
    ''' down button, so after a top-down pass only the down button is visible.
    ''' </summary>
    Public Function adjustposition(ByVal ctrltoadjust As Control, ByVal ctrlasref As Control) As System.Drawing.Point
        ' A reference at Y=100 with height 20 puts the control at Y=122 and adds 22 to the running
        ' total.
        iPanelControlsHeight += ctrlasref.Height + 2
        pt.X = ctrlasref.Location.X
        pt.Y = ctrlasref.Location.Y + ctrlasref.Height + 2
        ctrltoadjust.Location = pt
        ctrltoadjust.Visible = True
        cmddown.Visible = False
        LblReports.Visible = False
        cmdschedules.Visible = False
        cmdUp.Visible = False
        cmddown.Visible = True
        cmddown.BackColor = System.Drawing.SystemColors.Control
        ' Places the 20x20 down arrow 60 pixels below the panel's top by Panel1.Height - 60 and 30
        ' pixels in from its right edge.
        cmddown.Top = Panel1.Height - 60
        cmddown.Left = Panel1.Width - 30
        cmddown.Height = 20
        cmddown.Width = 20
    End Function

    ''' <summary>
    ''' Stacks the control just above its reference while the running total still fits in Panel1,
    ''' and otherwise hides the control and shows the up and schedules buttons.
    ''' </summary>
    Public Function adjustpositionFromBottom(ByVal ctrltoadjust As Control, ByVal ctrlasref As Control) As System.Drawing.Point
        ' The counter grows before the test. With 20-high references and Panel1 400 high, the n-th
        ' call tests 22n + 48 < 400, so the first 15 controls are placed and the 16th fails.
        iPanelControlsHeight += ctrlasref.Height + 2
        If iPanelControlsHeight + 48 < Panel1.Height Then
            pt.X = ctrlasref.Location.X
            ' The offset uses the reference's height, so it assumes the stacked controls share one
            ' height.
            pt.Y = ctrlasref.Location.Y - ctrlasref.Height - 2
            ctrltoadjust.Location = pt
            ctrltoadjust.Visible = True
            cmddown.Visible = False
        Else
            cmdschedules.Visible = True
            cmdUp.Visible = True
            cmddown.Visible = False
            cmdUp.BackColor = System.Drawing.SystemColors.Control
            cmdUp.Top = Panel1.Height - 600
            cmdUp.Left = Panel1.Width - 30
            cmdUp.Height = 20
            cmdUp.Width = 20
            ctrltoadjust.Visible = False
        End If
    End Function


    Private Sub cmddown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddown.Click
        iPanelControlsHeight = 0
        AdjustPanelControlBottomToTop()
    End Sub
    ''' <summary>
    ''' Walks upward from page 25, anchored on cmdReports, and keeps LblAdjustments between pages 18
    ''' and 17 as the top-down pass does. Labels that no longer fit near page 1 are hidden.
    ''' </summary>
    Private Sub AdjustPanelControlBottomToTop()

        adjustpositionFromBottom(Lblpage25, cmdReports)
        adjustpositionFromBottom(Lblpage24, Lblpage25)
        adjustpositionFromBottom(Lblpage23, Lblpage24)
        adjustpositionFromBottom(Lblpage22, Lblpage23)
        adjustpositionFromBottom(Lblpage21, Lblpage22)
        adjustpositionFromBottom(Lblpage20, Lblpage21)
        adjustpositionFromBottom(Lblpage19, Lblpage20)
        adjustpositionFromBottom(Lblpage18, Lblpage19)
        adjustpositionFromBottom(LblAdjustments, Lblpage18)
        adjustpositionFromBottom(Lblpage17, LblAdjustments)
        adjustpositionFromBottom(Lblpage16, Lblpage17)
        adjustpositionFromBottom(Lblpage15, Lblpage16)
        adjustpositionFromBottom(Lblpage14, Lblpage15)
        adjustpositionFromBottom(Lblpage13, Lblpage14)
        adjustpositionFromBottom(Lblpage12, Lblpage13)
        adjustpositionFromBottom(Lblpage11, Lblpage12)
        adjustpositionFromBottom(Lblpage10, Lblpage11)
        adjustpositionFromBottom(Lblpage9, Lblpage10)
        adjustpositionFromBottom(Lblpage8, Lblpage9)
        adjustpositionFromBottom(Lblpage7, Lblpage8)
        adjustpositionFromBottom(lblpage6, Lblpage7)
        adjustpositionFromBottom(Lblpage5, lblpage6)
        adjustpositionFromBottom(lblpage4, Lblpage5)
        adjustpositionFromBottom(Lblpage3, lblpage4)
        adjustpositionFromBottom(Lblpage2, Lblpage3)
        adjustpositionFromBottom(Lblpage1, Lblpage2)
    End Sub

    ''' <summary>
    ''' Walks downward from page 1, anchored under Lblschedule, in the same order as the bottom-up
    ''' pass reversed.
    ''' </summary>
    Private Sub AdjustPanelControlTopToBottom()
        adjustposition(Lblpage1, Lblschedule)
        adjustposition(Lblpage2, Lblpage1)
        adjustposition(Lblpage3, Lblpage2)
        adjustposition(lblpage4, Lblpage3)
        adjustposition(Lblpage5, lblpage4)
        adjustposition(lblpage6, Lblpage5)
        adjustposition(Lblpage7, lblpage6)
        adjustposition(Lblpage8, Lblpage7)
        adjustposition(Lblpage9, Lblpage8)
        adjustposition(Lblpage10, Lblpage9)
        adjustposition(Lblpage11, Lblpage10)
        adjustposition(Lblpage12, Lblpage11)
        adjustposition(Lblpage13, Lblpage12)
        adjustposition(Lblpage14, Lblpage13)
        adjustposition(Lblpage15, Lblpage14)
        adjustposition(Lblpage16, Lblpage15)
        adjustposition(Lblpage17, Lblpage16)
        adjustposition(LblAdjustments, Lblpage17)
        adjustposition(Lblpage18, LblAdjustments)
        adjustposition(Lblpage19, Lblpage18)
        adjustposition(Lblpage20, Lblpage19)
        adjustposition(Lblpage21, Lblpage20)
        adjustposition(Lblpage22, Lblpage21)
        adjustposition(Lblpage23, Lblpage22)
        adjustposition(Lblpage24, Lblpage23)
        adjustposition(Lblpage25, Lblpage24)
        ' LblReports and cmdReports both go into the slot below Lblpage25. The cmdReports call
        ' hides LblReports again, so the slot shows cmdReports.
        adjustposition(LblReports, Lblpage25)
        adjustposition(cmdReports, Lblpage25)
        LblReports.Visible = False

    End Sub

    ''' <summary>
    ''' Opens Schedule L, page 25, or reuses it. If Func_PageIfOpen finds the form still open, its
    ''' grid is refreshed and it is brought forward instead of being rebuilt.
    ''' </summary>
    Private Sub Lblpage25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage25.Click
        calldeactivate()
        DisposePage1()
        Dim iheight As Integer
        Dim iwidth As Integer
        Dim objPage As ICFMR_page25
        ' ChrW(160) is a non-breaking space, so the title is not broken at those gaps when it
        ' wraps.
        Lblmain.Text = "   Schedule" & ChrW(160) & "L -" & ChrW(160) & "Certification Statement" & ChrW(160) & " [Pg 25]"
        StatusBar1.Visible = True
        clsCommonFunction.CurrentPageDisplayName = Lblmain.Text
        lblclick(Lblpage25)
        clsCommonFunction.objfrmName = "ICFMR_Page25"

        If Not Func_PageIfOpen(clsCommonFunction.objPage25) Is Nothing Then
            clsCommonFunction.Page_ShowGridData()
            clsCommonFunction.objPage25.BringToFront()
            clsCommonFunction.ObjMainForm.focus()

        Else
            iheight = setheight()
            iwidth = setwidth()
            objPage = New ICFMR_page25(iwidth, iheight)
            objPage.Owner = Me
            Dim pt As New System.Drawing.Point
            pt = setlocation()
            objPage.Location = pt
            ' The new page is stored in objShownPage and objPage25 only; this handler does not
            ' assign clsCommonFunction.objfrm.
            objShownPage = objPage
            clsCommonFunction.objPage25 = objPage
            ' objShownPage is declared As Object, so this show call is late-bound.
            objShownPage.show()
            clsCommonFunction.ObjMainForm.focus()
        End If
    End Sub
    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        iPanelControlsHeight = 0
        AdjustPanelControlTopToBottom()
    End Sub

    ''' <summary>
    ''' Switches the panel to Reports mode: it hides the schedule labels and both arrows, shows
    ''' LblReports in the first-label slot and opens a new print page sized and placed like the
    ''' schedule pages.
    ''' </summary>
    Private Sub cmdReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReports.Click
        Dim iheight As Integer
        Dim iwidth As Integer
        ' Set before anything else, so code that checks mBlnReportPageLoaded during the switch
        ' sees Reports mode.
        clsCommonFunction.mBlnReportPageLoaded = True
        calldeactivate()
        DisposePage1()
        cmdschedules.Visible = True
        Dim pt As New System.Drawing.Point
        Dim objPage As ICFMR_PrintPage
        ' Uses the same offset as adjustposition, so LblReports sits where Lblpage1 would after a
        ' top-down pass.
        pt.X = Lblschedule.Location.X
        pt.Y = Lblschedule.Location.Y + Lblschedule.Height + 2
        LblReports.Location = pt
        LblReports.Visible = True
        Lblschedule.Visible = False
        cmdReports.Visible = False
        checkvisible(False)
        iheight = setheight()
        iwidth = setwidth()
        Try
            ' The previous tracked form is only sent back here. The print page then becomes
            ' objfrm, and the Schedules button closes it later.
            If Not clsCommonFunction.objfrm Is Nothing Then
                clsCommonFunction.objfrm.sendtoback()
            End If

            objPage = New ICFMR_PrintPage(iwidth, iheight)
            objPage.Owner = Me
            clsCommonFunction.objfrm = objPage
            Dim pt1 As New System.Drawing.Point
            pt1 = setlocation()
            objPage.Location = pt1
            objShownPage = objPage
            objPage.Show()
            Lblmain.Text = "   Reports"
        Catch ex As Exception
            MessageBox.Show("Error Occurred while displaying Print Page " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the 26 navigation labels (pages 1 to 25 plus LblAdjustments) and both arrows
    ''' together. Passing True shows both arrows, so callers follow it with a layout pass to pick
    ''' the right one.
    ''' </summary>
    Private Sub checkvisible(ByVal visibleval As Boolean)

        Lblpage1.Visible = visibleval
        Lblpage2.Visible = visibleval
        Lblpage3.Visible = visibleval
        lblpage4.Visible = visibleval
        Lblpage5.Visible = visibleval
        lblpage6.Visible = visibleval
        Lblpage7.Visible = visibleval
        Lblpage8.Visible = visibleval
        Lblpage9.Visible = visibleval
        Lblpage10.Visible = visibleval
        Lblpage11.Visible = visibleval
        Lblpage12.Visible = visibleval
        Lblpage13.Visible = visibleval
        Lblpage14.Visible = visibleval
        Lblpage15.Visible = visibleval
        Lblpage16.Visible = visibleval
        Lblpage17.Visible = visibleval
        Lblpage18.Visible = visibleval
        LblAdjustments.Visible = visibleval
        Lblpage19.Visible = visibleval
        Lblpage20.Visible = visibleval
        Lblpage21.Visible = visibleval
        Lblpage22.Visible = visibleval
        Lblpage23.Visible = visibleval
        Lblpage24.Visible = visibleval
        Lblpage25.Visible = visibleval

        cmddown.Visible = visibleval
        cmdUp.Visible = visibleval

    End Sub

    ''' <summary>
    ''' Returns from Reports mode: it closes the tracked form (the print page), restores the label
    ''' column and refreshes the current page's grid.
    ''' </summary>
    Private Sub cmdschedules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdschedules.Click
        clsCommonFunction.mBlnReportPageLoaded = False
        DisposePage1()
        Lblschedule.Visible = True
        If Not clsCommonFunction.objfrm Is Nothing Then
            clsCommonFunction.objfrm.close()
        End If
        ' Labels are made visible before the layout pass, and that pass then hides cmdUp and
        ' leaves only cmddown showing.
        checkvisible(True)
        cmdschedules.Visible = False
        ' Parks the hidden schedules button on Lblschedule's spot, where it appears when the
        ' bottom-up pass or Reports mode shows it.
        cmdschedules.Location = Lblschedule.Location
        Lblschedule.Visible = True
        cmdReports.Visible = True
        iPanelControlsHeight = 0
        AdjustPanelControlTopToBottom()
        pagedisplay()
        ' The flag was cleared at the start of this handler, so the refresh runs unless
        ' pagedisplay sets it back.
        If clsCommonFunction.mBlnReportPageLoaded = False Then
            clsCommonFunction.Page_ShowGridData()
        End If

    End Sub

    ''' <summary>
    ''' Resets all 26 navigation labels to the unselected ControlDark color.
    ''' </summary>
    Private Sub lblchangecolor()

        Lblpage1.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage2.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage3.BackColor = System.Drawing.SystemColors.ControlDark
        lblpage4.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage5.BackColor = System.Drawing.SystemColors.ControlDark
        lblpage6.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage7.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage8.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage9.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage10.BackColor = System.Drawing.SystemColors.ControlDark

        Lblpage11.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage12.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage13.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage14.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage15.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage16.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage17.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage18.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage19.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage20.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage21.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage22.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage23.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage24.BackColor = System.Drawing.SystemColors.ControlDark
        Lblpage25.BackColor = System.Drawing.SystemColors.ControlDark
        LblAdjustments.BackColor = System.Drawing.SystemColors.ControlDark
    End Sub
    ''' <summary>
    ''' Resets every label first and then highlights the given one, so exactly one label is
    ''' highlighted. Its name goes into lblname.
    ''' </summary>
    Private Sub lblclick(ByVal ctrl As Control)
        lblchangecolor()
        ctrl.BackColor = Color.WhiteSmoke
        lblname = ctrl.Name
    End Sub

    ''' <summary>
    ''' Closes whatever form objfrm tracks and opens the bring-forward form modelessly as the new
    ''' objfrm.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If Not clsCommonFunction.objfrm Is Nothing Then
            clsCommonFunction.objfrm.close()
        End If
        Dim obj As New ICFMR_BringForward
        clsCommonFunction.objfrm = obj
        obj.Show()
    End Sub

    ''' <summary>
    ''' Same swap as MenuItem5, with the empty-entries form in place of the bring-forward form.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If Not clsCommonFunction.objfrm Is Nothing Then
            clsCommonFunction.objfrm.close()
        End If
        Dim obj As New ICFMR_EmptyEntries
        clsCommonFunction.objfrm = obj
        obj.Show()
    End Sub

    ''' <summary>
    ''' Unlike pages 11, 12, 14 and 25, page 7 is never reused: any open instance is closed and a
    ''' fresh one is built each click.
    ''' </summary>
    Private Sub Lblpage7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage7.Click
        Dim iheight As Integer
        Dim iwidth As Integer
        Dim objPage As ICFMR_Page7
        Try
            calldeactivate()
            DisposePage1()
            lblclick(Lblpage7)
            If Not clsCommonFunction.objPage7 Is Nothing Then
                clsCommonFunction.objPage7.close()
            End If

            clsCommonFunction.objfrmName = "ICFMR_Page7"
            Lblmain.Text = "   Staffing Pattern" & ChrW(160) & " [Pg 7]"

            clsCommonFunction.CurrentPageDisplayName = Lblmain.Text

            StatusBar1.Visible = True
            iheight = setheight()
            iwidth = setwidth()
            objPage = New ICFMR_Page7(iwidth, iheight)
            objPage.Owner = Me
            clsCommonFunction.objPage7 = objPage
            Dim pt As New System.Drawing.Point
            pt = setlocation()
            ' Page 7 becomes objfrm, so later Reports or menu actions send back or close it.
            clsCommonFunction.objfrm = objPage
            objPage.Location = pt
            objPage.Show()
            clsCommonFunction.ObjMainForm.focus()
        Catch ex As Exception
            MessageBox.Show("Error Occurred", ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Opens Schedule A, page 11, or reuses an open instance by refreshing its grid and bringing it
    ''' forward. A new instance is sized, placed, and stored in both objfrm and objPage11.
    ''' </summary>
    Private Sub Lblpage11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage11.Click
        Try

            Dim objPage11 As ICFMR_Page11 = Nothing
            calldeactivate()
            DisposePage1()
            Lblmain.Text = "   Schedule A - Direct Care Costs  [Pg 11]  Lines 1-18b "
            clsCommonFunction.CurrentPageDisplayName = Lblmain.Text
            StatusBar1.Visible = True

            lblclick(Lblpage11)
            clsCommonFunction.objfrmName = "ICFMR_Page11"

            ' Func_PageIfOpen returning Nothing is the sign to build a new form.
            If Not Func_PageIfOpen(clsCommonFunction.objPage11) Is Nothing Then

                If clsCommonFunction.objPage11.LastDataSelected <> clsCommonFunction.CurrentDataSelected Then
                End If
                clsCommonFunction.Page_ShowGridData()
                clsCommonFunction.objPage11.BringToFront()
                clsCommonFunction.ObjMainForm.focus()
            Else
                Dim iheight As Integer
                Dim iwidth As Integer
                iheight = setheight()
                iwidth = setwidth()
                Dim pt As New System.Drawing.Point
                pt = setlocation()
                objPage11 = New ICFMR_Page11(iwidth, iheight)
                objPage11.Owner = Me
                clsCommonFunction.objfrm = objPage11
                objPage11.Location = pt
                clsCommonFunction.objPage11 = objPage11
                objPage11.Show()
                lblclick(Lblpage11)

                clsCommonFunction.ObjMainForm.focus()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Occurred while displaying Page 11", ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Same open-or-reuse pattern as page 11, for Schedule A continued, page 12, stored in
    ''' objPage12.
    ''' </summary>
    Private Sub Lblpage12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage12.Click
        Try
            Dim objPage12 As ICFMR_Page12 = Nothing
            calldeactivate()
            DisposePage1()
            Lblmain.Text = "   Schedule A - Direct Care Costs (Cont'd)  [Pg 12]  Lines 19a-34 "
            clsCommonFunction.CurrentPageDisplayName = Lblmain.Text

            StatusBar1.Visible = True
            lblclick(Lblpage12)
            clsCommonFunction.objfrmName = "ICFMR_Page12"
            If Not Func_PageIfOpen(clsCommonFunction.objPage12) Is Nothing Then
                clsCommonFunction.Page_ShowGridData()
                clsCommonFunction.objPage12.BringToFront()
                clsCommonFunction.ObjMainForm.focus()
            Else
                Dim iheight As Integer
                Dim iwidth As Integer
                iheight = setheight()
                iwidth = setwidth()
                Dim pt As New System.Drawing.Point
                pt = setlocation()
                objPage12 = New ICFMR_Page12(iwidth, iheight)
                objPage12.Owner = Me
                clsCommonFunction.objfrm = objPage12
                objPage12.Location = pt
                clsCommonFunction.objPage12 = objPage12
                objPage12.Show()
                lblclick(Lblpage12)
                clsCommonFunction.ObjMainForm.focus()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Occurred while displaying Page-12", ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Same open-or-reuse pattern for Schedule C, page 14. A new instance becomes objfrm and
    ''' objPage14.
    ''' </summary>
    Private Sub Lblpage14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage14.Click
        Try
            calldeactivate()
            DisposePage1()
            Dim objpage14 As ICFMR_Page14
            Lblmain.Text = "   Schedule C - Administrative and Operating Costs  [Pg 14]  Lines 1-21"
            clsCommonFunction.CurrentPageDisplayName = Lblmain.Text
            StatusBar1.Visible = True
            lblclick(Lblpage14)
            clsCommonFunction.objfrmName = "ICFMR_Page14"
            If Not Func_PageIfOpen(clsCommonFunction.objPage14) Is Nothing Then
                If clsCommonFunction.objPage14.LastDataSelected <> clsCommonFunction.CurrentDataSelected Then
                End If
                clsCommonFunction.Page_ShowGridData()
                clsCommonFunction.objPage14.BringToFront()
                clsCommonFunction.ObjMainForm.focus()
            Else
                Dim iheight As Integer
                Dim iwidth As Integer
                iheight = setheight()
                iwidth = setwidth()
                Dim pt As New System.Drawing.Point
                pt = setlocation()
                objpage14 = New ICFMR_Page14(iwidth, iheight)
                objpage14.Owner = Me
                clsCommonFunction.objfrm = objpage14
                objpage14.Location = pt

                clsCommonFunction.objPage14 = objpage14
                objpage14.Show()
                clsCommonFunction.ObjMainForm.focus()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Occurred while displaying Page 14", ex.Message)

        End Try
    End Sub


End Class
