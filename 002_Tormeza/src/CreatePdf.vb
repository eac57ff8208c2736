' Builds PDF files from lists of image paths with iTextSharp, scaling each image to fit an A4 page
' with no margins. Create writes a new file with one image per page. Append adds one page per
' image after the existing pages, writing to a temporary copy that then replaces the original.
' Paths starting with ".\" are resolved against the startup folder.
Imports System.IO
Imports iTextSharp


Public Class CreatePdf

    Public Shared Sub Create(ByVal fileName As String, ByVal listaImg As List(Of String))

        ' Zero margins let a scaled image reach the page edges.
        Dim doc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 0, 0, 0, 0)

        Try

            Dim writer As iTextSharp.text.pdf.PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, New System.IO.FileStream(fileName, System.IO.FileMode.Create))
            doc.Open()

            For Each strImg As String In listaImg

                If strImg.StartsWith(".\") Then
                    strImg = Path.Combine(Application.StartupPath, strImg)
                End If

                Dim img As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(New Uri(strImg))

                ' The aspect ratio is kept: on a 595x842 A4 page, a 1190x842 image gets the
                ' smaller ratio 0.5 and becomes 595x421.
                img.ScaleToFit(iTextSharp.text.PageSize.A4.Width, iTextSharp.text.PageSize.A4.Height)
                doc.Add(img)
                img = Nothing
            Next

            doc.Close()

        Catch ex As Exception
            ' Closing the document first finishes the writer's output; the bare Throw keeps the
            ' original stack trace.
            doc.Close()
            Throw

        End Try

    End Sub

    'http://www.codeproject.com/Articles/18473/iTextSharp-for-HTML-to-PDF-via-C
    Public Shared Sub Append(ByVal fileName As String, ByVal listaImg As List(Of String))

        ' The result is written to "_temp.pdf" in the Tormeza temp folder, which must already
        ' exist, and then replaces the original file.
        Dim oInputFs As FileStream = New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read)
        Dim oOutputFs As FileStream = Nothing
        Dim oPdfReader As iTextSharp.text.pdf.PdfReader = Nothing

        Dim tmpPath As String = Path.Combine(System.IO.Path.GetTempPath(), "Tormeza")
        Dim tmpOutputPath As String = tmpPath & "\_temp.pdf"
        ' A leftover temp file from an earlier call is removed; a failed delete is ignored because
        ' FileMode.Create overwrites it anyway.
        If File.Exists(tmpOutputPath) Then
            Try
                File.Delete(tmpOutputPath)
            Catch ex As Exception

            End Try
        End If

        Try
        oOutputFs = New FileStream(tmpOutputPath, FileMode.Create, FileAccess.Write, FileShare.None)

        oPdfReader = New iTextSharp.text.pdf.PdfReader(oInputFs)
        Dim oPdfStamper As iTextSharp.text.pdf.PdfStamper = New iTextSharp.text.pdf.PdfStamper(oPdfReader, oOutputFs, "1"c, True)

        Dim nPageCount As Integer = oPdfReader.NumberOfPages

        For Each strImg As String In listaImg

            ' New pages follow the current last page, so with 3 existing pages two images land on
            ' pages 4 and 5.
            nPageCount += 1
            oPdfStamper.InsertPage(nPageCount, iTextSharp.text.PageSize.A4)

            Dim pdfContentByte As iTextSharp.text.pdf.PdfContentByte = oPdfStamper.GetOverContent(nPageCount)
            pdfContentByte.PdfWriter.SetMargins(0, 0, 0, 0)

            If strImg.StartsWith(".\") Then
                strImg = Path.Combine(Application.StartupPath, strImg)
            End If

            Dim img As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(New Uri(strImg))

            img.ScaleToFit(iTextSharp.text.PageSize.A4.Width, iTextSharp.text.PageSize.A4.Height)

            ' The image is anchored at the bottom-left corner, so an image shorter than the page
            ' leaves the top empty.
            img.SetAbsolutePosition(0, 0)
            pdfContentByte.AddImage(img)

            img = Nothing

        Next

        oPdfStamper.Close()
        oPdfReader.Close()

        oInputFs.Close()
        oOutputFs.Close()

        Catch
            ' Open handles are released before rethrowing, and the original file is left as it
            ' was.
            If oPdfReader IsNot Nothing Then oPdfReader.Close()
            If oOutputFs IsNot Nothing Then oOutputFs.Close()
            oInputFs.Close()
            Throw
        End Try

        Dim fullpath As String = Path.GetFullPath(fileName)
        ' The original is replaced only after the stamped copy has been fully written and its
        ' streams closed.
        File.Delete(fileName)
        File.Move(tmpOutputPath, fileName)

    End Sub

End Class
