Imports System.IO

''' <summary>F5 preview, F6 print and F7 PDF of the JAN book pages.</summary>
Public Class ReportTests

    ''' <summary>Item A-100 with nine variants, one of them EAN-8 (two pages), and C-300, whose code 0 is no JAN.</summary>
    Private Sub subItems()
        DbReset()
        WriteSettings(10)
        ' UNNEST gives A-100 nine SYOHN rows: eight 13-digit codes and one 8-digit code. At eight
        ' rows a page, the nine A-100 rows alone need a second page, matching the expected count
        ' of 2.
        DbExec("INSERT INTO HINBAN VALUES (1, 5, 'A-100', 'シャツ', '白', 1000, 1), (1, 5, 'C-300', 'ベルト', '茶', 800, 1);" &
               "INSERT INTO SYOHN SELECT 1, 1, CD, 5, 'A-100', '白', 1, 'M', 2, 1000, 1100 FROM UNNEST(ARRAY[4901234510005, 4901234510012, 4901234510029," &
               " 4901234510036, 4901234510043, 4901234510050, 4901234510067, 4901234510074, 49012347]) CD;")
    End Sub

    ''' <summary>
    ''' Must run inside RunUI, like every form call here. It fills the grid that F5, F6 and F7
    ''' report on.
    ''' </summary>
    Private Function fncStart_A100() As JanbookPrintForm
        Dim frm = StartForm()
        TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "A-100", "Return")
        TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "C-300", "Return")
        Return frm
    End Function

    Private Function fncPdfPages(ByVal strFile As String) As Integer
        ' Counts page dictionaries in the raw PDF text. The negative lookahead keeps "/Type
        ' /Pages", the page-tree node, from being counted as a page.
        Return System.Text.RegularExpressions.Regex.Matches(File.ReadAllText(strFile, System.Text.Encoding.ASCII), "/Type\s*/Page(?!s)").Count
    End Function

    <Fact>
    Public Sub F7_WritesPdfWithAPagePerEightRows()
        subItems()
        ' A GUID in the name keeps each run's file apart in the shared temp folder.
        Dim strFile As String = Path.Combine(Path.GetTempPath, "janbook_" & Guid.NewGuid.ToString("N") & ".pdf")
        RunUI(Sub()
                  fncStart_A100()
                  ' The save dialog is answered with strFile before F7 opens it, so fncPdfPages
                  ' reads the file this run wrote.
                  OnDialog(SaveAs(strFile))
                  TypeKeys(Nothing, "", "F7")
              End Sub)
        Assert.Equal(2, fncPdfPages(strFile))
    End Sub

    <Fact>
    Public Sub F6_PrintsToTheDefaultQueue()
        subItems()
        Dim strOut As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(strOut)
        Dim intBefore As Integer = Directory.GetFiles(strOut).Length
        RunUI(Sub()
                  fncStart_A100()
                  TypeKeys(Nothing, "", "F6")
                  Assert.Empty(gcolMessages)
              End Sub)
        Assert.True(PumpUntil(Function() Directory.GetFiles(strOut).Length > intBefore, 60000))
        ' The newest file by write time is taken as this print's output. Its page count is polled
        ' because the file may still be growing.
        Dim strPdf = Directory.GetFiles(strOut).OrderBy(Function(f) File.GetLastWriteTime(f)).Last
        Assert.True(PumpUntil(Function() fncPdfPages(strPdf) = 2, 30000))
    End Sub

    <Fact>
    Public Sub F5_PreviewTurnsThePagesAndEscClosesIt()
        subItems()
        Dim colPages As New List(Of String)
        RunUI(Sub()
                  Dim frm = fncStart_A100()
                  ' The handler runs once the preview opens: it records the page label, turns a
                  ' page, records again and presses Escape.
                  OnDialog(Sub(frmPreview)
                               colPages.Add(Ctl(Of Label)(frmPreview, "lblPAGE").Text)
                               TypeKeys(Nothing, "", "Next")
                               colPages.Add(Ctl(Of Label)(frmPreview, "lblPAGE").Text)
                               Dim blnClosing As Boolean
                               AddHandler frmPreview.FormClosing, Sub() blnClosing = True
                               TypeKeys(Nothing, "", "Escape")
                               Assert.True(blnClosing, "Esc did not close the preview")
                           End Sub)
                  TypeKeys(Nothing, "", "F5")
                  ' F3 after the preview closes still clears the grid, so the form stays usable
                  ' after previewing.
                  TypeKeys(Nothing, "", "F3")
                  Assert.Equal(0, Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(frm, "MrsMEISAI").RowCount)
              End Sub)
        Assert.Equal({"1 / 2 ページ  (PageUp / PageDown, Esc: 閉じる)", "2 / 2 ページ  (PageUp / PageDown, Esc: 閉じる)"}, colPages)
    End Sub

    <Fact>
    Public Sub F5F6F7_EmptyGridGivesMessage()
        DbReset()
        WriteSettings(10)
        RunUI(Sub()
                  StartForm()
                  ' Each of the three keys on an empty grid gives the same message, once each.
                  TypeKeys(Nothing, "", "F5", "F6", "F7")
                  Assert.Equal(Enumerable.Repeat("品番が入力されていません。", 3), gcolMessages)
              End Sub)
    End Sub

End Class
