Imports System.Linq
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' What the test classes share: provider reports copied from the template and opened as the program's
''' current report, SQL on a report's file, message boxes answered, pages shown, and the clean-up.
''' </summary>
Public MustInherit Class TestSupport
    Implements IDisposable

    ''' <summary>
    ''' The program's base directory. Under the test runner it has no closing "/", so the program's data
    ''' folder (base directory &amp; "data\") is tests-outdata/ beside tests-out/, while the template that
    ''' the build makes is tests-out/data/AccessDB.mdb.
    ''' </summary>
    Protected Shared ReadOnly strBase As String = AppDomain.CurrentDomain.BaseDirectory
    Protected Shared ReadOnly strData As String = strBase & "data/"
    Protected Shared ReadOnly strTemplate As String = Path.Combine(strBase, "data", "AccessDB.mdb")
    Private Shared ReadOnly rndNumber As New Random
    Protected ReadOnly lstFolders As New List(Of String)
    Protected ReadOnly lstPages As New List(Of Form)

    ''' <summary>
    ''' A provider folder in the data folder, strFolder or else number_06-30-2006, its database copied
    ''' from the template.
    ''' </summary>
    Protected Function NewProvider(Optional ByVal strFolder As String = Nothing) As String
        If strFolder Is Nothing Then strFolder = rndNumber.Next(100000, 999999) & "_06-30-2006"
        lstFolders.Add(strData & strFolder)
        Directory.CreateDirectory(strData & strFolder)
        File.Copy(strTemplate, FileOf(strFolder))
        Return strFolder
    End Function

    Protected Shared Function FileOf(ByVal strFolder As String) As String
        Return strData & strFolder & "/" & strFolder & ".mdb"
    End Function

    ''' <summary>
    ''' Opens the provider as the program's current report, through clsCommonFunction.con as
    ''' OpenCostReportFromMenu does.
    ''' </summary>
    Protected Shared Sub OpenReport(ByVal strFolder As String)
        clsCommonFunction.con.Close()
        clsCommonFunction.con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strBase & "data\" & strFolder & "\" & strFolder & ".mdb"
        clsCommonFunction.con.Open()
        clsCommonFunction.CurrentDataFolderName = strFolder
        clsCommonFunction.CurrentDataSelected = strFolder
        clsCommonFunction.DataFileOpen = True
    End Sub

    ''' <summary>A new provider opened as the current report; returns its folder.</summary>
    Protected Function OpenNewProvider() As String
        OpenNewProvider = NewProvider()
        OpenReport(OpenNewProvider)
    End Function

    ''' <summary>The current report's file: clsCommonFunction.con's Data Source.</summary>
    Protected Shared Function ReportFile() As String
        Dim strCon As String = clsCommonFunction.con.ConnectionString
        Return strCon.Substring(strCon.IndexOf("Data Source=") + 12).Replace("\", "/")
    End Function

    ''' <summary>
    ''' Runs SQL (seeding or reading) on the current report's file itself, beside the program's connection:
    ''' the test project can't name the program's OleDb classes, as System.Data has the same. The values
    ''' fill its ? in turn.
    ''' </summary>
    Protected Shared Function Sql(ByVal strSql As String, ByVal ParamArray values() As Object) As Object
        Return SqlOn(ReportFile(), strSql, values)
    End Function

    Protected Shared Function SqlOn(ByVal strFile As String, ByVal strSql As String, ByVal ParamArray values() As Object) As Object
        Using objCon As New SqliteConnection("Data Source=" & strFile)
            objCon.Open()
            Dim cmd As New SqliteCommand(strSql, objCon)
            For Each value As Object In values
                cmd.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers the forms that it opens: a message box with result (its text
    ''' is returned); any other form goes to onForm, or else, if modal, is read ("caption: texts", returned)
    ''' and accepted or closed.
    ''' </summary>
    Protected Shared Function Answer(ByVal act As Action, Optional ByVal result As DialogResult = DialogResult.OK, Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim lstTexts As New List(Of String)
        Dim lstBefore As New ArrayList(Application.OpenForms)
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick,
                Sub()
                    For Each frm As Form In New ArrayList(Application.OpenForms)
                        Dim fldText As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If lstBefore.Contains(frm) Then
                        ElseIf Not fldText Is Nothing Then
                            lstTexts.Add(CStr(fldText.GetValue(frm)))
                            frm.DialogResult = result
                        ElseIf Not onForm Is Nothing Then
                            onForm(frm)
                        ElseIf frm.Modal Then
                            lstTexts.Add(frm.Text & ": " & String.Join(" ", frm.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                            If frm.AcceptButton Is Nothing Then frm.Close() Else frm.AcceptButton.PerformClick()
                        End If
                    Next
                End Sub
            tmr.Start()
            act()
        End Using
        Return lstTexts
    End Function

    ''' <summary>Calls an object's own non-public method, as Windows Forms does on an event or a key.</summary>
    Protected Shared Sub Raise(ByVal obj As Object, ByVal strMethod As String, ByVal ParamArray args() As Object)
        obj.GetType().GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, args)
    End Sub

    ''' <summary>Types the text into the box and leaves it.</summary>
    Protected Shared Sub TypeAndLeave(ByVal ctl As Control, ByVal strText As String)
        ctl.Text = strText
        Raise(ctl, "OnLostFocus", EventArgs.Empty)
    End Sub

    ''' <summary>Puts the grid's cell in edit and types the text into its box, not yet committed.</summary>
    Protected Shared Sub TypeIn(ByVal dg As DataGrid, ByVal intRow As Integer, ByVal intCol As Integer, ByVal strText As String)
        dg.Focus()
        dg.CurrentCell = New DataGridCell(intRow, intCol)
        Application.DoEvents()
        Dim txt As TextBox = CType(dg.TableStyles(0).GridColumnStyles(intCol), DataGridTextBoxColumn).TextBox
        txt.Modified = True
        txt.Text = strText
    End Sub

    ''' <summary>Shows the page as its opener does; it is disposed after the test.</summary>
    Protected Function Show(Of T As Form)(ByVal frm As T) As T
        lstPages.Add(frm)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        lstPages.ForEach(Sub(f) f.Dispose())
        clsCommonFunction.con.Close()
        clsCommonFunction.DataFileOpen = False
        For Each strFolder As String In lstFolders
            If Directory.Exists(strFolder) Then Directory.Delete(strFolder, True)
        Next
        If Directory.Exists(strData) AndAlso Directory.GetFileSystemEntries(strData).Length = 0 Then Directory.Delete(strData)
    End Sub
End Class
