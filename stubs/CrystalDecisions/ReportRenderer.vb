' Stand-in for the Crystal Reports renderer, which can't be had here: lays a report out for the PDF file and
' the viewer. A report shows its name, the texts set on its text objects (marked where the bound figures break
' the comparison its layout states with a text), its bound rows (the column names, then the values) and then
' each of its subreports in the same way.
Imports System.IO
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Enum PartKind
        Heading
        Text
        Table
    End Enum

    ''' <summary>
    ''' One part of a laid-out report. A heading or a text is one row of one cell; a table's first row
    ''' holds the column names.
    ''' </summary>
    Friend Class ReportPart
        Friend ReadOnly Kind As PartKind
        Friend ReadOnly Rows As New List(Of String())

        Friend Sub New(ByVal enmKind As PartKind, ByVal ParamArray strCells() As String)
            Kind = enmKind
            If strCells.Length > 0 Then Rows.Add(strCells)
        End Sub
    End Class

    Friend Module ReportRenderer

        ' A wide table is cut into tables of at most this many columns, so that each fits the page.
        Private Const ColumnsPerTable As Integer = 6

        Friend Function Layout(ByVal report As ReportDocument) As List(Of ReportPart)
            Dim lstParts As New List(Of ReportPart)
            AddReport(lstParts, report)
            Return lstParts
        End Function

        Private Sub AddReport(ByVal lstParts As List(Of ReportPart), ByVal report As ReportDocument)
            lstParts.Add(New ReportPart(PartKind.Heading, report.Name))
            For Each objItem As ReportObject In report.ReportDefinition.ReportObjects
                If TypeOf objItem Is TextObject AndAlso Trim(CType(objItem, TextObject).Text) <> "" Then
                    lstParts.Add(New ReportPart(PartKind.Text, If(Holds(report, CType(objItem, TextObject).Check), "", "*** FAILED *** ") & CType(objItem, TextObject).Text))
                End If
            Next
            For Each objTable As DataTable In report.BoundTables
                For intFirst As Integer = 0 To objTable.Columns.Count - 1 Step ColumnsPerTable
                    Dim objPart As New ReportPart(PartKind.Table)
                    Dim strCells(Math.Min(ColumnsPerTable, objTable.Columns.Count - intFirst) - 1) As String
                    For intColumn As Integer = 0 To strCells.Length - 1
                        strCells(intColumn) = objTable.Columns(intFirst + intColumn).ColumnName
                    Next
                    objPart.Rows.Add(strCells)
                    For Each objRow As DataRow In objTable.Rows
                        strCells = CType(strCells.Clone(), String())
                        For intColumn As Integer = 0 To strCells.Length - 1
                            strCells(intColumn) = Convert.ToString(objRow(intFirst + intColumn))
                        Next
                        objPart.Rows.Add(strCells)
                    Next
                    lstParts.Add(objPart)
                Next
            Next
            For Each objItem As ReportObject In report.ReportDefinition.ReportObjects
                If objItem.Kind = ReportObjectKind.SubreportObject Then
                    AddReport(lstParts, report.OpenSubreport(CType(objItem, SubreportObject).SubreportName))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Whether the bound figures meet the comparison "&lt;figure&gt; &lt;op&gt; &lt;figure&gt;" (op one of
        ''' = &lt;&gt; &lt; &lt;= &gt; &gt;=); with none, the text holds. A figure "[subreport.]column" is the sum
        ''' of that column over the rows bound to the report or to its subreport, an empty value counting 0.
        ''' </summary>
        Private Function Holds(ByVal report As ReportDocument, ByVal strCheck As String) As Boolean
            If strCheck = "" Then Return True
            Dim strParts() As String = strCheck.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim decLeft As Decimal = Figure(report, strParts(0))
            Dim decRight As Decimal = Figure(report, strParts(2))
            Return (strParts(1).Contains("<") AndAlso decLeft < decRight) OrElse (strParts(1).Contains(">") AndAlso decLeft > decRight) _
                OrElse (strParts(1).Contains("=") AndAlso decLeft = decRight)
        End Function

        Private Function Figure(ByVal report As ReportDocument, ByVal strFigure As String) As Decimal
            Dim intDot As Integer = strFigure.IndexOf("."c)
            Dim strColumn As String = strFigure.Substring(intDot + 1)
            If intDot > 0 Then report = report.OpenSubreport(strFigure.Substring(0, intDot))
            For Each objTable As DataTable In report.BoundTables
                If objTable.Columns.Contains(strColumn) Then
                    For Each objRow As DataRow In objTable.Rows
                        If Not IsDBNull(objRow(strColumn)) Then Figure += Convert.ToDecimal(objRow(strColumn))
                    Next
                End If
            Next
        End Function

        ''' <summary>
        ''' Writes the report as a PDF file, strNote (if any) on top.
        ''' </summary>
        Friend Sub WritePdf(ByVal report As ReportDocument, ByVal fileName As String, ByVal strNote As String)
            Dim objDocument As New Document(PageSize.LETTER)
            ' The file is closed when the report is written (the document does not close it), as the next export
            ' writes the same name.
            Using objStream As New FileStream(fileName, FileMode.Create)
                PdfWriter.GetInstance(objDocument, objStream)
                objDocument.Open()
                If strNote IsNot Nothing Then objDocument.Add(New Paragraph(strNote, New Font(Font.HELVETICA, 9)))
                For Each objPart As ReportPart In Layout(report)
                    If objPart.Kind = PartKind.Table Then
                        Dim objTable As New PdfPTable(objPart.Rows(0).Length)
                        objTable.WidthPercentage = 100
                        ' The column names repeat on each page (iTextSharp writes no table that has only header rows).
                        If objPart.Rows.Count > 1 Then objTable.HeaderRows = 1
                        objTable.SpacingBefore = 4
                        objTable.SpacingAfter = 4
                        For intRow As Integer = 0 To objPart.Rows.Count - 1
                            For Each strCell As String In objPart.Rows(intRow)
                                objTable.AddCell(New Phrase(strCell, New Font(Font.HELVETICA, 7, If(intRow = 0, Font.BOLD, Font.NORMAL))))
                            Next
                        Next
                        objDocument.Add(objTable)
                    ElseIf objPart.Kind = PartKind.Heading Then
                        objDocument.Add(New Paragraph(objPart.Rows(0)(0), New Font(Font.HELVETICA, 12, Font.BOLD)))
                    Else
                        objDocument.Add(New Paragraph(objPart.Rows(0)(0), New Font(Font.HELVETICA, 9)))
                    End If
                Next
                objDocument.Close()
            End Using
        End Sub

        ''' <summary>
        ''' The report as plain text for the viewer: one line a row, cells apart by " | ".
        ''' </summary>
        Friend Function ToText(ByVal report As ReportDocument) As String
            Dim objText As New StringBuilder
            For Each objPart As ReportPart In Layout(report)
                If objPart.Kind <> PartKind.Text Then objText.AppendLine()
                For Each strCells As String() In objPart.Rows
                    objText.AppendLine(String.Join(" | ", strCells))
                Next
            Next
            Return objText.ToString()
        End Function
    End Module
End Namespace
