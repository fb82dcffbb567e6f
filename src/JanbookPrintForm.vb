' Lets an operator build a list of product rows by product number and send it to preview, direct
' print, PDF or CSV. Load opens or reuses the database connection, reads the screen definition XML
' (writing a default one when it is absent) into the shared item tables, and lays out the brand
' and product-number inputs from it. Shown then fills the header and function-key bar and keeps
' prompting until an operator code is set. Pressing Enter, or picking from the master search, runs
' a three-way query over SYOHN and HINBAN and appends its rows to MrsMEISAI. F5–F8 first copy the
' grid into gdtbMain_Total, which the print form and the CSV writer read.
Imports GrapeCity.Win.MultiRow

Public Class JanbookPrintForm

    ''' <summary>
    ''' True only when Load opened the connection itself. FormClosed uses it to decide whether to
    ''' save settings and close the connection, so a connection handed in by a caller is left open.
    ''' </summary>
    Private mblnDBOpen As Boolean
    ''' <summary>
    ''' Raw command-line arguments, captured in Load before the definition file is read, because
    ''' subXml_to_項目Data splits this string into gudtCommandData.
    ''' </summary>
    Private mstrCommand As String

    ''' <summary>
    ''' Shape of the screen definition file. Each string field holds one comma-separated record that
    ''' is split by position, so the field order inside each string matters more than the element
    ''' names.
    ''' </summary>
    Public Structure XmlData
        Public Xml名称 As String
        Public Xmlタイトル As String                         'タイトル項目    
        Public Xmlメーカー As String
        Public Xml品番 As String                       '品番項目
        Public Xml帳票ヘッダーA As String                '帳票ヘッダー項目
        Public Xml帳票ヘッダーB As String                '帳票ヘッダー項目
        Public Xml帳票ヘッダーC As String                '帳票ヘッダー項目
        Public Xml帳票ヘッダーD As String                '帳票ヘッダー項目
        Public Xmlプリンター As String
    End Structure
    Public mXml画面定義 As New XmlData                      'XML用
    ''' <summary>
    ''' Relative path, appended to either the system directory or the startup path in
    ''' subXml_画面定義_Read; it begins with a backslash so plain concatenation gives a full path.
    ''' </summary>
    Public mstr画面定義_File As String = "\INI\H9712MK_JANBOOK印刷.xml"       'XML画面定義用ファイル
    ''' <summary>
    ''' Full path actually used for reading the definition and, when the file is missing, for
    ''' writing the defaults.
    ''' </summary>
    Public mstrXml画面定義_File As String                   'XML画面定義用ファイル
    ''' <summary>
    ''' The definition file is both read and written with this encoding, so a file saved in another
    ''' encoding would garble the Japanese labels.
    ''' </summary>
    Public Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' One serializer for XmlData, used both to read the definition file and to write the default
    ''' one.
    ''' </summary>
    Public serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))

    ''' <summary>
    ''' Runs its work only for the form that opened the connection. The operator, level and last CSV
    ''' path gathered during the session are copied into Xml初期設定 before psb共通終了 is called, so that
    ''' call sees the updated values; then the connection is closed and the shared helper objects
    ''' are released.
    ''' </summary>
    Private Sub mFrmH9712MK_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If mblnDBOpen = True Then
            gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "#0")
            gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
            gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

            gobjCommDB.psb共通終了()

            'ＤＢ切断
            gobjCommDB.mcnnMate.Close()
            gobjCommDB = Nothing
            gobjTanto = Nothing
            gobjMaker = Nothing
            gFrmMs_Get = Nothing

        End If
    End Sub

    Private Sub mFrmH9712MK_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        gstrVER = "Ver " & Me.ProductVersion
        gstrAPL_PATH = Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH

        '共通クラス初期設定
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            ' End stops the whole process at once, so FormClosed does not run and nothing is
            ' written back.
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        'ＤＢ初期処理
        If mcnnMate.State = ConnectionState.Closed Then
            ' An already-open mcnnMate belongs to a caller and is handed to gobjCommDB. Otherwise
            ' gobjCommDB opens one, it is copied back, and mblnDBOpen marks this form as its
            ' owner.
            If gobjCommDB.pfcDBOpen() = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                End
            End If
            mcnnMate = gobjCommDB.mcnnMate
            mblnDBOpen = True
        Else
            gobjCommDB.mcnnMate = mcnnMate
            mblnDBOpen = False
        End If
        ' Every master helper gets the same connection and common object, so the brand,
        ' product-number, system-name and operator lookups all share one session.
        gobjMaker.mcnnMate = gobjCommDB.mcnnMate
        gobjHinban.mcnnMate = gobjCommDB.mcnnMate
        gobjSname.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate

        gobjMaker.mobjcommDB = gobjCommDB
        gobjHinban.mobjcommDB = gobjCommDB
        gobjSname.mobjcommDB = gobjCommDB
        gobjTanto.mobjcommDB = gobjCommDB

        ' Start date and time come from pfcGetSysdate; gobjCommDB.mintSYSDATE is also embedded in
        ' the tax-date comparison of FncEditHinbanSql.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        ' iniファイル（xml）データ（ローカル）の読込
        ' gobjCommDB.Xml初期設定 に値をセット
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintIni複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日
        gintIni下代表示 = gobjCommDB.Xml初期設定.Xml下代表示
        gintIniTotalPage = gobjCommDB.Xml初期設定.XmlTotalPage

        ' Three switches are read from SNAME under main key 999: sub 398 for price, 49 for color
        ' and 50 for size. Each starts at 0 and keeps 0 if fncその他名_get fails. The same
        ' mudtSNAME(0) slot is reused, so each block sets all three keys before calling it.
        gintUKIN_Type = 0
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 398

            If .fncその他名_get() Then
                ' A nonzero VALUE1 switches the query and the CSV title to the tax-inclusive
                ' price. Convert.ToInt32 rounds a decimal value rather than truncating it.
                gintUKIN_Type = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If
        End With

        gintCOLOR_Type = 0
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 49

            If .fncその他名_get() Then
                ' With a nonzero value, FncEditHinbanSql takes color names from the product rows
                ' instead of joining SNAME main 8. The size block below does the same for SNAME
                ' main 6.
                gintCOLOR_Type = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If
        End With

        gintSIZE_Type = 0
        With gobjSname
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 50

            If .fncその他名_get() Then
                gintSIZE_Type = Convert.ToInt32(.mudtSNAME(0).mdecVALUE1)
            End If
        End With

        ' Must come before subXml_画面定義_Read, which splits this string into the command parameters.
        mstrCommand = Command()

        ' Fills gudt項目Data and the report headers and positions the inputs. If the file cannot be
        ' parsed it closes the form, which is why Shown checks IsDisposed.
        subXml_画面定義_Read()

        'メモリーテーブル
        SubMainDataTable_Set()

        ' Flag 1 on item 1 enables the brand input. Only then is the brand table loaded and bound
        ' to the combo, so gdtbMaker and fncMaker_Nm_Get can be used only in that mode.
        If gudt項目Data(1).mintFlag = 1 Then
            subGetMakerNM()
            cboMAKER.DataSource = gdtbMaker
            cboMAKER.DisplayMember = "NM"
        End If
    End Sub

    Private Sub FrmH9712MK_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Mono raises Shown even after a broken definition file closed the form in Load.
        If IsDisposed Then Exit Sub
        'ヘッダー情報の設定
        CntHP.mcntHP_Init()
        CntFP.mcntFP_Init()


        'フォーム情報設定
        Me.Text = " "

        'ヘッダー情報の表示
        CntHP.mcntHP_NAME(0) = gHeaderTitle                   'ヘッダー名称(編集必須)
        ' Header slots 0–8 hold the title, program id, version and three label/value pairs. Slot 9
        ' receives the operator name from subTANTO_OK or the unregistered label from subTANTO_Get.
        CntHP.mcntHP_NAME(1) = gstrPGMID          'ＰＧＭID
        CntHP.mcntHP_NAME(2) = gstrVER             'バージョン
        CntHP.mcntHP_NAME(3) = "店舗番号:"
        CntHP.mcntHP_NAME(4) = Format(gintIni店舗, "####0")
        CntHP.mcntHP_NAME(5) = "端末番号:"
        CntHP.mcntHP_NAME(6) = Format(gintIni端末, "####0")
        CntHP.mcntHP_NAME(7) = "担当者:"
        CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")

        'ヘッダー情報表示
        CntHP.mcntHP_Disp()

        'Ｆキーコントロールの表示
        CntFP.mcntFPintF_FUNC(0) = True
        ' Only F1, F3 and F5–F8 get an enabled flag, a key label, a caption and colors here.
        CntFP.mcntFPintF_FUNC(1) = True
        CntFP.mcntFPintF_FUNC(3) = True
        CntFP.mcntFPintF_FUNC(5) = True
        CntFP.mcntFPintF_FUNC(6) = True
        CntFP.mcntFPintF_FUNC(7) = True
        CntFP.mcntFPintF_FUNC(8) = True

        CntFP.mcntFPstrL_NAME(1) = "F1"
        CntFP.mcntFPstrL_NAME(3) = "F3"
        CntFP.mcntFPstrL_NAME(5) = "F5"
        CntFP.mcntFPstrL_NAME(6) = "F6"
        CntFP.mcntFPstrL_NAME(7) = "F7"
        CntFP.mcntFPstrL_NAME(8) = "F8"

        CntFP.mcntFPstrB_NAME(1) = "終了"
        CntFP.mcntFPstrB_NAME(3) = "中止"
        CntFP.mcntFPstrB_NAME(5) = "表示"
        CntFP.mcntFPstrB_NAME(6) = "即印字"
        CntFP.mcntFPstrB_NAME(7) = "ＰＤＦ"
        CntFP.mcntFPstrB_NAME(8) = "ＣＳＶ"

        CntFP.mcntFPcolBColor(1) = Color.LightCoral
        CntFP.mcntFPcolBColor(3) = Color.LightPink
        CntFP.mcntFPcolBColor(5) = gcolB表示
        CntFP.mcntFPcolBColor(6) = gcolB即印字
        CntFP.mcntFPcolBColor(7) = gcolBＰＤＦ
        CntFP.mcntFPcolBColor(8) = gcolBＣＳＶ

        CntFP.mcntFPcolFColor(1) = Color.Black
        CntFP.mcntFPcolFColor(3) = Color.Red
        CntFP.mcntFPcolFColor(5) = gcolF表示
        CntFP.mcntFPcolFColor(6) = gcolF即印字
        CntFP.mcntFPcolFColor(7) = gcolFＰＤＦ
        CntFP.mcntFPcolFColor(8) = gcolFＣＳＶ

        ' gFkey keeps a copy of the enabled flags so that subFkey_Function can put them back after
        ' the operator search returns.
        For intI As Integer = 1 To 24
            gFkey(intI) = CntFP.mcntFPintF_FUNC(intI)
        Next

        'ファンクションキー設定
        CntFP.cntsubFP_Disp(1)       'ＥＳＣは使用不可

        With MrsMEISAI
            ' Alternate rows get a solid light cyan, since both gradient stops are the same color.
            ' Enter is registered to move to the next cell.
            .AlternatingRowsDefaultCellStyle.GradientColors = {Color.FromArgb(192, 255, 255), Color.FromArgb(192, 255, 255)}
            .AlternatingRowsDefaultCellStyle.GradientDirection = GradientDirection.Left
            .AlternatingRowsDefaultCellStyle.GradientStyle = GradientStyle.ForwardDiagonal
            .ShortcutKeyManager.Register(SelectionActions.MoveToNextCell, Keys.Enter)

            .EditMode = EditMode.EditOnKeystrokeOrShortcutKey
            .AllowUserToAddRows = False
        End With
        txtMAKER.Text = Nothing
        lblMAKERNM.Text = Nothing
        txtHINBAN.Text = Nothing
        txtMAKER.Focus()
        ' Slot 8 is reloaded from the saved operator, and subTANTO_Get(False) checks it without a
        ' password. The loop repeats only while the code is zero or negative, so a saved 0 reopens
        ' the operator search until one is picked. A positive code that fails the check leaves the
        ' loop after one search, even if that search is cancelled.
        CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")
        Call subTANTO_Get(False)
        Do While CLng(CntHP.mcntHP_NAME(8)) <= 0
            Call subTANTO_Get(False)
        Loop

        CntHP.mcntHP_Disp()

    End Sub

    Private Sub FrmH9712MK_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '--------------------------------------------------
        'キーが押されたときの処理
        '
        '引数  sender : 発生元
        '      e      : イベント
        '
        '機能  ：内部変数の初期化
        '戻り値：なし
        '備考  ：なし
        '--------------------------------------------------

        '不要なキーを受け付けない
        With e
            If .KeyCode = Keys.ShiftKey Then
                Exit Sub
            End If
            ' F1 to F24 become 1 to 24, the index used by mcntFPintF_FUNC and gFkey.
            If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24 Then
                CntFP.Focus()
                CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)
            ElseIf e.KeyCode = Keys.Home Then
                ' Home opens the master search for the focused input. For the product number in
                ' brand mode, a brand of 0 or one with no name first opens the brand search, and
                ' product search opens only if that yields a known brand. In this path a brand
                ' code is therefore always in txtMAKER when product search runs. Comparing a
                ' String with = Nothing is also true for an empty name.
                Select Case Me.ActiveControl.Name
                    Case "txtMAKER"
                        subタグ処理(Me.ActiveControl.Tag)
                    Case "txtHINBAN"
                        If gudt項目Data(1).mintFlag = 1 Then
                            '任意入力
                            If Val(txtMAKER.Text) = 0 Or fncMaker_Nm_Get(Val(txtMAKER.Text)) = Nothing Then
                                'ブランドコード:処理
                                subタグ処理(CType(txtMAKER.Tag, Integer))
                                If fncMaker_Nm_Get(Val(txtMAKER.Text)) <> Nothing Then
                                    subタグ処理(CType(txtHINBAN.Tag, Integer))
                                Else
                                    MsgBox("品番検索を使用する場合はブランドを入力してください。", , gstrPGMID)
                                    txtMAKER.Focus()
                                    txtMAKER.SelectAll()
                                End If
                            Else
                                subタグ処理(CType(txtHINBAN.Tag, Integer))
                            End If
                        Else
                            subタグ処理(CType(txtHINBAN.Tag, Integer))
                        End If
                End Select
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles the bar's key event, which passes the 1-based key number. F5, F6 and F7 differ only
    ''' in gintPrintType (1, 2, 3), which reaches mFrmRptPrint through that global, and F7 first
    ''' needs the PDF file dialog to return status 0. With an empty grid each branch shows the
    ''' no-data message instead. Every branch ends by zeroing the progress bar and returning focus
    ''' to the product-number box.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        '--------------------------------------------------
        'ファンクションキーが押されたときの処理
        '
        '引数  e : FNo  ファンクションキー
        '
        '機能  ：F?が押されたときの処理を行う
        '戻り値：なし
        '備考  ：なし
        '--------------------------------------------------

        '押されたファンクションキーで分岐
        Select Case e
            Case 1  'F1
                Me.Close()
            Case 3  'F3
                txtMAKER.Text = Nothing
                lblMAKERNM.Text = Nothing
                txtHINBAN.Text = Nothing
                ' F3 empties the grid as well as the inputs, discarding every accumulated row.
                MrsMEISAI.RowCount = 0

                txtMAKER.Focus()
            Case 5
                If MrsMEISAI.RowCount > 0 Then
                    If Fncデータ取得実行() Then
                        gintPrintType = 1
                        mFrmRptPrint.ShowDialog()
                        ' The reference is cleared once the modal print dialog returns.
                        mFrmRptPrint = Nothing
                    End If
                Else
                    SubNo_Data()
                    CntFP.cntsubFP_Disp(5)
                End If
                CntFP.mcntFPintPbar(0) = 0
                CntFP.mcntFPintPbar(1) = 0
                CntFP.cntsubFP_Disp(6)       'プログレスバー
                txtHINBAN.Focus()
                txtHINBAN.SelectAll()

            Case 6  'F6 即印字
                If MrsMEISAI.RowCount > 0 Then
                    If Fncデータ取得実行() Then
                        gintPrintType = 2
                        mFrmRptPrint.ShowDialog()
                        mFrmRptPrint = Nothing
                    End If
                Else
                    SubNo_Data()
                    CntFP.cntsubFP_Disp(5)
                End If
                CntFP.mcntFPintPbar(0) = 0
                CntFP.mcntFPintPbar(1) = 0
                CntFP.cntsubFP_Disp(6)       'プログレスバー
                txtHINBAN.Focus()
                txtHINBAN.SelectAll()

            Case 7  'F7 ＰＤＦ
                If MrsMEISAI.RowCount > 0 Then
                    If Fncデータ取得実行() Then
                        ' Only status 0, meaning a target file was chosen, leads to PDF printing.
                        ' Cancel and path errors have already been reported in the bar by
                        ' fncPDFFile_Out.
                        If fncPDFFile_Out() = 0 Then
                            gintPrintType = 3
                            mFrmRptPrint.ShowDialog()
                            mFrmRptPrint = Nothing
                        End If
                    End If
                Else
                    SubNo_Data()
                    CntFP.cntsubFP_Disp(5)
                End If
                CntFP.mcntFPintPbar(0) = 0
                CntFP.mcntFPintPbar(1) = 0
                CntFP.cntsubFP_Disp(6)       'プログレスバー
                txtHINBAN.Focus()
                txtHINBAN.SelectAll()


            Case 8  'F8 ＣＳＶ書出し
                If MrsMEISAI.RowCount > 0 Then
                    If Fncデータ取得実行() Then
                        Call subＣＳＶ書出処理()
                    End If
                Else
                    SubNo_Data()
                    CntFP.cntsubFP_Disp(5)
                End If
                CntFP.mcntFPintPbar(0) = 0
                CntFP.mcntFPintPbar(1) = 0
                CntFP.cntsubFP_Disp(6)       'プログレスバー

                txtHINBAN.Focus()
                txtHINBAN.SelectAll()

        End Select

    End Sub

    ''' <summary>
    ''' Restores the enabled flags saved in gFkey during Shown and redraws the bar with mode 1.
    ''' </summary>
    Private Sub subFkey_Function()

        'ファンクション設定
        For intI As Integer = 1 To 24
            CntFP.mcntFPintF_FUNC(intI) = gFkey(intI)
        Next

        'ファンクションキー設定
        CntFP.cntsubFP_Disp(1)
    End Sub

    ''' <summary>
    ''' Tag holds the item index into gudt項目Data, matching the cases in subHome_Key_Down. An item
    ''' whose TabStop is 0 passes focus on and sets gblnChk_Cancel so the brand LostFocus check is
    ''' skipped. Otherwise its help text is shown in lblMemo1.
    ''' </summary>
    Private Sub subTextBox_GotFocus(sender As Object, e As EventArgs) Handles txtHINBAN.GotFocus, txtMAKER.GotFocus
        Dim intTagNO As Integer
        intTagNO = CType(CType(sender, TextBox).Tag, Integer)
        If gudt項目Data(intTagNO).mintTabStop = 0 Then
            gblnChk_Cancel = True
            Call SelectNextControl(Me.ActiveControl, True, True, True, True)
        Else
            Me.lblMemo1.Text = gudt項目Data(intTagNO).mstrMemo1
        End If

    End Sub

    ''' <summary>
    ''' While gblnERR_On is set by validation, gconCONTROL is not updated and the selection is left
    ''' as it is.
    ''' </summary>
    Private Sub subTextBox_Leave(sender As Object, e As EventArgs) Handles txtHINBAN.Leave, txtMAKER.Leave
        '入力エラーの場合は、処理を中止する。
        If gblnERR_On Then
            Exit Sub
        End If
        gconCONTROL = Me.ActiveControl
        '全選択解除
        CType(sender, TextBox).SelectionLength = 0
    End Sub
    Private Sub subTextBox_MouseClick(sender As Object, e As MouseEventArgs) Handles txtHINBAN.MouseClick, txtMAKER.MouseClick
        CType(sender, TextBox).SelectAll()
    End Sub
    ''' <summary>
    ''' Opens the master search only when the item's Home value is positive. The default definition
    ''' gives brand 9 and product number 30, so both inputs have a search.
    ''' </summary>
    Private Sub subタグ処理(intTag As Integer)
        If gudt項目Data(intTag).mintHome > 0 Then
            subHome_Key_Down(intTag)
        End If
    End Sub

    ''' <summary>
    ''' Shared empty-grid response: the no-data message, the progress count reset to 0, and focus
    ''' back on the product number.
    ''' </summary>
    Private Sub SubNo_Data()
        MsgBox("品番が入力されていません。", , gstrPGMID)
        txtHINBAN.Focus()
        CntFP.mcntFPintPbar(1) = 0
        CntFP.cntsubFP_Disp(6)
        txtHINBAN.Focus()
    End Sub

    ''' <summary>
    ''' Removes the current grid row. Without a current row, the same no-data message as SubNo_Data
    ''' is shown.
    ''' </summary>
    Private Sub btnDeleteRow_Click(sender As Object, e As EventArgs) Handles btnDeleteRow.Click

        Dim intRowNo As Integer = -1
        If MrsMEISAI.CurrentRow IsNot Nothing Then
            intRowNo = MrsMEISAI.CurrentRow.Index
        End If
        If intRowNo > -1 Then
            MrsMEISAI.Rows.RemoveAt(MrsMEISAI.CurrentRow.Index)
        Else
            MsgBox("品番が入力されていません。", , gstrPGMID)
            txtHINBAN.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter with a nonblank product number runs the lookup; a blank one only shows a prompt.
    ''' </summary>
    Private Sub txtHINBAN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHINBAN.KeyDown
        '「MrsMEISAI」にデータ追加で品番検索も行う
        Select Case e.KeyCode
            Case Keys.Enter
                If txtHINBAN.Text <> "" Then
                    SubChkHinban()
                Else
                    MsgBox("品番を入力してください。", , gstrPGMID)
                    txtHINBAN.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs the query from FncEditHinbanSql and appends every result row to the grid, so entering
    ''' the same number twice appends its rows twice. On success the inputs are cleared. A number
    ''' that is not found stays in the box, while a failed query clears it.
    ''' </summary>
    Private Sub SubChkHinban()
        Dim dtbHinban As New DataTable
        Dim drHinban As DataRow

        If gobjHinban.fncSQL_DataTable(FncEditHinbanSql(), dtbHinban) Then
            If dtbHinban.Rows.Count > 0 Then
                For Each drHinban In dtbHinban.Rows
                    MrsMEISAI.RowCount += 1
                    ' NO is the 1-based position right after the row is added. With 3 rows already
                    ' present and two results, the new rows get "4" and "5".
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "NO").Value = Format(MrsMEISAI.RowCount, "0")                        'NO
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "SYOHN_CD").Value = drHinban("SYOHN_CD")
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "SYOHN_NM").Value = drHinban("SYOHN_NM")
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "UKIN").Value = drHinban("UKIN")
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "HINBAN").Value = drHinban("HINBAN")
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "COLO_NO").Value = drHinban("COLO_NO")
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "COLOR_NM").Value = drHinban("COLOR_NM")
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "SSIZE_NM").Value = drHinban("SSIZE_NM")
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "TYPE_CD").Value = drHinban("TYPE_CD")
                    MrsMEISAI.Item(MrsMEISAI.RowCount - 1, "TYPE_NM").Value = drHinban("TYPE_NM")
                Next
                txtMAKER.Text = ""
                lblMAKERNM.Text = ""
                txtHINBAN.Text = ""
                txtHINBAN.Focus()
            Else
                MsgBox("品番が登録されていません。", , gstrPGMID)
                txtHINBAN.Focus()
            End If
        Else
            MsgBox("商品マスタの取得に失敗しました。", , gstrPGMID)
            txtHINBAN.Text = ""
            txtHINBAN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds the lookup SQL as an outer select over a three-branch UNION ALL, filtered only by
    ''' company, store and the typed product number; txtMAKER does not narrow it. TYPE_CD tells
    ''' which branch produced a row. 0 is a store product whose maker and number exist in HINBAN, 1
    ''' is a store product without a HINBAN entry, and 2 is a HINBAN entry with no product in this
    ''' store.
    ''' </summary>
    Private Function FncEditHinbanSql() As String

        '指定品番が商品マスタに存在する場合
        'ブランド：　HINBANマスタより抽出
        '品番：　　　SYOHNマスタより抽出（全品番）

        '指定品番が商品マスタに存在しない場合
        'ブランド：　HINBANマスタより抽出
        '品番：　　　HINBANマスタより抽出

        Dim strHinban As String = Replace(Me.txtHINBAN.Text, "'", "''")
        ' strHinban has each single quote doubled, so the typed number can sit inside the SQL
        ' string literals below.
        Dim strSql As String = Nothing
        ' The outer columns use the union's column names, which SQL takes from the first branch.
        ' That is why branch 2 can alias its price UKINS and still be read here as A.UKIN.
        strSql &= " SELECT  A.HINBAN" & vbCrLf                      '品番
        ' SYOHN_NM is HINBAN.NM through the outer join on maker and number, so a product without a
        ' matching HINBAN row gets a single space.
        strSql &= "        ,COALESCE(B.NM, ' ') AS SYOHN_NM" & vbCrLf       '品名
        If gintCOLOR_Type = 0 Then
            strSql &= "        ,COALESCE(C.NM, ' ') AS COLOR_NM" & vbCrLf       'カラー
        Else
            strSql &= "        ,COALESCE(A.COLOR_NM, ' ') AS COLOR_NM" & vbCrLf       'カラー
        End If
        strSql &= "        ,A.COLO_NO" & vbCrLf                                 'カラーNo.
        If gintSIZE_Type = 0 Then
            strSql &= "        ,COALESCE(D.NM, ' ') AS SSIZE_NM" & vbCrLf       'サイズ
        Else
            strSql &= "        ,COALESCE(A.SSIZE_NM, ' ') AS SSIZE_NM" & vbCrLf       'サイズ
        End If
        strSql &= "        ,A.SIZENO" & vbCrLf                                  'サイズNo.
        strSql &= "        ,A.SYOHN_CD" & vbCrLf                                'コード
        strSql &= "        ,A.UKIN" & vbCrLf                                    '売価
        strSql &= "        ,A.TYPE_CD" & vbCrLf         'タイプ（0:SYOHN CD REGISTER,1:IN HINBANM,2:IN SYOHNM)
        strSql &= "        ,A.TYPE_NM" & vbCrLf  'タイプ内容
        strSql &= " FROM" & vbCrLf
        strSql &= "(" & vbCrLf

        'SYOHN(商品マスタ)、HINBAN(品番マスタ)が登録されている場合
        strSql &= " SELECT  A.HINBAN" & vbCrLf                      '品番
        ' Branch 0 covers store products whose maker and number also appear in HINBAN. COALESCE
        ' turns missing color, size and number values into a space or 0.
        strSql &= "        ,COALESCE(A.COLOR, ' ') AS COLOR_NM" & vbCrLf       'カラー
        strSql &= "        ,COALESCE(A.COLONO, 0) AS COLO_NO" & vbCrLf         'カラーNo.
        strSql &= "        ,COALESCE(A.SSIZE, ' ') AS SSIZE_NM" & vbCrLf       'サイズ
        strSql &= "        ,COALESCE(A.SIZENO, 0) AS SIZENO" & vbCrLf          'サイズNo.
        strSql &= "        ,A.CD AS SYOHN_CD" & vbCrLf                         'コード
        ' The price column follows gintUKIN_Type: UKIN when it is 0, UKINS otherwise.
        If gintUKIN_Type = 0 Then
            strSql &= "        ,COALESCE(A.UKIN, 0) AS UKIN" & vbCrLf              '売価
        Else
            strSql &= "        ,COALESCE(A.UKINS, 0) AS UKIN" & vbCrLf              '売価
        End If
        strSql &= "        ,0 AS TYPE_CD" & vbCrLf         'タイプ（0:SYOHN CD REGISTER,1:IN HINBANM,2:IN SYOHNM)
        strSql &= "        ,' ' AS TYPE_NM" & vbCrLf  'タイプ内容
        strSql &= "        ,COALESCE(A.MAKER, 0) AS MAKER" & vbCrLf
        strSql &= " FROM    SYOHN A " & vbCrLf
        strSql &= " WHERE   A.KAISYA = " & gintIni会社 & vbCrLf
        strSql &= " AND     A.TENPO = " & gintIni店舗 & vbCrLf
        strSql &= " AND     A.HINBAN = '" & strHinban & "'" & vbCrLf
        strSql &= " AND     EXISTS " & vbCrLf
        strSql &= "( " & vbCrLf
        strSql &= " SELECT 'X' " & vbCrLf
        strSql &= " FROM HINBAN B " & vbCrLf
        strSql &= " WHERE   A.KAISYA = B.KAISYA " & vbCrLf
        strSql &= " AND     A.MAKER = B.MAKER " & vbCrLf
        strSql &= " AND     A.HINBAN = B.HINBAN " & vbCrLf
        strSql &= ") " & vbCrLf

        ' Branch 1 has the same columns for store products that have no HINBAN entry, tagged with
        ' the registration-missing label.
        strSql &= "UNION ALL " & vbCrLf
        'SYOHNに登録されておりHINBANに登録されていない場合
        strSql &= " SELECT  A.HINBAN" & vbCrLf                      '品番
        strSql &= "        ,COALESCE(A.COLOR, ' ') AS COLOR_NM" & vbCrLf       'カラー
        strSql &= "        ,COALESCE(A.COLONO, 0) AS COLO_NO" & vbCrLf         'カラーNo.
        strSql &= "        ,COALESCE(A.SSIZE, ' ') AS SSIZE_NM" & vbCrLf       'サイズ
        strSql &= "        ,COALESCE(A.SIZENO, 0) AS SIZENO" & vbCrLf         'サイズNo.
        strSql &= "        ,A.CD AS SYOHN_CD" & vbCrLf                         'コード
        If gintUKIN_Type = 0 Then
            strSql &= "        ,COALESCE(A.UKIN, 0) AS UKIN" & vbCrLf              '売価
        Else
            strSql &= "        ,COALESCE(A.UKINS, 0) AS UKIN" & vbCrLf              '売価
        End If
        strSql &= "        ,1 AS TYPE_CD" & vbCrLf         'タイプ（0:SYOHN CD REGISTER,1:IN HINBANM,2:IN SYOHNM)
        strSql &= "        ,'品番MF登録なし' AS TYPE_NM" & vbCrLf  'タイプ内容
        strSql &= "        ,COALESCE(A.MAKER, 0) AS MAKER" & vbCrLf
        strSql &= " FROM    SYOHN A " & vbCrLf
        strSql &= " WHERE   A.KAISYA = " & gintIni会社 & vbCrLf
        strSql &= " AND     A.TENPO = " & gintIni店舗 & vbCrLf
        strSql &= " AND     A.HINBAN = '" & strHinban & "'" & vbCrLf
        strSql &= " AND     NOT EXISTS " & vbCrLf
        strSql &= "( " & vbCrLf
        strSql &= " SELECT 'X' " & vbCrLf
        strSql &= " FROM HINBAN B " & vbCrLf
        strSql &= " WHERE   A.KAISYA = B.KAISYA " & vbCrLf
        strSql &= " AND     A.MAKER = B.MAKER " & vbCrLf
        strSql &= " AND     A.HINBAN = B.HINBAN " & vbCrLf
        strSql &= ") " & vbCrLf

        'HINBANに登録されておりSYOHNに登録されていない場合
        strSql &= "UNION ALL " & vbCrLf
        strSql &= " SELECT  A.HINBAN" & vbCrLf                      '品番
        strSql &= "        ,COALESCE(A.COLOR, ' ') AS COLOR_NM" & vbCrLf       'カラー
        strSql &= "        ,0 AS COLO_NO" & vbCrLf         'カラーNo.
        strSql &= "        ,' ' AS SSIZE_NM" & vbCrLf       'サイズ
        strSql &= "        ,0 AS SIZENO" & vbCrLf         'サイズNo.
        strSql &= "        ,0 AS SYOHN_CD" & vbCrLf                         'コード
        If gintUKIN_Type = 0 Then
            strSql &= "        ,COALESCE(A.UKIN, 0) AS UKIN" & vbCrLf              '売価
        Else
            ' With gintUKIN_Type nonzero, the price is computed from HINBAN.UKIN and the
            ' department's tax row. RITU1 applies when ZDATE is 0 or after the start date, else
            ' RITU2; HASU 1 rounds, 2 adds 0.9 before truncating, and any other value truncates.
            ' Example: UKIN 1005 at rate 8 gives tax 80.4, so 1085 with HASU 1 or 0 and 1086 with
            ' HASU 2. A department without a tax number keeps 1005, and UKIN 0 or below gives 0.
            strSql &= "        ,CASE WHEN COALESCE(A.UKIN,  0) > 0 THEN " & vbCrLf
            strSql &= "         CASE WHEN COALESCE(C.TAXNO, 0) > 0 THEN  " & vbCrLf
            strSql &= "         CASE WHEN COALESCE(D.ZDATE, 0) = 0 OR COALESCE(D.ZDATE, 0) > " & gobjCommDB.mintSYSDATE & " THEN COALESCE(A.UKIN,  0) +  " & vbCrLf
            strSql &= "         CASE COALESCE(D.HASU,  0)  WHEN  1 THEN   ROUND(COALESCE(A.UKIN, 0) * COALESCE(D.RITU1, 0) / 100) " & vbCrLf
            strSql &= "                                    WHEN  2 THEN   TRUNC(COALESCE(A.UKIN, 0) * COALESCE(D.RITU1, 0) / 100 + 0.9) " & vbCrLf
            strSql &= "                                            ELSE   TRUNC(COALESCE(A.UKIN, 0) * COALESCE(D.RITU1, 0) / 100) " & vbCrLf
            strSql &= "         END           " & vbCrLf
            strSql &= "                                                                               ELSE COALESCE(A.UKIN,  0) +  " & vbCrLf
            strSql &= "         CASE COALESCE(D.HASU,  0)  WHEN  1 THEN   ROUND(COALESCE(A.UKIN, 0) * COALESCE(D.RITU2, 0) / 100) " & vbCrLf
            strSql &= "                                    WHEN  2 THEN   TRUNC(COALESCE(A.UKIN, 0) * COALESCE(D.RITU2, 0) / 100 + 0.9) " & vbCrLf
            strSql &= "                                            ELSE   TRUNC(COALESCE(A.UKIN, 0) * COALESCE(D.RITU2, 0) / 100) " & vbCrLf
            strSql &= "         END " & vbCrLf
            strSql &= "         END " & vbCrLf
            strSql &= "                                            ELSE COALESCE(A.UKIN, 0) " & vbCrLf
            strSql &= "         END " & vbCrLf
            strSql &= "                                            ELSE 0  " & vbCrLf
            strSql &= "         END AS UKINS " & vbCrLf
        End If
        strSql &= "        ,2 AS TYPE_CD" & vbCrLf         'タイプ（0:SYOHN CD REGISTER,1:IN HINBAN,2:IN SYOHN)
        strSql &= "        ,'商品MF内登録なし' AS TYPE_NM" & vbCrLf  'タイプ内容
        strSql &= "        ,COALESCE(A.MAKER, 0) AS MAKER" & vbCrLf
        strSql &= " FROM    HINBAN A " & vbCrLf
        ' The department is joined by HINBAN.ITEM, and the tax row by the department's TAXNO.
        ' Missing rows leave nulls that the COALESCE calls treat as 0.
        strSql &= " LEFT OUTER JOIN BUMON C " & vbCrLf
        strSql &= "  ON     (C.KAISYA = A.KAISYA " & vbCrLf
        strSql &= "  AND     C.CD = A.ITEM) " & vbCrLf
        strSql &= " LEFT OUTER JOIN TAXMF D " & vbCrLf
        strSql &= "  ON     (D.KAISYA = A.KAISYA " & vbCrLf
        strSql &= "  AND     D.CD = C.TAXNO) " & vbCrLf
        strSql &= " WHERE   A.KAISYA = " & gintIni会社 & vbCrLf
        strSql &= " AND     A.HINBAN = '" & strHinban & "'" & vbCrLf
        strSql &= " AND     NOT EXISTS " & vbCrLf
        strSql &= "( " & vbCrLf
        strSql &= " SELECT 'X' " & vbCrLf
        strSql &= " FROM SYOHN B " & vbCrLf
        strSql &= " WHERE   A.KAISYA = B.KAISYA " & vbCrLf
        strSql &= " AND     A.MAKER = B.MAKER " & vbCrLf
        strSql &= " AND     A.HINBAN = B.HINBAN " & vbCrLf
        strSql &= " AND     B.TENPO = " & gintIni店舗 & vbCrLf
        strSql &= ") " & vbCrLf
        strSql &= ") A" & vbCrLf

        ' The outer HINBAN join matches on the row's maker and number; it supplies the product
        ' name for every branch.
        strSql &= "LEFT OUTER JOIN HINBAN B" & vbCrLf
        strSql &= " ON    (B.KAISYA = " & gintIni会社 & vbCrLf
        strSql &= " AND    A.MAKER = B.MAKER" & vbCrLf
        strSql &= " AND    A.HINBAN = B.HINBAN)" & vbCrLf
        ' When gintCOLOR_Type is 0, the color name comes from SNAME main 8 by color number; the
        ' size join below does the same with main 6 by size number. The SUB > 0 condition means
        ' number 0 never matches, so branch 2 rows show a space in that mode.
        If gintCOLOR_Type = 0 Then
            strSql &= "LEFT OUTER JOIN SNAME C" & vbCrLf
            strSql &= " ON    (C.KAISYA = " & gintIni会社 & vbCrLf
            strSql &= " AND    C.MAIN = 8" & vbCrLf
            strSql &= " AND    C.SUB > 0" & vbCrLf
            strSql &= " AND    A.COLO_NO = C.SUB)" & vbCrLf
        End If
        If gintSIZE_Type = 0 Then
            strSql &= "LEFT OUTER JOIN SNAME D" & vbCrLf
            strSql &= " ON    (D.KAISYA = " & gintIni会社 & vbCrLf
            strSql &= " AND    D.MAIN = 6" & vbCrLf
            strSql &= " AND    D.SUB > 0" & vbCrLf
            strSql &= " AND    A.SIZENO = D.SUB)" & vbCrLf
        End If

        ' Groups all variants of a number together, then orders by color number, size number and
        ' product code.
        strSql &= "ORDER BY A.HINBAN, A.COLO_NO, A.SIZENO, A.SYOHN_CD"
        Return strSql
    End Function

    ''' <summary>
    ''' Asks for a file through pfcCSV_Write_Main and acts on mintCSV_Write_Status. Status 0 writes
    ''' the condition line, the title line and one line per gdtbMain_Total row, then remembers the
    ''' chosen folder as the last CSV path. Statuses 1 (cancel), 2 (missing path) and any other
    ''' value show messages 21, 23 and 20 in the bar. Fncデータ取得実行 must fill gdtbMain_Total first.
    ''' </summary>
    Private Sub subＣＳＶ書出処理()
        '---------------------------------------------
        'データ出力（ＣＳＶ書出）
        '---------------------------------------------

        With gobjCommDB
            If .FncGET_MSG(26, 26) Then
                CntFP.mcntFPstrMsg = .mstrMsg_1
            End If
        End With
        CntFP.cntsubFP_Disp(5)

        'ファイル名と実行パスを画面で出力
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, " ", ""), "　", "") & "ＣＳＶ書出し"               'ファイル選択ダイアログタイトル名

        '最終選択パス
        If gintIniCSV_WRITE_Last = 1 Then
            ' The dialog opens in the last used folder when gintIniCSV_WRITE_Last is 1, and in the
            ' fixed CSV folder otherwise.
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast 'パス設定
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH 'パス設定
        End If
        ' The default name drops both half- and full-width spaces from the title; a title "JANBOOK
        ' 印刷" with program id PGM gives "JANBOOK印刷_PGM.csv".
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, " ", ""), "　", "") & "_" & gstrPGMID & ".csv" 'ファイル選択ダイアログファイル名
        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"   'ファイルフィルター認識（ex:EXCEL） ####
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"                                  'ファイルフィルター認識（ex:EXCEL）　####
        gobjCommDB.pfcCSV_Write_Main()

        Select Case gobjCommDB.mintCSV_Write_Status
            Case 0 '処理完了
                With gobjCommDB
                    '"             ", "(( 帳票出力中 ))", "                          "
                    If .FncGET_MSG(26, 26) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                CntFP.cntsubFP_Disp(5)

                'パス・ファイル名がある場合
                'ファイルへの書込
                If fncCSV_Write_Head() Then
                    If fncCSV_Write_Item() Then

                        With gobjCommDB
                            '(正常終了しました)
                            If .FncGET_MSG(27, 27) Then
                                CntFP.mcntFPstrMsg = .mstrMsg_1
                            End If
                        End With
                        CntFP.cntsubFP_Disp(5)

                        ' Stored only after every line has been written; FormClosed saves it to
                        ' the settings when this form owns the connection.
                        gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path 'パス設定
                    End If
                End If

            Case 1 'キャンセル
                With gobjCommDB
                    '"ファイル名を入力してください。", "                          ", "                          "
                    If .FncGET_MSG(21, 21) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    CntFP.cntsubFP_Disp(5)
                End With

            Case 2 'ファイルパスが存在しない
                With gobjCommDB
                    '"有効なパスを入力してください。", "                          "
                    If .FncGET_MSG(23, 23) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If

                    CntFP.cntsubFP_Disp(5)
                End With

            Case Else 'その他エラー
                With gobjCommDB
                    '"ファイル書込エラー", "ファイルの書込に失敗しました。", "ファイルに書込む事ができません。"
                    If .FncGET_MSG(20, 20) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    CntFP.cntsubFP_Disp(5)
                End With

        End Select


    End Sub

    ''' <summary>
    ''' Writes the first line (title and program id) with False as the second argument, unlike every
    ''' later line, then writes the column title line. A failure in either returns False, so no data
    ''' lines follow.
    ''' </summary>
    Private Function fncCSV_Write_Head() As Boolean
        'ヘッダーデータ(条件出力)
        Dim strPGM As String

        strPGM = Replace(Replace(gHeaderTitle, " ", ""), "　", "") & "(" & gstrPGMID & ")" & vbCrLf

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, strPGM) Then
            If (fncCSV_Write_Title()) Then
                Return True
            End If
            Return False
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) Then  '20 "ファイル書込エラー", "ファイルの書込に失敗しました。", "ファイルに書込む事ができません。"
                    MsgBox(.mstrMsg_1)
                End If
            End With
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds the column title line from the header record read from Xml帳票ヘッダーA. Header 3 or 4 is
    ''' picked by the same gintUKIN_Type switch that chose the price column in the query.
    ''' </summary>
    Private Function fncCSV_Write_Title() As Boolean
        'ヘッダーデータ(タイトル出力)
        Dim strBuf As String = ""                              'データ１行バッファ

        With gudt帳票ヘッダー項目Data(1)
            '帳票ヘッダー
            strBuf &= .mstrHeaderNm1 & ","        '品番
            strBuf &= .mstrHeaderNm2 & ","        '商品名
            If gintUKIN_Type = 0 Then
                strBuf &= .mstrHeaderNm3 & ","        '売価(税抜)
            Else
                strBuf &= .mstrHeaderNm4 & ","        '売価(税込)
            End If
            strBuf &= .mstrHeaderNm5 & ","        'カラー番号
            strBuf &= .mstrHeaderNm6 & ","        'カラー名
            strBuf &= .mstrHeaderNm7 & ","        'サイズ名
            strBuf &= .mstrHeaderNm8              '商品コード
        End With

        'データ書き込み
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strBuf) Then
            Return True
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) Then  '20 "ファイル書込エラー", "ファイルの書込に失敗しました。", "ファイルに書込む事ができません。"
                    MsgBox(.mstrMsg_1)
                End If
            End With
            Return False
        End If


    End Function

    ''' <summary>
    ''' Writes one line per gdtbMain_Total row in grid order, updating the progress bar (slot 0
    ''' total, slot 1 done) before each write. The first failed write shows message 20 and returns
    ''' False.
    ''' </summary>
    Private Function fncCSV_Write_Item() As Boolean
        'マスタデータ
        Dim strBuf As String
        Dim dr As DataRow
        Dim intLoopCnt As Integer = 0

        CntFP.mcntFPintPbar(0) = gdtbMain_Total.Rows.Count
        CntFP.mcntFPintPbar(1) = intLoopCnt

        ' The result starts as True, so a table with no rows returns True after only the header
        ' lines.
        fncCSV_Write_Item = True
        For Each dr In gdtbMain_Total.Rows
            strBuf = ""
            strBuf &= dr("HINBAN").ToString() & ","          '品番
            strBuf &= dr("SYOHN_NM").ToString() & ","        '商品名
            strBuf &= dr("UKIN").ToString() & ","        '売価(税込み)
            strBuf &= dr("COLO_NO").ToString() & ","
            strBuf &= dr("COLOR_NM").ToString() & ","
            strBuf &= dr("SSIZE_NM").ToString() & ","
            strBuf &= dr("SYOHN_CD").ToString() & ","
            strBuf &= dr("TYPE_NM").ToString()                  'タイプ内容

            intLoopCnt += 1
            CntFP.mcntFPintPbar(1) = intLoopCnt
            CntFP.cntsubFP_Disp(6)


            'データ書き込み
            If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strBuf) Then
            Else
                With gobjCommDB
                    If .FncGET_MSG(20, 20) Then  '20 "ファイル書込エラー", "ファイルの書込に失敗しました。", "ファイルに書込む事ができません。"
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                fncCSV_Write_Item = False
                Exit Function
            End If
        Next

    End Function

    ''' <summary>
    ''' Writes one line with the same append flag as the data lines, showing message 20 and
    ''' returning False when the write fails.
    ''' </summary>
    Private Function FncCSV_Write(ByVal strData As String) As Boolean
        'データ書込
        FncCSV_Write = True
        'データ書き込み
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strData) Then
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) Then  '20 "ファイル書込エラー", "ファイルの書込に失敗しました。", "ファイルに書込む事ができません。"
                    MsgBox(.mstrMsg_1)
                End If
            End With
            FncCSV_Write = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Resolves the definition path: when gintSYS_TYPE is 1 the system directory is tried first,
    ''' falling back to the startup folder if the file is not there. An existing file is
    ''' deserialized and parsed, and any exception while parsing or laying out shows message 90 and
    ''' closes the form. A missing file gets the defaults written to the resolved path, followed by
    ''' the same parsing.
    ''' </summary>
    Private Sub subXml_画面定義_Read()


        mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File
        If gobjCommDB.gintSYS_TYPE = 1 Then
            mstrXml画面定義_File = gobjCommDB.mstrSYSTEM_DIR & mstr画面定義_File
            If System.IO.File.Exists(mstrXml画面定義_File) = False Then
                mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File
            End If
        Else
            mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File
        End If

        If System.IO.File.Exists(mstrXml画面定義_File) Then
            Dim sr As New System.IO.StreamReader(mstrXml画面定義_File, Shift_JIS)
            Try
                Me.mXml画面定義 = CType(serializer.Deserialize(sr), XmlData)
                sr.Close()
                subXml_to_項目Data()
                '
                sub画面項目セット処理()
            Catch ex As Exception
                With gobjCommDB
                    If .FncGET_MSG(90, 90) Then     '90:"XML画面定義ファイルが異常です", _
                        '                     "ファイルの内容に誤りがあります", _
                        '                     "修復できないため処理を終了します"
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                sr.Close()
                Me.Close()
            End Try
        Else
            Call subXML_NoFile()
            '
            subXml_to_項目Data()
            '
            sub画面項目セット処理()
        End If


    End Sub
    ''' <summary>
    ''' Default records. Within each item string, field 1 is the label, 2 the enable flag, 4 and 5
    ''' the X and Y position, 6 the tab index, 7 the tab stop, 8 the master number for Home, 15 the
    ''' maximum byte length and 17 the help text. The values are then saved, so later runs read this
    ''' file instead.
    ''' </summary>
    Private Sub subXML_NoFile()
        mXml画面定義.Xml名称 = "Dummy,Name                  ,Flag,Key,PosX,PosY,Inde,Tabs,Home,Order,Note,NoteContents          ,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                      ,Meno2             ,"

        mXml画面定義.Xmlタイトル = "Dummy,                  ,0001,000,0000,0000,0000,0000,0999,00000,0000,                      ,000000000,0000000000000,0000000000000,0000000000,00000000,JANBOOK印刷                                                 ,              ,"      'タイトル項目    
        mXml画面定義.Xmlメーカー = "Dummy,ブランド *:       ,0001,003,0288,0096,0001,0001,0009,00000,0000,ブランド              ,000000000,0000000000000,0000000099999,0000000005,00000000,任意入力項目になります。品番検索を使用する場合はブランドを設定してください。,                  ,"
        mXml画面定義.Xml品番 = "Dummy,品番 *:               ,0001,003,0288,0128,0002,0001,0030,00000,0000,品番                  ,000000000,0000000000000,0000000099999,0000000015,00000000,品番を設定してください。                                   ,                  ,"       '品番項目
        ' In the header record, field 0 is a code that is trimmed on read, and fields 1–8 are the
        ' CSV column titles. The reader indexes up to field 30, so the record needs at least 31
        ' fields.
        mXml画面定義.Xml帳票ヘッダーA = "CSV      ,品番,商品名,売価(税抜),売価(税込),カラー番号,カラー名,サイズ名,商品コード,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,," 'ヘッダー
        mXml画面定義.Xml帳票ヘッダーB = "Dummy,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーC = "Dummy,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーD = "Dummy,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xmlプリンター = ""
        Dim sw As New System.IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)
        serializer.Serialize(sw, mXml画面定義)
        'ファイルを閉じる
        sw.Close()

    End Sub
    ''' <summary>
    ''' Parses the three item records into gudt項目Data slots 0–2 and the header record into
    ''' gudt帳票ヘッダー項目Data(1), takes the printer name, then splits the command line. sub画面項目セット処理 and
    ''' the Home and brand handling read these slots afterwards, so this must run first.
    ''' </summary>
    Private Sub subXml_to_項目Data()

        gudt項目Data(0).mintHome = 14         'ホームポジション

        'Xmlデータ変換
        Dim strXmlData As String()
        strXmlData = Split(mXml画面定義.Xmlタイトル, ",")    'タイトル項目
        sub各項目定義変換処理(strXmlData, 0)    '各項目毎Data設定処理

        strXmlData = Split(mXml画面定義.Xmlメーカー, ",")    'メーカー項目
        sub各項目定義変換処理(strXmlData, 1)    '各項目毎Data設定処理

        strXmlData = Split(mXml画面定義.Xml品番, ",")    '品番項目
        sub各項目定義変換処理(strXmlData, 2)    '各項目毎Data設定処理

        strXmlData = Split(mXml画面定義.Xml帳票ヘッダーA, ",")  '帳票ヘッダー項目
        sub帳票ヘッダー項目定義変換処理(strXmlData, 1)

        gstrPrinterNm = mXml画面定義.Xmlプリンター

        'コマンドパラメータの設定
        strXmlData = Split(mstrCommand, ",")    'コマンドパラメータ項目
        subＣｏｍｍａｎｄ項目定義変換処理(strXmlData)

    End Sub
    ''' <summary>
    ''' Converts one record by fixed position, so the record needs at least 19 fields. Every numeric
    ''' field goes through CType: zero-padded text such as "0288" becomes 288, and non-numeric text
    ''' throws, which the caller's Try reports as a broken file. ToTxtFlag is kept only for enabled
    ''' items (flag 1) and forced to 0 otherwise.
    ''' </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String,
                                          ByVal intI As Integer)
        '項目タイトル
        gudt項目Data(intI).mstrName = strData(1)
        '項目フラグ
        gudt項目Data(intI).mintFlag = CType(strData(2), Integer)
        '後処理キーコード値
        gudt項目Data(intI).mintKey = CType(strData(3), Integer)
        'Ｘ軸開始位置
        gudt項目Data(intI).mintPosX = CType(strData(4), Integer)
        'Ｙ軸開始位置
        gudt項目Data(intI).mintPosY = CType(strData(5), Integer)
        'TabIndex
        gudt項目Data(intI).mintIndex = CType(strData(6), Integer)
        'TabStop
        gudt項目Data(intI).mintTabStop = CType(strData(7), Integer)
        'ホームボタン
        gudt項目Data(intI).mintHome = CType(strData(8), Integer)
        '表示順序
        gudt項目Data(intI).mintOrder = CType(strData(9), Integer)
        'メモ帳タイトル
        gudt項目Data(intI).mintNoteFlag = CType(strData(10), Integer)
        'メモ帳内容
        gudt項目Data(intI).mstrNoteContents = strData(11)
        'テキスト相互
        If gudt項目Data(intI).mintFlag = 1 Then
            gudt項目Data(intI).mintToTxtFlag = CType(strData(12), Integer)
        Else
            gudt項目Data(intI).mintToTxtFlag = 0
        End If
        '初期値FROM
        gudt項目Data(intI).mlngInitFrom = CType(strData(13), Long)
        '初期値TO
        gudt項目Data(intI).mlngInitTo = CType(strData(14), Long)
        '項目最大バイト数
        gudt項目Data(intI).mintNnsMaxByte = CType(strData(15), Integer)
        'コピーフラグ
        gudt項目Data(intI).mintCopyFlag = CType(strData(16), Integer)
        'サポートメモ１
        gudt項目Data(intI).mstrMemo1 = strData(17)
        'サポートメモ２
        gudt項目Data(intI).mstrMemo2 = strData(18)

    End Sub

    ''' <summary>
    ''' Copies up to the first five comma-separated arguments into gudtCommandData slots 1–5 by
    ''' position. Extra arguments are ignored, and absent ones leave their slots untouched.
    ''' </summary>
    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(ByVal strData() As String)

        'コマンドパラメータの設定
        Dim intI As Integer

        For intI = 0 To strData.GetUpperBound(0)
            Select Case intI
                Case 0  '会社コード
                    gudtCommandData(1).mstrCommand = strData(0)
                Case 1  '科目
                    gudtCommandData(2).mstrCommand = strData(1)
                Case 2  '補助科目
                    gudtCommandData(3).mstrCommand = strData(2)
                Case 3  '枝番
                    gudtCommandData(4).mstrCommand = strData(3)
                Case 4  '伝票入力方法　0:仕訳　1:個数・単価　2:数量・単価
                    gudtCommandData(5).mstrCommand = strData(4)
            End Select
        Next

    End Sub
    ''' <summary>
    ''' Copies fields 0–30 of one header record into slot intI. Field 0 is trimmed and the rest are
    ''' kept as written; a record shorter than 31 fields throws.
    ''' </summary>
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        'コード
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm0 = strData(0).Trim
        '帳票ヘッダー
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm1 = strData(1)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm2 = strData(2)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm3 = strData(3)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm4 = strData(4)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm5 = strData(5)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm6 = strData(6)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm7 = strData(7)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm8 = strData(8)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm9 = strData(9)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm10 = strData(10)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm11 = strData(11)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm12 = strData(12)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm13 = strData(13)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm14 = strData(14)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm15 = strData(15)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm16 = strData(16)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm17 = strData(17)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm18 = strData(18)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm19 = strData(19)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm20 = strData(20)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm21 = strData(21)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm22 = strData(22)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm23 = strData(23)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm24 = strData(24)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm25 = strData(25)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm26 = strData(26)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm27 = strData(27)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm28 = strData(28)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm29 = strData(29)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm30 = strData(30)

    End Sub
    ''' <summary>
    ''' Opens the master search form modally for item intTag, using the item's Home value as the
    ''' master number unless a case overrides it. A choice is then applied: tag 0 sets and rechecks
    ''' the operator with the password check, tag 1 fills the brand code and name, and tag 2 fills
    ''' the product number and immediately runs the lookup that appends grid rows. The form is
    ''' disposed at the end.
    ''' </summary>
    Private Sub subHome_Key_Down(ByVal intTag As Integer)
        Dim intMasterNo As Integer

        intMasterNo = gudt項目Data(intTag).mintHome
        Dim sub_form = New frmMASTER_GET.mfrmMASTER_GET
        With sub_form
            .mobjCmn = gobjCommDB
            .mcnnMate = gobjCommDB.mcnnMate
            .mblnInCond1_Flag = False
            .mstrInCond1_Name = Nothing
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0
            .mblnInCond2_Flag = False
            .mstrInCond2_Name = Nothing
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0
            'マスター検索フォームへの引数セット
            .mintInMaster = intMasterNo
            .mintInKaisya = gintIni会社

            ' gblnChk_Cancel is raised so that a brand LostFocus fired while the dialog opens
            ' skips its check; only a chosen operator clears it here.
            gblnChk_Cancel = True
            Select Case intTag
                Case 0  '担当者コード
                    ' The operator search always uses master 14, whatever the definition says.
                    .mintInMaster = 14
                    .mstrInCond1_Name = "担当者コード:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 99999

                Case 1  'ブランド:
                    .mstrInCond1_Name = "ブランド:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 99999
                    .intDispSort_09 = 1

                Case 2  '品番
                    ' When the brand item is disabled, the search covers a wide range. In brand
                    ' mode both ends are the typed brand code, so brand 120 limits the search to
                    ' 120–120.
                    If gudt項目Data(1).mintFlag = 0 Then
                        .mblnInCond1_Flag = True
                        .mstrInCond1_Name = Replace(gudt項目Data(1).mstrName, "*", "")
                        .mlngInCond1_From = 0
                        .mlngInCond1_To = 999999999
                    Else
                        .mblnInCond1_Flag = False
                        .mstrInCond1_Name = Replace(gudt項目Data(1).mstrName, "*", "")
                        .mlngInCond1_From = Val(txtMAKER.Text)
                        .mlngInCond1_To = Val(txtMAKER.Text)

                    End If
            End Select

            'サブフォーム表示
            gblnChk_Cancel = True

            .ShowDialog()

            ' mblnOutFlag marks a selection; cancelling the operator search only restores the
            ' function keys.
            If .mblnOutFlag = True Then
                Select Case intTag
                    Case 0  '担当者コード
                        CntHP.mcntHP_NAME(8) = Format(.mlngOutCD, "####0")
                        gblnChk_Cancel = False
                        subTANTO_Get(True)
                        SelectNextControl(Me.ActiveControl, True, True, True, True)
                        subFkey_Function()
                    Case 1  'ブランドコード:
                        txtMAKER.Text = Format(.mlngOutCD, "#0")
                        lblMAKERNM.Text = .mstrOutNM.Trim
                        SelectNextControl(Me.ActiveControl, True, True, True, True)
                    Case 2  '品番
                        txtHINBAN.Text = .mstrOutCD
                        SubChkHinban()
                End Select

            Else
                If intTag = 0 Then
                    subFkey_Function()
                End If
            End If

        End With
        sub_form.Dispose()

    End Sub

    ''' <summary>
    ''' Takes the header title from item 0's help text, then places and shows each enabled input
    ''' from its record; disabled items keep their designer state. Only indexes 1 and 2 have cases,
    ''' whatever bound gintMax項目 gives. The text box sits 144 pixels right of the label, the combo
    ''' 246 and the name label 266, so the default brand position 288,96 puts them at 432, 534 and
    ''' 554.
    ''' </summary>
    Private Sub sub画面項目セット処理()

        gHeaderTitle = RTrim(gudt項目Data(0).mstrMemo1)

        'タイトル現在処理しない
        For intI As Integer = 1 To CInt(gintMax項目 / 2)

            With gudt項目Data(intI)
                Select Case intI
                    Case 1  'メーカー
                        If .mintFlag = 1 Then
                            lblMAKER.Text = .mstrName.TrimEnd
                            txtMAKER.TabIndex = .mintIndex
                            ' TabStop is taken from the integer field, so any nonzero value counts
                            ' as True.
                            txtMAKER.TabStop = .mintTabStop
                            txtMAKER.NnsMaxByte = .mintNnsMaxByte
                            txtMAKER.MaxLength = .mintNnsMaxByte
                            lblMAKER.Top = .mintPosY
                            txtMAKER.Top = .mintPosY
                            cboMAKER.Top = .mintPosY
                            lblMAKERNM.Top = .mintPosY
                            lblMAKER.Left = .mintPosX
                            txtMAKER.Left = .mintPosX + 144
                            cboMAKER.Left = .mintPosX + 246
                            lblMAKERNM.Left = .mintPosX + 266
                            lblMAKER.Visible = True
                            txtMAKER.Visible = True
                            cboMAKER.Visible = True
                            lblMAKERNM.Visible = True
                        End If
                    Case 2  '品番
                        If .mintFlag = 1 Then
                            lblHINBAN.Text = .mstrName.TrimEnd
                            txtHINBAN.TabIndex = .mintIndex
                            txtHINBAN.TabStop = .mintTabStop
                            txtHINBAN.NnsMaxByte = .mintNnsMaxByte
                            txtHINBAN.MaxLength = .mintNnsMaxByte
                            lblHINBAN.Top = .mintPosY
                            txtHINBAN.Top = .mintPosY
                            lblHINBAN.Left = .mintPosX
                            txtHINBAN.Left = .mintPosX + 144
                            lblHINBAN.Visible = True
                            txtHINBAN.Visible = True
                        End If
                End Select
            End With
        Next

    End Sub

    ''' <summary>
    ''' Defines the nine columns shared by the grid copy and the CSV writer, each defaulting to 0 or
    ''' an empty string. Clone gives gdtbMain_Total the same schema without copying rows.
    ''' </summary>
    Private Sub SubMainDataTable_Set()

        'メモリーテーブルの設定
        gdtbMain.Clear()
        'SelectDataから商品名を取得してメモリーテーブルを設定する。
        '非連結データでのデータテーブル作成
        gdtbMain.Columns.Add("SYOHN_CD", System.Type.GetType("System.Decimal"))
        gdtbMain.Columns("SYOHN_CD").DefaultValue = 0
        gdtbMain.Columns.Add("SYOHN_NM", System.Type.GetType("System.String"))
        gdtbMain.Columns("SYOHN_NM").DefaultValue = ""
        gdtbMain.Columns.Add("UKIN", System.Type.GetType("System.Decimal"))
        gdtbMain.Columns("UKIN").DefaultValue = 0
        gdtbMain.Columns.Add("HINBAN", System.Type.GetType("System.String"))
        gdtbMain.Columns("HINBAN").DefaultValue = ""
        gdtbMain.Columns.Add("COLO_NO", System.Type.GetType("System.Decimal"))
        gdtbMain.Columns("COLO_NO").DefaultValue = 0
        gdtbMain.Columns.Add("COLOR_NM", System.Type.GetType("System.String"))
        gdtbMain.Columns("COLOR_NM").DefaultValue = ""
        gdtbMain.Columns.Add("SSIZE_NM", System.Type.GetType("System.String"))
        gdtbMain.Columns("SSIZE_NM").DefaultValue = ""
        gdtbMain.Columns.Add("TYPE_CD", System.Type.GetType("System.Int32"))
        gdtbMain.Columns("TYPE_CD").DefaultValue = 0
        gdtbMain.Columns.Add("TYPE_NM", System.Type.GetType("System.String"))
        gdtbMain.Columns("TYPE_NM").DefaultValue = ""

        gdtbMain_Total = gdtbMain.Clone
        gdtbMain_Total.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds gdtbMain_Total from the grid in row order, filling table row ii from grid row ii.
    ''' It returns True in every path, so the callers' checks always pass once it finishes.
    ''' </summary>
    Private Function Fncデータ取得実行() As Boolean

        gdtbMain_Total.Clear()

        For ii = 0 To MrsMEISAI.RowCount - 1

            gdtbMain_Total.Rows.Add()
            gdtbMain_Total.Rows(ii)("SYOHN_CD") = MrsMEISAI(ii, "SYOHN_CD").Value
            gdtbMain_Total.Rows(ii)("SYOHN_NM") = MrsMEISAI(ii, "SYOHN_NM").Value
            gdtbMain_Total.Rows(ii)("UKIN") = MrsMEISAI(ii, "UKIN").Value
            gdtbMain_Total.Rows(ii)("HINBAN") = MrsMEISAI(ii, "HINBAN").Value
            gdtbMain_Total.Rows(ii)("COLO_NO") = MrsMEISAI(ii, "COLO_NO").Value
            gdtbMain_Total.Rows(ii)("COLOR_NM") = MrsMEISAI(ii, "COLOR_NM").Value
            gdtbMain_Total.Rows(ii)("SSIZE_NM") = MrsMEISAI(ii, "SSIZE_NM").Value
            gdtbMain_Total.Rows(ii)("TYPE_CD") = MrsMEISAI(ii, "TYPE_CD").Value
            gdtbMain_Total.Rows(ii)("TYPE_NM") = MrsMEISAI(ii, "TYPE_NM").Value

        Next

        Return True

    End Function

    ''' <summary>
    ''' Builds the brand table only while gdtbMaker is still Nothing, and later calls reuse it. CD
    ''' is the primary key so that fncMaker_Nm_Get can use Rows.Find.
    ''' </summary>
    Public Sub subGetMakerNM()
        Dim primaryKey(0) As DataColumn

        If gdtbMaker Is Nothing Then
            gdtbMaker = New DataTable
            primaryKey(0) = gdtbMaker.Columns.Add("CD", GetType(Integer))
            gdtbMaker.PrimaryKey = primaryKey
            gdtbMaker.Columns.Add("NM", GetType(String))

            With gobjMaker
                .mintKaisya = gintIni会社
                .fncSQL_DataTable_Index_Get(gdtbMaker)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns the brand name for a code, or Nothing when no row has that key. Callers compare the
    ''' result with = Nothing, which in VB also matches an empty name.
    ''' </summary>
    Public Function fncMaker_Nm_Get(intCd As Integer) As String
        Dim objRow As DataRow
        Dim objKey(0) As Object
        Dim strBuf As String = Nothing

        objKey(0) = intCd
        objRow = gdtbMaker.Rows.Find(objKey)
        If objRow Is Nothing Then
            Return strBuf
        Else
            strBuf = objRow("NM").ToString
        End If

        Return strBuf
    End Function

    ''' <summary>
    ''' Double-clicking the brand box opens the brand search, the same as Home.
    ''' </summary>
    Private Sub txtMAKER_DoubleClick(sender As Object, e As EventArgs) Handles txtMAKER.DoubleClick
        subタグ処理(CType(txtMAKER.Tag, Integer))
    End Sub

    ''' <summary>
    ''' Unless the check is suppressed by gblnChk_Cancel or the box flags its own input error, a
    ''' blank brand is replaced by the item's InitFrom value (0 in the default file) and gblnERR_On
    ''' is raised. The name label is then refreshed by lookup and goes blank for an unknown code.
    ''' Afterwards the suppression flag is reset to the box's error state, so it covers one focus
    ''' loss only.
    ''' </summary>
    Private Sub txtMAKER_LostFocus(sender As Object, e As EventArgs) Handles txtMAKER.LostFocus
        Dim intCd As Integer
        gblnERR_On = False
        gconCONTROL = Me.ActiveControl

        If Not ((gblnChk_Cancel = True) Or
           (txtMAKER.NnsErrValue = True)) Then

            If txtMAKER.Text = Nothing Then
                txtMAKER.Text = gudt項目Data(1).mlngInitFrom
                gblnERR_On = True
            End If

            intCd = Val(txtMAKER.Text)

            lblMAKERNM.Text = fncMaker_Nm_Get(intCd)
        End If
        gblnChk_Cancel = txtMAKER.NnsErrValue

    End Sub
    Private Sub txtMAKER_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMAKER.KeyDown


    End Sub
    Private Sub lblMAKER_MouseClick(sender As Object, e As MouseEventArgs) Handles lblMAKER.MouseClick
        ' Clicking the label opens the brand search unless ToTxtFlag is 1.
        If gudt項目Data(1).mintToTxtFlag <> 1 Then 'コードへ単独の場合
            subタグ処理(CType(txtMAKER.Tag, Integer))
        End If

    End Sub

    'メーカーコンボボックス処理
    Private Sub cboMAKER_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboMAKER.DropDown
        ' While open, the combo widens to 146 pixels and moves over the text box at X+144. On
        ' close it shrinks back to a 20-pixel button at X+246 and focus moves on to the product
        ' number.
        cboMAKER.SetBounds(gudt項目Data(1).mintPosX + 144, gudt項目Data(1).mintPosY, 146, 20)
        cboMAKER.MaxDropDownItems = 10
    End Sub

    Private Sub cboMAKER_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMAKER.DropDownClosed
        cboMAKER.SetBounds(gudt項目Data(1).mintPosX + 246, gudt項目Data(1).mintPosY, 20, 20)
        cboMAKER.Refresh()

        txtHINBAN.Focus()
    End Sub

    Private Sub cboMAKER_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMAKER.SelectionChangeCommitted
        Dim myRow As DataRow
        ' SelectedIndex indexes gdtbMaker.Rows directly, which relies on the combo listing the
        ' table rows in their stored order.
        myRow = gdtbMaker.Rows(cboMAKER.SelectedIndex)
        txtMAKER.Text = Format(CType(myRow("CD"), Integer), "####0")
        lblMAKERNM.Text = fncMaker_Nm_Get(CType(myRow("CD"), Integer))
    End Sub

    ''' <summary>
    ''' Checks the operator code in header slot 8 against the operator master, and gblnERR_On stays
    ''' set unless subTANTO_OK accepts the code. With blnCheck False any registered code is
    ''' accepted. With True, an operator who has a password is asked for it, and a mismatch shows
    ''' message 32 and reopens the operator search. An unknown code also opens the search, which on
    ''' a choice calls back here with True. When gblnChk_Cancel is set the check is skipped, and the
    ''' flag is cleared at the end in every case.
    ''' </summary>
    Private Sub subTANTO_Get(blnCheck As Boolean)

        gblnERR_On = True

        If gblnChk_Cancel = False Then

            Dim lngTANTO_Cd As Long
            Dim blnCheck_OK As Boolean

            '担当者の入力がある場合
            lngTANTO_Cd = CntHP.mcntHP_NAME(8)               '担当者コード取得
            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lngTANTO_Cd
            blnCheck_OK = gobjTanto.fncTANTO_Check()
            If blnCheck_OK Then
                If blnCheck = False Then
                    Call subTANTO_OK(lngTANTO_Cd)
                Else
                    If gobjTanto.mintPassWord = 0 Then
                        Call subTANTO_OK(lngTANTO_Cd)
                    Else
                        gobjPassWord.ShowDialog()
                        If Not (gobjTanto.mintPassWord = gobjPassWord.mintPassWord) Then
                            '"パスワードが一致しません。", _
                            '"品目分類区分が一致しません。", _
                            '"店舗コードが一致しません。", _
                            gobjCommDB.FncGET_MSG(32, 0)
                            MsgBox(gobjCommDB.mstrMsg_1)
                            gblnERR_On = True
                            Call subHome_Key_Down(0)
                        Else
                            Call subTANTO_OK(lngTANTO_Cd)
                        End If
                    End If
                End If
            Else
                CntHP.mcntHP_NAME(9) = "担当者未登録"        'タイトル名称を設定
                gblnERR_On = True
                Call subHome_Key_Down(0)
            End If
        End If
        CntHP.mcntHP_Disp()
        gblnChk_Cancel = False

    End Sub

    ''' <summary>
    ''' Accepts an operator: the header shows the code and name, and glngIni担当者 and gintIni担当Level
    ''' are updated so that FormClosed can save them.
    ''' </summary>
    Private Sub subTANTO_OK(lngTANTO As Long)

        CntHP.mcntHP_NAME(8) = Format(lngTANTO, "#0")
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name             'タイトル名称を設定
        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTanto.mintLevel
        gblnERR_On = False

    End Sub

    ''' <summary>
    ''' Reuses the CSV file-dialog fields of gobjCommDB for a PDF target, always starting in the PDF
    ''' folder from the settings. It reports the outcome in the bar (message 29 on success) and
    ''' returns the status, so F7 prints only when it is 0.
    ''' </summary>
    Private Function fncPDFFile_Out() As Integer

        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, " ", ""), "　", "") & "ＰＤＦ書出し"               'ファイル選択ダイアログタイトル名
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH
        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, " ", ""), "　", "") & "_" & gstrPGMID & ".PDF" 'ファイル選択ダイアログファイル名
        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"                                  'ファイルフィルター認識（ex:EXCEL）　####

        gobjCommDB.pfcCSV_Write_Main()

        Select Case gobjCommDB.mintCSV_Write_Status
            Case 0 '処理完了
                'PDF出力に成功しました。
                With gobjCommDB
                    If .FncGET_MSG(29, 29) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                CntFP.cntsubFP_Disp(5)

            Case 1 'キャンセル
                With gobjCommDB
                    '"ファイル名を入力してください。", "                          ", "                          "
                    If .FncGET_MSG(21, 21) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    CntFP.cntsubFP_Disp(5)
                End With

            Case 2 'ファイルパスが存在しない
                With gobjCommDB
                    '"有効なパスを入力してください。", "                          "
                    If .FncGET_MSG(23, 23) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If

                    CntFP.cntsubFP_Disp(5)
                End With

            Case Else 'その他エラー
                With gobjCommDB
                    'ファイルの書込みに失敗しました。
                    If .FncGET_MSG(20, 20) Then
                        CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                    CntFP.cntsubFP_Disp(5)
                End With

        End Select

        Return gobjCommDB.mintCSV_Write_Status

    End Function
End Class
