''' <summary>The staff search with its password, the brand search and the item search.</summary>
Public Class SearchTests

    <Fact>
    Public Sub UnknownStaff_OpensStaffSearch_PickShowsInHeader()
        DbReset()
        ' With staff code 0 the start opens the staff search. The handler queued by OnDialog picks
        ' "10", which then appears in header slots 8 and 9.
        WriteSettings(0)
        RunUI(Sub()
                  ' OnDialog is queued before StartForm because the search dialog opens during the
                  ' start.
                  OnDialog(PickIn("10"))
                  Dim objHP = Ctl(Of cntHeadPanel.cntHeadPanel)(StartForm(), "CntHP")
                  Assert.Equal("10", objHP.mcntHP_NAME(8))
                  Assert.Equal("山田太郎", objHP.mcntHP_NAME(9))
                  Assert.Empty(gcolMessages)
              End Sub)
    End Sub

    <Fact>
    Public Sub StaffWithPassword_WrongGivesMessage32AndSearchAgain_RightIsAccepted()
        DbReset()
        WriteSettings(99)
        RunUI(Sub()
                  ' Dialogs are answered in the order queued: pick 20, a wrong password, a second
                  ' search, pick 20, the right password. Only the wrong password adds a message.
                  OnDialog(PickIn("20"))
                  OnDialog(EnterPassWord("9999"))
                  OnDialog(PickIn("20"))
                  OnDialog(EnterPassWord("1234"))
                  Dim objHP = Ctl(Of cntHeadPanel.cntHeadPanel)(StartForm(), "CntHP")
                  Assert.Equal({"パスワードが一致しません。"}, gcolMessages)
                  Assert.Equal("20", objHP.mcntHP_NAME(8))
                  Assert.Equal("佐藤花子", objHP.mcntHP_NAME(9))
              End Sub)
    End Sub

    <Fact>
    Public Sub HomeInBrand_FillsCodeAndNameFromPick()
        DbReset()
        WriteSettings(10)
        RunUI(Sub()
                  Dim frm = StartForm()
                  OnDialog(PickIn("7"))
                  ' Home in the brand field opens the brand search, and the picked "7" fills both
                  ' the code and the name label.
                  TypeKeys(Ctl(Of TextBox)(frm, "txtMAKER"), "", "Home")
                  Assert.Equal("7", Ctl(Of TextBox)(frm, "txtMAKER").Text)
                  Assert.Equal("ブランドB", Ctl(Of Label)(frm, "lblMAKERNM").Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub HomeInItem_ListsTheBrandsItems_AddsPickedRows_BrandWithLettersByItsNumber()
        DbReset()
        WriteSettings(10)
        DbExec("INSERT INTO HINBAN VALUES (1, 5, 'A-100', 'シャツ', '白', 1000, 1), (1, 7, 'B-200', 'パンツ', '黒', 2000, 1);" &
               "INSERT INTO SYOHN VALUES (1, 1, 4901234567894, 5, 'A-100', '白', 1, 'M', 2, 1000, 1100), (1, 1, 4901234567801, 5, 'A-100', '白', 1, 'L', 3, 1000, 1100);")
        RunUI(Sub()
                  Dim frm = StartForm()
                  Dim colListed As New List(Of String)
                  ' PickIn records every listed entry in colListed. Only A-100 is listed for brand
                  ' 5, although B-200 exists under brand 7.
                  OnDialog(PickIn("A-100", colListed))
                  TypeKeys(Ctl(Of TextBox)(frm, "txtMAKER"), "5")
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "", "Home")
                  Assert.Equal({"A-100"}, colListed)
                  Dim grd = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(frm, "MrsMEISAI")
                  Assert.Equal(2, grd.RowCount)
                  Assert.Equal("シャツ", grd(0, "SYOHN_NM").Value)
                  ' A second search with "5x" typed as the brand lists A-100 again, so the letters
                  ' do not stop the item search.
                  OnDialog(PickIn(Nothing, colListed))
                  TypeKeys(Ctl(Of TextBox)(frm, "txtMAKER"), "5x")
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "", "Home")
                  Assert.Equal({"A-100", "A-100"}, colListed)
              End Sub)
    End Sub

    <Fact>
    Public Sub HomeInItem_UnknownBrand_OpensBrandSearch_NoPickGivesMessage()
        DbReset()
        WriteSettings(10)
        RunUI(Sub()
                  Dim frm = StartForm()
                  Dim colListed As New List(Of String)
                  OnDialog(PickIn(Nothing, colListed))
                  ' Brand 99 does not exist, so Home in the item field opens the brand search
                  ' instead, listing 5 and 7. Picking nothing leaves the brand-needed message and
                  ' an empty item field.
                  TypeKeys(Ctl(Of TextBox)(frm, "txtMAKER"), "99")
                  TypeKeys(Ctl(Of TextBox)(frm, "txtHINBAN"), "", "Home")
                  Assert.Equal({"5", "7"}, colListed)
                  Assert.Equal({"品番検索を使用する場合はブランドを入力してください。"}, gcolMessages)
                  Assert.Empty(Ctl(Of TextBox)(frm, "txtHINBAN").Text)
              End Sub)
    End Sub

End Class
