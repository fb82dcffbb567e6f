Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

''' <summary>
''' The JAN book report of the grid rows in gdtbMain_Total. gintPrintType 1 shows the pages in a
''' preview, 2 prints them on gstrPrinterNm (the default printer when empty), 3 writes them as a
''' PDF to gobjCommDB.mstrCSV_Write_File_Name. fncPage_Draw draws every page for all three.
''' </summary>
Public Class mFrmRptPrint
    Inherits Form

    ''' <summary>
    ''' Sets both the page count and each row's height: (297 - 30) / 8 = 33.375 mm.
    ''' </summary>
    Private Const mintPAGE_ROWS As Integer = 8                  '1ページの行数
    Private WithEvents mobjDoc As New Printing.PrintDocument
    Private mintRow As Integer                                  '次に描く行
    Private mintPage As Integer                                 '描いたページ数
    Private mintPages As Integer                                '総ページ数
    Private ReadOnly picPREVIEW As New PictureBox With {.Name = "picPREVIEW", .Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.Gray}
    Private ReadOnly lblPAGE As New Label With {.Name = "lblPAGE", .Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleCenter}
    ''' <summary>
    ''' One writer serves every row; fncJAN_Barcode sets its format before each code, and each image
    ''' is 240 by 60 pixels.
    ''' </summary>
    Private ReadOnly mobjWriter As New ZXing.BarcodeWriter With {.Options = New ZXing.Common.EncodingOptions With {.Height = 60, .Width = 240, .Margin = 4}}

    Public Sub New()
        Text = "JANBOOK"
        ClientSize = New Size(700, 900)
        StartPosition = FormStartPosition.CenterParent
        KeyPreview = True
        Controls.Add(picPREVIEW)
        Controls.Add(lblPAGE)
    End Sub

    Private Sub mFrmRptPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mobjDoc.DocumentName = gHeaderTitle
        ' Rounded up and at least 1: 17 rows give 3 pages, and 0 rows give 1 page with only the
        ' heading.
        mintPages = Math.Max(1, CInt(Math.Ceiling(gdtbMain_Total.Rows.Count / mintPAGE_ROWS)))
        Select Case gintPrintType
            Case 1  '表示
                Text = gHeaderTitle & " " & gstrPGMID
                subPage_Show(1)
            Case 2  '即印字
                If gstrPrinterNm <> "" Then
                    mobjDoc.PrinterSettings.PrinterName = gstrPrinterNm
                End If
                ' The standard controller prints without the print progress dialog.
                mobjDoc.PrintController = New Printing.StandardPrintController
                ' Print raises BeginPrint, then PrintPage, until HasMorePages is False.
                mobjDoc.Print()
                Close()
            Case 3  'ＰＤＦ
                ' The file name comes from clsCommDB's save dialog, so pfcCSV_Write_Main must have
                ' set it beforehand.
                subPDF_Write(gobjCommDB.mstrCSV_Write_File_Name)
                Close()
        End Select
    End Sub

    Private Sub mobjDoc_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles mobjDoc.BeginPrint
        ' Restarts at the first row, so each print job starts from the top.
        mintRow = 0
        mintPage = 0
    End Sub
    Private Sub mobjDoc_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles mobjDoc.PrintPage
        Using bmpPage As Bitmap = fncPage_Draw()
            ' The A4 bitmap is stretched over the whole page area.
            e.Graphics.DrawImage(bmpPage, e.PageBounds)
        End Using
        ' More pages follow while rows are left after the rows this page drew.
        e.HasMorePages = mintRow < gdtbMain_Total.Rows.Count
    End Sub

    ''' <summary>
    ''' Draws the next page on an A4 bitmap of 200 dpi, in millimetres: the heading, then up to
    ''' mintPAGE_ROWS rows with their barcodes.
    ''' </summary>
    Private Function fncPage_Draw() As Bitmap
        Const sngWidth As Single = 210, sngHeight As Single = 297
        ' A4 at 200 dpi: 210 / 25.4 * 200 is about 1654 pixels across and 297 / 25.4 * 200 about
        ' 2339 down.
        Dim bmpPage As New Bitmap(1654, 2339)
        bmpPage.SetResolution(200, 200)
        ' Counted before drawing, so the heading shows this page's number.
        mintPage += 1
        Using g As Graphics = Graphics.FromImage(bmpPage), fntHead As New Font("IPAGothic", 5.0!, FontStyle.Bold, GraphicsUnit.World),
              fntItem As New Font("IPAGothic", 3.5!, FontStyle.Regular, GraphicsUnit.World), penLine As New Pen(Color.Black, 0.2!)
            g.Clear(Color.White)
            ' After this transform one unit is a millimetre, and the World-unit fonts are sized in
            ' millimetres too.
            g.ScaleTransform(200 / 25.4!, 200 / 25.4!)
            g.DrawString(gHeaderTitle, fntHead, Brushes.Black, 12, 10)
            g.DrawString(gstrPGMID & "   " & Format(Now, "yyyy/MM/dd") & "   " & mintPage & " / " & mintPages & " ページ", fntItem, Brushes.Black, 120, 12)
            g.DrawLine(penLine, 12, 20, sngWidth - 12, 20)
            Dim sngRowHeight As Single = (sngHeight - 30) / mintPAGE_ROWS
            For intI As Integer = 0 To mintPAGE_ROWS - 1
                ' The last page stops early when the rows run out.
                If mintRow >= gdtbMain_Total.Rows.Count Then
                    Exit For
                End If
                Dim dr As DataRow = gdtbMain_Total.Rows(mintRow)
                ' Row 0 starts at 22 mm and row 7 at 22 + 7 * 33.375 = 255.625 mm.
                Dim sngY As Single = 22 + intI * sngRowHeight
                g.DrawString(dr("HINBAN").ToString & "  " & dr("SYOHN_NM").ToString.Trim, fntHead, Brushes.Black, 14, sngY + 3)
                g.DrawString("カラー: " & dr("COLOR_NM").ToString.Trim & "    サイズ: " & dr("SSIZE_NM").ToString.Trim, fntItem, Brushes.Black, 14, sngY + 12)
                g.DrawString("売価: " & Format(dr("UKIN"), "#,##0") & " 円", fntItem, Brushes.Black, 14, sngY + 19)
                ' Written as a whole number without grouping, so the barcode gets plain digits.
                Dim strCode As String = Format(dr("SYOHN_CD"), "0")
                Using bmpBar As Bitmap = fncJAN_Barcode(strCode)
                    If bmpBar IsNot Nothing Then
                        ' A code the writer refuses leaves no barcode, but its digits are still
                        ' printed below.
                        g.DrawImage(bmpBar, sngWidth - 82, sngY + 3, 64, 18)
                    End If
                End Using
                g.DrawString(strCode, fntItem, Brushes.Black, sngWidth - 72, sngY + 22)
                g.DrawLine(penLine, 12, sngY + sngRowHeight, sngWidth - 12, sngY + sngRowHeight)
                mintRow += 1
            Next
        End Using
        Return bmpPage
    End Function

    ''' <summary>The EAN-13 (or EAN-8 for 8 digits) barcode of the code; Nothing when it is no valid JAN.</summary>
    Private Function fncJAN_Barcode(ByVal strCode As String) As Bitmap
        Select Case strCode.Length
            Case 13 : mobjWriter.Format = ZXing.BarcodeFormat.EAN_13
            Case 8 : mobjWriter.Format = ZXing.BarcodeFormat.EAN_8
            ' Any other length gets no barcode.
            Case Else : Return Nothing
        End Select
        Try
            Return mobjWriter.Write(strCode)
        Catch ex As ArgumentException
            Return Nothing
        End Try
    End Function

    ''' <summary>Writes the pages as the pages of a PDF.</summary>
    Private Sub subPDF_Write(ByVal strFile As String)
        Using objPdf As New PdfDocument
            mintRow = 0
            mintPage = 0
            ' Do ... Loop While draws at least one page, so an empty table still makes a one-page
            ' PDF.
            Do
                Using bmpPage As Bitmap = fncPage_Draw(), msPng As New System.IO.MemoryStream
                    ' Encoded as PNG in memory, so PdfSharp can read the image from the stream.
                    bmpPage.Save(msPng, Imaging.ImageFormat.Png)
                    Dim objPage As PdfPage = objPdf.AddPage()
                    objPage.Size = PdfSharp.PageSize.A4
                    Using xg As XGraphics = XGraphics.FromPdfPage(objPage), ximg As XImage = XImage.FromStream(msPng)
                        ' Stretched to the page's size in points, so the 210 by 297 mm drawing
                        ' fills the A4 page.
                        xg.DrawImage(ximg, 0, 0, objPage.Width.Point, objPage.Height.Point)
                    End Using
                End Using
            Loop While mintRow < gdtbMain_Total.Rows.Count
            objPdf.Save(strFile)
        End Using
    End Sub

    ''' <summary>Draws page intPage (1 to mintPages) into the preview; mintPage is then the page shown.</summary>
    Private Sub subPage_Show(ByVal intPage As Integer)
        ' Clamped to 1 through mintPages, then made one lower because fncPage_Draw adds one. With
        ' 3 pages, PageDown on page 3 asks for 4, which clamps to 3, sets mintPage to 2 and starts
        ' at row 16.
        mintPage = Math.Min(Math.Max(intPage, 1), mintPages) - 1
        mintRow = mintPage * mintPAGE_ROWS
        ' The old page image is disposed before it is replaced, so each page turn does not keep
        ' another bitmap alive.
        picPREVIEW.Image?.Dispose()
        picPREVIEW.Image = fncPage_Draw()
        ' fncPage_Draw has raised mintPage by one, so the label shows the page asked for.
        lblPAGE.Text = mintPage & " / " & mintPages & " ページ  (PageUp / PageDown, Esc: 閉じる)"
    End Sub

    Private Sub mFrmRptPrint_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' mintPage is the page shown, so one more or one less turns a page; the clamp in
            ' subPage_Show stops at both ends.
            Case Keys.PageDown : subPage_Show(mintPage + 1)
            Case Keys.PageUp : subPage_Show(mintPage - 1)
            Case Keys.Escape : Close()
        End Select
    End Sub
End Class
