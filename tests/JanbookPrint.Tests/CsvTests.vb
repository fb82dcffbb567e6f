Imports System.IO

''' <summary>F8 writes the grid rows as CSV; F1 closes and keeps the settings.</summary>
Public Class CsvTests

    ''' <summary>
    ''' The written CSV is decoded as Shift_JIS, so the expected Japanese lines match only if the
    ''' screen writes that encoding.
    ''' </summary>
    Private ReadOnly mencSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    Private Function fncNewFolder() As String
        ' A new GUID-named folder for each call keeps runs from reading each other's output.
        Dim strDir As String = Path.Combine(Path.GetTempPath, "janbook_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    ''' <summary>
    ''' Only A-100 has a HINBAN row, while C-300 exists only in SYOHN, so its CSV line is expected
    ''' with a blank name and the text 品番MF登録なし. The SNAME kind 999 row with code 398 takes
    ''' intUKIN_Type as its last value.
    ''' </summary>
    Private Sub subItems(ByVal intUKIN_Type As Integer)
        DbReset()
        WriteSettings(10)
        DbExec("INSERT INTO HINBAN VALUES (1, 5, 'A-100', 'シャツ', '白', 1000, 1);" &
               "INSERT INTO SYOHN VALUES (1, 1, 4901234567894, 5, 'A-100', '白', 1, 'M', 2, 1000, 1100), (1, 1, 4909999999990, 5, 'C-300', '赤', 4, 'F', 9, 500, 550);" &
               "INSERT INTO SNAME VALUES (1, 999, 398, '', " & intUKIN_Type & "), (1, 999, 49, '', 1), (1, 999, 50, '', 1);")
    End Sub

    ''' <summary>
    ''' Worked cases: 0 expects the heading 売価(税抜) with 1000 and 500, the tenth SYOHN values; 1
    ''' expects 売価(税込) with 1100 and 550, the eleventh.
    ''' </summary>
    <Theory>
    <InlineData(0, "売価(税抜)", "1000", "500")>
    <InlineData(1, "売価(税込)", "1100", "550")>
    Public Sub F8_WritesHeaderTitleAndOneLinePerRow(ByVal intUKIN_Type As Integer, ByVal strHeading As String, ByVal strPrice1 As String, ByVal strPrice2 As String)
        subItems(intUKIN_Type)
        Dim strFile As String = Path.Combine(fncNewFolder(), "out.csv")
        RunUI(Sub()
                  Dim frm = StartForm()
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "A-100", "Return")
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "C-300", "Return")
                  ' Queued before F8, so the save dialog that F8 opens is answered with strFile.
                  OnDialog(SaveAs(strFile))
                  TypeKeys(Nothing, "", "F8")
                  Assert.Equal("正常終了しました。", Ctl(Of cntFkeyPanel.cntFkeyPanel)(frm, "CntFP").mcntFPstrMsg)
              End Sub)
        Assert.Equal({"JANBOOK印刷(H9712MK)", "",
                      "品番,商品名," & strHeading & ",カラー番号,カラー名,サイズ名,商品コード",
                      "A-100,シャツ," & strPrice1 & ",1,白,M,4901234567894, ",
                      "C-300, ," & strPrice2 & ",4,赤,F,4909999999990,品番MF登録なし"}, File.ReadAllLines(strFile, mencSJIS))
    End Sub

    <Fact>
    Public Sub F1_KeepsStaffLevelAndCsvFolder_NextStartOffersIt_CancelGivesMessage21()
        ' The first F8, with no item entered, must only raise a message box, which the harness
        ' records. F1 must then close the form and write back staff 10, level 3 from that staff's
        ' TANTO row, and the CSV folder.
        subItems(0)
        Dim strDir As String = fncNewFolder()
        RunUI(Sub()
                  Dim frm = StartForm()
                  TypeKeys(Nothing, "", "F8")
                  Assert.Equal({"品番が入力されていません。"}, gcolMessages)
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "A-100", "Return")
                  OnDialog(SaveAs(Path.Combine(strDir, "a.csv")))
                  TypeKeys(Nothing, "", "F8")
                  TypeKeys(Nothing, "", "F1")
                  Assert.True(frm.IsDisposed)
              End Sub)
        With ReadSettings()
            Assert.Equal({"10", "3", strDir}, { .Xml担当者, .Xml担当Level, .XmlCSV_WRITE_PATHLast})
        End With
        Dim colFolder As New List(Of String)
        RunUI(Sub()
                  Dim frm = StartForm()
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "A-100", "Return")
                  ' Cancelling notes the folder the dialog opens on; the assertion expects the
                  ' folder name of strDir, saved on the previous run.
                  OnDialog(SaveAs(Nothing, colFolder))
                  TypeKeys(Nothing, "", "F8")
                  Assert.Equal("ファイル名を入力してください。", Ctl(Of cntFkeyPanel.cntFkeyPanel)(frm, "CntFP").mcntFPstrMsg)
              End Sub)
        Assert.Equal({Path.GetFileName(strDir)}, colFolder)
    End Sub

End Class
