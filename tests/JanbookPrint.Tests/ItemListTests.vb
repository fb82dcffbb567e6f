''' <summary>Brand field, brand list, item number entry, row delete and F3.</summary>
Public Class ItemListTests

    ''' <summary>A-100: SYOHN and HINBAN (type 0); C-300: SYOHN only (1); D-400: HINBAN only (2), taxed by BUMON 2.</summary>
    Private Sub subItems(Optional ByVal strSwitches As String = "")
        DbReset()
        WriteSettings(10)
        ' The SYOHN rows carry colour codes 1 and 4 and size codes 2, 3 and 9. They resolve
        ' through the SNAME rows in groups 8 and 6. So A-100 shows ホワイト with Ｍサイズ and Ｌサイズ, C-300
        ' shows レッド and an empty size, since size 9 has no name. strSwitches is appended to the
        ' same batch, so a test's extra rows are inserted after these.
        DbExec("INSERT INTO HINBAN VALUES (1, 5, 'A-100', 'シャツ', '白', 1000, 1), (1, 7, 'D-400', '靴下', '黒', 999, 2);" &
               "INSERT INTO SYOHN VALUES (1, 1, 4901234567894, 5, 'A-100', '白', 1, 'M', 2, 1000, 1100), (1, 1, 4901234567801, 5, 'A-100', '白', 1, 'L', 3, 1000, 1100)," &
               " (1, 1, 4909999999990, 5, 'C-300', '赤', 4, 'F', 9, 500, 550), (1, 2, 4908888888880, 7, 'D-400', '黒', 2, 'M', 2, 999, 1078);" &
               "INSERT INTO SNAME VALUES (1, 8, 1, 'ホワイト', 0), (1, 8, 4, 'レッド', 0), (1, 6, 2, 'Ｍサイズ', 0), (1, 6, 3, 'Ｌサイズ', 0);" &
               "INSERT INTO BUMON VALUES (1, 2, 1);" & strSwitches)
    End Sub

    ''' <summary>
    ''' Flattens each grid row into one pipe-joined string of ten named cells. Convert.ToString
    ''' turns a Nothing value into an empty string before Trim, so the whole grid can be checked
    ''' with one Assert.Equal against a list of expected lines.
    ''' </summary>
    Private Function fncRows(ByVal grd As GrapeCity.Win.MultiRow.GcMultiRow) As List(Of String)
        Return Enumerable.Range(0, grd.RowCount).Select(
            Function(i) String.Join("|", {"NO", "HINBAN", "SYOHN_NM", "UKIN", "COLO_NO", "COLOR_NM", "SSIZE_NM", "SYOHN_CD", "TYPE_CD", "TYPE_NM"}.Select(
                Function(n) Convert.ToString(grd(i, n).Value).Trim))).ToList
    End Function

    <Fact>
    Public Sub BrandCode_ByteLimit_KnownShowsName_UnknownOrLettersNone_EmptyTakesInitFrom()
        DbReset()
        WriteSettings(10)
        RunUI(Sub()
                  Dim frm = StartForm()
                  Dim txtMAKER = Ctl(Of TextBox)(frm, "txtMAKER")
                  Dim lblMAKERNM = Ctl(Of Label)(frm, "lblMAKERNM")
                  ' Each entry is committed with Return and the label is checked right after, so
                  ' every assert sees the name for the code just typed. A brand code gives a name,
                  ' while an item number or an unknown code leaves the label empty.
                  TypeKeys(txtMAKER, "5", "Return")
                  Assert.Equal("ブランドA", lblMAKERNM.Text)
                  TypeKeys(txtMAKER, "A-100", "Return")
                  Assert.Equal("", lblMAKERNM.Text)
                  TypeKeys(txtMAKER, "99", "Return")
                  Assert.Equal("", lblMAKERNM.Text)
                  ' A field emptied with Delete and committed reads back as "0".
                  TypeKeys(txtMAKER, "", "Delete", "Return")
                  Assert.Equal("0", txtMAKER.Text)
                  TypeKeys(txtMAKER, "", "Delete")
                  ' With no target control the keys go to whatever has focus, so txtMAKER must
                  ' still hold focus after Delete. Of seven digits only five remain in the field.
                  TypeKeys(Nothing, "1234567")
                  Assert.Equal("12345", txtMAKER.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub BrandList_PickFillsCodeAndName()
        DbReset()
        WriteSettings(10)
        RunUI(Sub()
                  Dim frm = StartForm()
                  Dim cboMAKER = Ctl(Of ComboBox)(frm, "cboMAKER")
                  Dim ptList = cboMAKER.PointToScreen(New Drawing.Point(20, cboMAKER.Height + cboMAKER.ItemHeight * 3 \ 2))
                  ClickAt(cboMAKER.PointToScreen(New Drawing.Point(10, 10)))
                  ' The first click must open the list, or the click at ptList would land on
                  ' whatever lies below the combo.
                  Assert.True(cboMAKER.DroppedDown)
                  ClickAt(ptList)
                  Assert.Equal("7", Ctl(Of TextBox)(frm, "txtMAKER").Text)
                  Assert.Equal("ブランドB", Ctl(Of Label)(frm, "lblMAKERNM").Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub ItemNumber_AddsEveryVariantOfEachType()
        subItems()
        RunUI(Sub()
                  Dim frm = StartForm()
                  Dim txtHINBAN = Ctl(Of TextBox)(frm, "txtHINBAN")
                  ' The brand is typed without Return, yet entering an item number leaves txtMAKER
                  ' empty.
                  TypeKeys(Ctl(Of TextBox)(frm, "txtMAKER"), "5")
                  TypeKeys(txtHINBAN, "A-100", "Return")
                  Assert.Equal("", Ctl(Of TextBox)(frm, "txtMAKER").Text)
                  TypeKeys(txtHINBAN, "C-300", "Return")
                  TypeKeys(txtHINBAN, "D-400", "Return")
                  ' A-100 gives one row per SYOHN variant, numbered 1 and 2, with its SYOHN price
                  ' of 1000 rather than 1100. C-300 has no HINBAN row, so its name is empty and
                  ' its type is 1 with its own text. D-400 has no SYOHN row, so its colour number
                  ' and code are 0 and its names empty, with type 2.
                  Assert.Equal({"1|A-100|シャツ|1000|1|ホワイト|Ｍサイズ|4901234567894|0|",
                                "2|A-100|シャツ|1000|1|ホワイト|Ｌサイズ|4901234567801|0|",
                                "3|C-300||500|4|レッド||4909999999990|1|品番MF登録なし",
                                "4|D-400|靴下|999|0|||0|2|商品MF内登録なし"}, fncRows(Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(frm, "MrsMEISAI")))
                  Assert.Equal("", txtHINBAN.Text)
                  ' None of the three types counts as an error.
                  Assert.Empty(gcolMessages)
              End Sub)
    End Sub

    <Fact>
    Public Sub ItemNumber_ColourAndSizeFromRowsWhenSwitchedOn()
        subItems("INSERT INTO SNAME VALUES (1, 999, 49, '', 1), (1, 999, 50, '', 1);")
        RunUI(Sub()
                  Dim frm = StartForm()
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "A-100", "Return")
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "D-400", "Return")
                  Assert.Equal({"1|A-100|シャツ|1000|1|白|M|4901234567894|0|",
                                "2|A-100|シャツ|1000|1|白|L|4901234567801|0|",
                                "3|D-400|靴下|999|0|黒||0|2|商品MF内登録なし"}, fncRows(Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(frm, "MrsMEISAI")))
              End Sub)
    End Sub

    ''' <summary>UKIN type 1: SYOHN rows give UKINS; a HINBAN-only row gets the tax of its BUMON's TAXMF.</summary>
    <Theory>
    <InlineData(1, 0, 1079)>
    <InlineData(2, 0, 1079)>
    <InlineData(0, 0, 1078)>
    <InlineData(1, 99991231, 1079)>
    <InlineData(1, 20000101, 1099)>
    Public Sub ItemNumber_TaxedPrice_ByRateDateAndRounding(ByVal intHASU As Integer, ByVal intZDATE As Integer, ByVal intPrice As Integer)
        ' Code 398 in group 999 is added with the TAXMF row, which carries intZDATE and intHASU
        ' before the rates 8 and 10. Worked from the data: 999 at 8% is 1078.92, expected as 1078
        ' for intHASU 0 and 1079 for 1 and 2. With intZDATE 20000101 the expected 1099 matches 999
        ' at 10% (1098.9), while 0 and 99991231 keep 8%.
        subItems("INSERT INTO SNAME VALUES (1, 999, 398, '', 1);" &
                 "INSERT INTO TAXMF VALUES (1, 1, " & intZDATE & ", " & intHASU & ", 8, 10);")
        RunUI(Sub()
                  Dim frm = StartForm()
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "A-100", "Return")
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "D-400", "Return")
                  Dim grd = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(frm, "MrsMEISAI")
                  ' Row 0 is A-100's first SYOHN row, whose 1100 comes from the row itself and is
                  ' unchanged by TAXMF. Row 2 is D-400, placed after A-100's two rows.
                  Assert.Equal(1100D, CDec(grd(0, "UKIN").Value))
                  Assert.Equal(CDec(intPrice), CDec(grd(2, "UKIN").Value))
              End Sub)
    End Sub

    <Fact>
    Public Sub ItemNumber_Empty_Unknown_FailedQuery_GiveTheirMessages()
        subItems()
        ' The Finally puts the renamed table back even when an assert fails, so later tests still
        ' find HINBAN.
        Try
            RunUI(Sub()
                      Dim frm = StartForm()
                      Dim txtHINBAN = Ctl(Of TextBox)(frm, "txtHINBAN")
                      TypeKeys(txtHINBAN, "", "Return")
                      TypeKeys(txtHINBAN, "Z-999", "Return")
                      ' An unknown number stays in the field for correcting, while a failed query
                      ' clears it.
                      Assert.Equal("Z-999", txtHINBAN.Text)
                      ' Renaming HINBAN makes the next lookup's query fail, not merely find
                      ' nothing, which is how the third message is reached.
                      DbExec("ALTER TABLE HINBAN RENAME TO HINBAN_X")
                      TypeKeys(txtHINBAN, "A-100", "Return")
                      Assert.Equal("", txtHINBAN.Text)
                      ' The three messages must arrive in this order, and no case adds a row.
                      Assert.Equal({"品番を入力してください。", "品番が登録されていません。", "商品マスタの取得に失敗しました。"}, gcolMessages)
                      Assert.Equal(0, Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(frm, "MrsMEISAI").RowCount)
                  End Sub)
        Finally
            DbExec("ALTER TABLE IF EXISTS HINBAN_X RENAME TO HINBAN")
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRow_RemovesCurrentRow_NoRowGivesMessage_F3ClearsAll()
        subItems()
        RunUI(Sub()
                  Dim frm = StartForm()
                  Dim grd = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(frm, "MrsMEISAI")
                  Dim btnDeleteRow = Ctl(Of Button)(frm, "btnDeleteRow")
                  ' On an empty grid the delete button only gives a message.
                  btnDeleteRow.PerformClick()
                  Assert.Equal({"品番が入力されていません。"}, gcolMessages)
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "A-100", "Return")
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "C-300", "Return")
                  Dim rctCell = grd.GetCellDisplayRectangle(grd.Columns("HINBAN").Index, 1, False)
                  ClickAt(grd.PointToScreen(New Drawing.Point(rctCell.X + 5, rctCell.Y + 5)))
                  ClickAt(btnDeleteRow.PointToScreen(New Drawing.Point(10, 10)))
                  Assert.Equal({"1|4901234567894", "3|4909999999990"}, Enumerable.Range(0, grd.RowCount).Select(Function(i) grd(i, "NO").Value & "|" & grd(i, "SYOHN_CD").Value))
                  TypeKeys(Ctl(Of TextBox)(frm, "txtMAKER"), "5")
                  ' F3 is pressed with brand and item text still pending. It must empty the grid,
                  ' both fields and the brand name label.
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "A-1", "F3")
                  Assert.Equal(0, grd.RowCount)
                  Assert.Equal("", Ctl(Of TextBox)(frm, "txtMAKER").Text)
                  Assert.Equal("", Ctl(Of TextBox)(frm, "txtHINBAN").Text)
                  Assert.Equal("", Ctl(Of Label)(frm, "lblMAKERNM").Text)
              End Sub)
    End Sub

End Class
