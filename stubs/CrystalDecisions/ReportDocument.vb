' Stand-in for the Crystal Reports engine's ReportDocument and ReportClass, which can't be had here: a report
' holds its text objects, sections, subreports and bound rows, and writes them out itself (ReportRenderer)
' as a PDF file, to the Printed folder beside the program in place of a printer, or to the viewer.
Imports System.ComponentModel
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly mStrName As String
        Private mObjDefinition As ReportDefinition
        Private ReadOnly mLstTables As New List(Of DataTable)
        Private ReadOnly mDicSubreports As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
        End Sub

        Friend Sub New(ByVal strName As String)
            mStrName = strName
        End Sub

        ''' <summary>
        ''' The report's heading: a subreport's name, else the name of the report's class.
        ''' </summary>
        Friend ReadOnly Property Name() As String
            Get
                Return If(mStrName, Me.GetType().Name)
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As New DataDefinition
        Public ReadOnly Property Database() As New Database
        Public ReadOnly Property PrintOptions() As New PrintOptions

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                If mObjDefinition Is Nothing Then
                    mObjDefinition = New ReportDefinition
                    LoadLayout(mObjDefinition)
                End If
                Return mObjDefinition
            End Get
        End Property

        ''' <summary>
        ''' A plain report has no layout: its objects are made as they are asked for.
        ''' </summary>
        Friend Overridable Sub LoadLayout(ByVal objDefinition As ReportDefinition)
        End Sub

        ''' <summary>
        ''' The rows the report shows: a copy of every table of the set, as the report keeps its own data.
        ''' </summary>
        Public Sub SetDataSource(ByVal dataSet As DataSet)
            mLstTables.Clear()
            For Each objTable As DataTable In dataSet.Tables
                mLstTables.Add(objTable.Copy())
            Next
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            mLstTables.Clear()
            mLstTables.Add(dataTable.Copy())
        End Sub

        Friend ReadOnly Property BoundTables() As List(Of DataTable)
            Get
                Return mLstTables
            End Get
        End Property

        ''' <summary>
        ''' The same subreport for the same name, whatever the case; it is made the first time it is opened.
        ''' </summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            Dim objSubreport As ReportDocument = Nothing
            If Not mDicSubreports.TryGetValue(subreportName, objSubreport) Then
                objSubreport = New ReportDocument(subreportName)
                mDicSubreports.Add(subreportName, objSubreport)
            End If
            Return objSubreport
        End Function

        ''' <summary>
        ''' Writes the report as a PDF file (the one format there is).
        ''' </summary>
        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            ReportRenderer.WritePdf(Me, fileName, Nothing)
        End Sub

        ''' <summary>
        ''' In place of the printer, writes the report once, with the printer's name, as a PDF file
        ''' Printed/&lt;report&gt;_&lt;n&gt;.pdf beside the program, n being the first number not yet used there.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim strFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
            Dim intNumber As Integer = 1
            Directory.CreateDirectory(strFolder)
            While File.Exists(Path.Combine(strFolder, Name & "_" & intNumber & ".pdf"))
                intNumber += 1
            End While
            ReportRenderer.WritePdf(Me, Path.Combine(strFolder, Name & "_" & intNumber & ".pdf"), "Printer: " & If(PrintOptions.PrinterName = "", "(default)", PrintOptions.PrinterName))
        End Sub

        ''' <summary>
        ''' Nothing is held open between calls, so there is nothing to release.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    ''' <summary>
    ''' Base of the typed reports. Their layout is the plain text resource named ResourceName beside the typed
    ''' report's class (ICFMRReports.ICFMR_Rpt_Page3.rpt): one report object a line, "&lt;kind&gt; &lt;name&gt;",
    ''' kind being a ReportObjectKind, a text object's text after its name; other lines (a ' comment) are skipped.
    ''' A text "&lt;figure&gt; &lt;op&gt; &lt;figure&gt; : &lt;text&gt;" states a comparison of bound figures
    ''' with its text (ReportRenderer). With no such resource the layout is empty.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName() As String = ""

        Friend Overrides Sub LoadLayout(ByVal objDefinition As ReportDefinition)
            Using objStream As Stream = Me.GetType().Assembly.GetManifestResourceStream(Me.GetType(), ResourceName)
                If objStream Is Nothing Then Return
                Using objReader As New StreamReader(objStream)
                    Do While objReader.Peek() >= 0
                        Dim strParts() As String = objReader.ReadLine().Split(New Char() {" "c}, 3, StringSplitOptions.RemoveEmptyEntries)
                        If strParts.Length >= 2 AndAlso Not strParts(0).StartsWith("'") Then
                            Dim objItem As ReportObject = objDefinition.ReportObjects.Add(CType([Enum].Parse(GetType(ReportObjectKind), strParts(0)), ReportObjectKind), strParts(1))
                            If strParts.Length = 3 Then
                                Dim intColon As Integer = strParts(2).IndexOf(" : ")
                                CType(objItem, TextObject).Text = strParts(2).Substring(intColon + 1).TrimStart(":"c, " "c)
                                If intColon > 0 Then CType(objItem, TextObject).Check = strParts(2).Substring(0, intColon)
                            End If
                        End If
                    Loop
                End Using
            End Using
        End Sub
    End Class
End Namespace
