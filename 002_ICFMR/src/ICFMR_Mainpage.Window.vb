' Keeps the program's page forms laid over the main window and handles its shutdown. resizeform
' gives each open page the bounds returned by setheight, setwidth and setlocation, and it runs
' whenever the main form gets focus or repaints. When a data file is open, calldeactivate
' deactivates only the page named in objfrmName. DisposePage1 tears down page 1 and clears its
' field so later resizes skip it. Shutdown runs in two steps: OnClosing closes the connection and
' the report, releases objects and exits, and OnClosed then deletes the LDB file whose name
' GetLdbFileName returns. Two menu handlers open the help index and the about box.
Option Explicit On 

Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System

Partial Public Class ICFMR_Mainpage
    Inherits System.Windows.Forms.Form

    'Variable declarations

#Region " Windows Form Designer generated code "
    
    'Resize the form.
    Public Sub resizeform()
        ' These hold the bounds for the page being fitted. They are recomputed inside every block
        ' below, so each page gets whatever the three helpers return at its own turn.
        Dim newheight As Integer
        Dim newwidth As Integer
        Dim NewLocation As Point

        ' Page 1 and page 2 are kept in shared fields of clsCommonFunction, while the other pages
        ' are reached unqualified. A field that is Nothing is skipped, so only pages that still
        ' hold a form are moved.
        If Not clsCommonFunction.objPage1 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            ' Location is set before Height and Width, and each is a separate property set. A page
            ' can therefore raise a move and two resize events on each pass rather than a single
            ' one.
            clsCommonFunction.objPage1.Location = NewLocation
            clsCommonFunction.objPage1.Height = newheight
            clsCommonFunction.objPage1.Width = newwidth
        End If

        ' Page 2 is fitted exactly like page 1. Both keep their references in clsCommonFunction,
        ' so whatever code sets or clears those fields decides whether they are resized here.
        If Not clsCommonFunction.objPage2 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            clsCommonFunction.objPage2.Location = NewLocation
            clsCommonFunction.objPage2.Height = newheight
            clsCommonFunction.objPage2.Width = newwidth
            If clsCommonFunction.objPage2.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        ' Each later block repeats the same three steps for its own page. A new page needs its own
        ' block here, or it keeps its old bounds when the main form changes.
        If Not objPage3 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage3.Location = NewLocation
            objPage3.Height = newheight
            objPage3.Width = newwidth

            If objPage3.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage4 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage4.Location = NewLocation
            objPage4.Height = newheight
            objPage4.Width = newwidth
            If objPage4.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage5 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage5.Location = NewLocation
            objPage5.Height = newheight
            objPage5.Width = newwidth
            If objPage5.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage6 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage6.Location = NewLocation
            objPage6.Height = newheight
            objPage6.Width = newwidth
            If objPage6.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage7 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage7.Location = NewLocation
            objPage7.Height = newheight
            objPage7.Width = newwidth
            If objPage7.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage8 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage8.Location = NewLocation
            objPage8.Height = newheight
            objPage8.Width = newwidth
            If objPage8.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage9 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage9.Location = NewLocation
            objPage9.Height = newheight
            objPage9.Width = newwidth
            If objPage9.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage10 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage10.Location = NewLocation
            objPage10.Height = newheight
            objPage10.Width = newwidth
            If objPage10.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage11 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage11.Location = NewLocation
            objPage11.Height = newheight
            objPage11.Width = newwidth
            If objPage11.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage12 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage12.Location = NewLocation
            objPage12.Height = newheight
            objPage12.Width = newwidth
            If objPage12.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage13 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage13.Location = NewLocation
            objPage13.Height = newheight
            objPage13.Width = newwidth
            If objPage13.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage14 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage14.Location = NewLocation
            objPage14.Height = newheight
            objPage14.Width = newwidth
            If objPage14.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage15 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage15.Location = NewLocation
            objPage15.Height = newheight
            objPage15.Width = newwidth
            If objPage15.LastDataSelected <> CurrentDataSelected Then
            End If
        End If
        If Not objPage16 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage16.Location = NewLocation
            objPage16.Height = newheight
            objPage16.Width = newwidth
            If objPage16.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage17 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage17.Location = NewLocation
            objPage17.Height = newheight
            objPage17.Width = newwidth
            If objPage17.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        ' Page 18 is two separate forms, 18a and 18b, and each is fitted on its own. If both are
        ' open, they get identical bounds and lie on top of one another.
        If Not objPage18a Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage18a.Location = NewLocation
            objPage18a.Height = newheight
            objPage18a.Width = newwidth
        End If

        If Not objPage18b Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage18b.Location = NewLocation
            objPage18b.Height = newheight
            objPage18b.Width = newwidth
        End If

        If Not objPage19 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage19.Location = NewLocation
            objPage19.Height = newheight
            objPage19.Width = newwidth
            If objPage19.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage20 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage20.Location = NewLocation
            objPage20.Height = newheight
            objPage20.Width = newwidth
            If objPage20.LastDataSelected <> CurrentDataSelected Then
            End If
        End If


        If Not objPage21 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage21.Location = NewLocation
            objPage21.Height = newheight
            objPage21.Width = newwidth
            If objPage21.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage22 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage22.Location = NewLocation
            objPage22.Height = newheight
            objPage22.Width = newwidth
            If objPage22.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        If Not objPage23 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage23.Location = NewLocation
            objPage23.Height = newheight
            objPage23.Width = newwidth
        End If

        If Not objPage24 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage24.Location = NewLocation
            objPage24.Height = newheight
            objPage24.Width = newwidth
            If objPage24.LastDataSelected <> CurrentDataSelected Then
            End If
        End If

        ' Page 25 is the last page fitted. When several pages are open, every one of them ends up
        ' with the same location and size, stacked over each other.
        If Not objPage25 Is Nothing Then
            newheight = setheight()
            newwidth = setwidth()
            NewLocation = setlocation()
            objPage25.Location = NewLocation
            objPage25.Height = newheight
            objPage25.Width = newwidth
            If objPage25.LastDataSelected <> CurrentDataSelected Then
            End If
        End If


    End Sub

    ''' <summary>
    ''' Runs resizeform each time the main form receives focus. MyBase.OnGotFocus is not called, so
    ''' GotFocus handlers attached to this form are not raised.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        resizeform()

    End Sub

    ''' <summary>
    ''' This override is empty and does not call MyBase.OnActivated, so the Activated event of this
    ''' form is not raised.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Re-fits the pages on every repaint of the main form. Because MyBase.OnPaint is not called,
    ''' Paint handlers attached to this form are not raised.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        resizeform()
    End Sub

    ''' <summary>
    ''' Closes, disposes and clears page 1 in that order. Clearing the field is what makes
    ''' resizeform and the other Nothing checks skip this page afterwards.
    ''' </summary>
    Public Sub DisposePage1()

        If Not clsCommonFunction.objPage1 Is Nothing Then
            clsCommonFunction.objPage1.Close()
            clsCommonFunction.objPage1.Dispose()
            clsCommonFunction.objPage1 = Nothing

        End If

        ' objfrm is closed only when it currently holds a form named ICFMR_Page1; any other form
        ' held there stays open.
        If Not objfrm Is Nothing Then
            If objfrm.Name = "ICFMR_Page1" Then
                objfrm.Close()
                objfrm.Dispose()
                objfrm = Nothing
            End If
        End If

    End Sub

    'To call the form activate of all the pages
    Public Sub calldeactivate()
        Dim ex As Exception
        Try
            ' The main form is focused before any page is deactivated. This happens even when no
            ' data file is open.
            ObjMainForm.focus()
            ' With no data file open, no page is deactivated and the method ends after the focus
            ' call.
            If DataFileOpen = True Then
                ' Only the page named in objfrmName is deactivated. A case with no body, or a name
                ' not listed, does nothing. A page that is Nothing or closed is passed over, because
                ' the name can refer to a page that was already closed (Bring Forward and Empty
                ' Entries close the current page).
                Select Case objfrmName
                    Case "ICFMR_Page1"
                    Case "ICFMR_Page2"
                    Case "ICFMR_Page3"
                        If Not Func_PageIfOpen(objPage3) Is Nothing Then
                            objPage3.Deactive()
                        End If

                    Case "ICFMR_Page4"
                        If Not Func_PageIfOpen(objPage4) Is Nothing Then
                            objPage4.Deactive()
                        End If

                    Case "ICFMR_Page5"
                    Case "ICFMR_Page6"
                    Case "ICFMR_Page10"
                        If Not Func_PageIfOpen(objPage10) Is Nothing Then
                            objPage10.Deactive()
                        End If

                    Case "ICFMR_Page11"
                        If Not Func_PageIfOpen(objPage11) Is Nothing Then
                            objPage11.Deactive()
                        End If

                    Case "ICFMR_Page12"
                    Case "ICFMR_Page13"
                        If Not Func_PageIfOpen(objPage13) Is Nothing Then
                            objPage13.Deactive()
                        End If

                    Case "ICFMR_Page14"
                        If Not Func_PageIfOpen(objPage14) Is Nothing Then
                            objPage14.Deactive()
                        End If

                    Case "ICFMR_Page15"
                        If Not Func_PageIfOpen(objPage15) Is Nothing Then
                            objPage15.Deactive()
                        End If

                    Case "ICFMR_Page16"
                        If Not Func_PageIfOpen(objPage16) Is Nothing Then
                            objPage16.Deactive()
                        End If

                    Case "ICFMR_Page17"
                    Case "ICFMR_Page8"
                        If Not Func_PageIfOpen(objPage8) Is Nothing Then
                            objPage8.Deactive()
                        End If

                    Case "ICFMR_Page7"
                        If Not Func_PageIfOpen(objPage7) Is Nothing Then
                            objPage7.Deactive()
                        End If

                    Case "ICFMR_Page18a"
                        If Not Func_PageIfOpen(objPage18a) Is Nothing Then
                            objPage18a.Deactive()
                        End If

                    Case "ICFMR_Page18b"
                        If Not Func_PageIfOpen(objPage18b) Is Nothing Then
                            objPage18b.Deactive()
                        End If

                    Case "ICFMR_Page19"
                    Case "ICFMR_Page22"
                        If Not Func_PageIfOpen(objPage22) Is Nothing Then
                            objPage22.Deactive()
                        End If

                    Case "ICFMR_Page21"
                        If Not Func_PageIfOpen(objPage21) Is Nothing Then
                            objPage21.Deactive()
                        End If

                    Case "ICFMR_Page9"
                        If Not Func_PageIfOpen(objPage9) Is Nothing Then
                            objPage9.Deactive()
                        End If

                    Case "ICFMR_Page20"
                        If Not Func_PageIfOpen(objPage20) Is Nothing Then
                            objPage20.Deactive()
                        End If

                    Case "ICFMR_Page24"
                    Case "ICFMR_Page25"
                    Case "ICFMR_Page17"
                    Case "ICFMR_Page23"
                End Select
            End If
        Catch ex
            ' Any failure, including one thrown by a page's Deactive, is rethrown as a new
            ' Exception. Its message is the fixed text followed directly by the original message
            ' with no separator, and the original exception object is not attached.
            Throw (New Exception("Error occurred while calling Page_ShowGridData" + ex.Message))
        End Try


    End Sub

    Private Sub Lblpage15_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles Lblpage15.ChangeUICues

    End Sub
    Private Sub Lblpage2_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblpage2.ContextMenuChanged

    End Sub
    ''' <summary>
    ''' MyBase.OnClosing is not called, so Closing handlers attached to this form are not raised.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Mono's Application.Exit below raises OnClosing again, after ReleaseObj has left con Nothing:
        ' that nested exit is cancelled, and this close goes on and ends the program.
        If con Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        ' The connection is closed only when its state is Open; a connection in any other state is
        ' left as it is before ReleaseObj runs.
        If con.State = ConnectionState.Open Then con.Close()

        ' The report is closed and its field cleared before ReleaseObj runs, so the report is
        ' finished ahead of the general release.
        If Not ObjReport Is Nothing Then
            ObjReport.Close()
            ObjReport = Nothing
        End If

        ReleaseObj()

        ' A forced collection runs once the references above are dropped. Application.Exit then
        ' closes the program's forms, and DoEvents processes the messages still queued.
        GC.Collect()
        Application.Exit()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Runs after the form has closed. MyBase.OnClosed is not called, so Closed handlers attached
    ''' to this form are not raised.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        '' Deleting LDB file when application is closing
        Dim ldbFileName As String
        ldbFileName = GetLdbFileName()
        ' And does not short-circuit in VB, so FileExists is called even when the name is empty.
        ' The file is deleted only when the name is non-empty and the file exists.
        If ldbFileName <> String.Empty And LdbAccess.FileExists(ldbFileName) = True Then
            LdbAccess.DeleteFile(ldbFileName)
        End If

        ' Exit and DoEvents are repeated here once the LDB file has been handled, matching the end
        ' of OnClosing.
        Application.Exit()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Opens the index of the help file set as HelpProvider1's HelpNamespace, with this form as its
    ''' parent.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        'Calling HELP
        Help.ShowHelpIndex(Me, HelpProvider1.HelpNamespace)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' Shows the about box modally, so the main form waits until it is closed.
        AboutDialog.ShowDialog()
    End Sub
#End Region
End Class
