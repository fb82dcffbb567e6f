Imports System.IO

''' <summary>The start, the header, the F-keys and the screen definition file.</summary>
Public Class StartTests

    ''' <summary>
    ''' The form reads this screen definition file at start. Tests that delete or overwrite it
    ''' remove it again at the end.
    ''' </summary>
    Private ReadOnly mstrDefFile As String = Application.StartupPath & "/INI/H9712MK_JANBOOK印刷.xml"

    <Fact>
    Public Sub Start_ShowsStaffNameAndFkeys()
        DbReset()
        WriteSettings(10)
        RunUI(Sub()
                  Dim frm = StartForm()
                  Dim objHP = Ctl(Of cntHeadPanel.cntHeadPanel)(frm, "CntHP")
                  Assert.Equal("10", objHP.mcntHP_NAME(8))
                  Assert.Equal("山田太郎", objHP.mcntHP_NAME(9))
                  ' Header slot 0 holds the title; slots 8 and 9 hold the staff code and name.
                  Assert.Equal("JANBOOK印刷", objHP.mcntHP_NAME(0))
                  Dim btnF1 = Ctl(Of Button)(frm, "btnF1")
                  Assert.Equal("F1" & vbCrLf & "終了", btnF1.Text)
                  Assert.True(btnF1.Enabled)
                  Assert.False(Ctl(Of Button)(frm, "btnF2").Enabled)
                  ' The brand combo is bound to a DataTable whose first row is brand A.
                  Assert.Equal("ブランドA", CType(Ctl(Of ComboBox)(frm, "cboMAKER").DataSource, DataTable).Rows(0)("NM"))
                  Assert.Empty(gcolErrors)
              End Sub)
    End Sub

    <Fact>
    Public Sub Definition_WrittenWithDefaultsThenReadBack()
        DbReset()
        WriteSettings(10)
        ' Deleting the file makes the start write it with default labels. The test edits one label
        ' in Shift_JIS, the encoding it reads the file in. The second start must show the edited
        ' label, while lblMAKER keeps its default.
        File.Delete(mstrDefFile)
        RunUI(Sub() StartForm().Close())
        Assert.True(File.Exists(mstrDefFile))
        Dim encSJIS = System.Text.Encoding.GetEncoding("Shift_JIS")
        File.WriteAllText(mstrDefFile, File.ReadAllText(mstrDefFile, encSJIS).Replace("品番 *:", "品番コード:"), encSJIS)
        RunUI(Sub()
                  Dim frm = StartForm()
                  Assert.Equal("品番コード:", Ctl(Of Label)(frm, "lblHINBAN").Text)
                  Assert.Equal("ブランド *:", Ctl(Of Label)(frm, "lblMAKER").Text)
              End Sub)
        File.Delete(mstrDefFile)
    End Sub

    <Fact>
    Public Sub Definition_BrokenGivesMessage90AndCloses()
        DbReset()
        WriteSettings(10)
        ' Truncated XML must give the definition-error message and leave the form disposed or
        ' hidden.
        File.WriteAllText(mstrDefFile, "<XmlData><Xml名称>broken")
        Try
            RunUI(Sub()
                      Dim frm = StartForm()
                      Assert.True(frm.IsDisposed OrElse Not frm.Visible)
                      Assert.Equal({"XML画面定義ファイルが異常です"}, gcolMessages)
                  End Sub)
        Finally
            File.Delete(mstrDefFile)
        End Try
    End Sub

End Class
