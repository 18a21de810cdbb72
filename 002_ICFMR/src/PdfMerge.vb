Imports iTextSharp

Public Class PdfMerge

    ''' <summary>
    ''' Merges the files in array order, one outline entry per source titled by its file name. An
    ''' empty array or an unreadable file ends the merge, and the error is shown in a message box as
    ''' well as written to standard error.
    ''' </summary>
    Public Sub MergeFiles(ByVal destinationFile As String, ByVal sourceFiles As String())
        Dim objOutput As System.IO.FileStream = Nothing
        Try
            Dim f As Integer = 0
            Dim reader As iTextSharp.text.pdf.PdfReader = New iTextSharp.text.pdf.PdfReader(sourceFiles(f))
            Dim n As Integer = reader.NumberOfPages

            ' The first page of the first file sets the starting page size.
            Dim document As New iTextSharp.text.Document(reader.GetPageSizeWithRotation(1))
            objOutput = New System.IO.FileStream(destinationFile, IO.FileMode.Create)
            Dim writer As iTextSharp.text.pdf.PdfWriter = _
                    iTextSharp.text.pdf.PdfWriter.GetInstance(document, objOutput)
            writer.ViewerPreferences = iTextSharp.text.pdf.PdfWriter.PageLayoutTwoPageRight
            document.Open()
            Dim cb As iTextSharp.text.pdf.PdfContentByte = writer.DirectContent
            ' loop over the documents you want to concatenate
            Dim p As Integer
            Dim page As iTextSharp.text.pdf.PdfImportedPage
            Dim rotation As Integer
            While f < sourceFiles.Length
                ' loop over every page of the document
                p = 0
                While p < n
                    p += 1
                    ' The size must be set before NewPage, or the new page keeps the previous
                    ' size.
                    document.SetPageSize(reader.GetPageSizeWithRotation(p))
                    document.NewPage()
                    page = writer.GetImportedPage(reader, p)
                    rotation = reader.GetPageRotation(p)
                    ' Rotated pages are turned back with a quarter-turn transform, shifted up by
                    ' the page height so the content stays on the page.
                    If (rotation = 90 Or rotation = 270) Then
                        cb.AddTemplate(page, 0, -1, 1, 0, 0, reader.GetPageSizeWithRotation(p).Height)
                    Else
                        cb.AddTemplate(page, 1, 0, 0, 1, 0, 0)
                    End If

                    ' Only page 1 of each source gets an outline entry.
                    If p < 2 Then

                        'Formatting link for Document Type

                        Dim Page1LinkToLeft As New iTextSharp.text.pdf.PdfDestination(iTextSharp.text.pdf.PdfDestination.XYZ, 300, 800, 0)
                        Dim outlineEntry As iTextSharp.text.pdf.PdfOutline = New iTextSharp.text.pdf.PdfOutline(writer.DirectContent.RootOutline, Page1LinkToLeft, sourceFiles(f).Substring(sourceFiles(f).LastIndexOf("\") + 1), True)

                        'End of link

                    End If


                End While
                f += 1
                ' The next reader is opened here so n always matches the reader being copied.
                If f < sourceFiles.Length Then
                    reader = New iTextSharp.text.pdf.PdfReader(sourceFiles(f))
                    ' we retrieve the total number of pages
                    n = reader.NumberOfPages
                End If
            End While
            document.Close()
        Catch e As Exception
            Console.Error.WriteLine(e.Message)
            Console.Error.WriteLine(e.StackTrace)
            MsgBox("ERROR PdfMerge::MergeFiles could not merge " & destinationFile & " - " & e.Message)
        Finally
            ' The file is closed, written or not: the document does not close it.
            If objOutput IsNot Nothing Then objOutput.Close()
        End Try
    End Sub

End Class
