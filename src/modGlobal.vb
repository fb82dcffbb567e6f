''' <summary>
''' The globals of screen H9712MK. The common object, the master objects and the shared connection
''' (closed until opened) exist before the form loads.
''' </summary>
Public Module modGlobal

    ''' <summary>
    ''' Fixed program ID of this screen; being Const, it cannot be changed at run time.
    ''' </summary>
    Public Const gstrPGMID As String = "H9712MK"
    Public gstrVER As String
    Public gstrAPL_PATH As String
    Public gHeaderTitle As String
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer

    ''' <summary>
    ''' Created without a connection string and never opened here, so code that uses it must set the
    ''' string and open it first. The test harness replaces it with a new instance on each form
    ''' start, so no state carries over between runs.
    ''' </summary>
    Public mcnnMate As New NpgsqlConnection
    ''' <summary>
    ''' These master objects and the password form are built once, when the module is first touched,
    ''' so all code in the process shares one instance of each. The harness's StartForm rebuilds all
    ''' of them except gobjPassWord.
    ''' </summary>
    Public gobjCommDB As New clsCommDB
    Public gobjTanto As New clsTanto
    Public gobjMaker As New clsMaker
    Public gobjHinban As New clsHinban
    Public gobjSname As New clsSname
    Public gobjPassWord As New frmPassWord
    ''' <summary>
    ''' Only declared, so it stays Nothing until some code assigns a form to it.
    ''' </summary>
    Public gFrmMs_Get As frmMASTER_GET.mfrmMASTER_GET

    '初期設定（xml）の写し
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintIni複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstrIniプリンター As String
    Public gintIni週開始曜日 As Integer
    Public gintIni下代表示 As Integer
    Public gintIniTotalPage As Integer

    'その他名の区分（SNAME 999）
    Public gintUKIN_Type As Integer
    Public gintCOLOR_Type As Integer
    Public gintSIZE_Type As Integer

    '帳票（1:表示 2:即印字 3:ＰＤＦ）
    Public gintPrintType As Integer
    Public gstrPrinterNm As String

    'ファンクションキー
    Public gFkey(24) As Boolean
    ''' <summary>
    ''' Background colours for each output kind (display, direct print, PDF, CSV); every foreground
    ''' colour below is black.
    ''' </summary>
    Public gcolB表示 As Color = Color.LightSkyBlue
    Public gcolB即印字 As Color = Color.LightGreen
    Public gcolBＰＤＦ As Color = Color.Plum
    Public gcolBＣＳＶ As Color = Color.Khaki
    Public gcolF表示 As Color = Color.Black
    Public gcolF即印字 As Color = Color.Black
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolFＣＳＶ As Color = Color.Black

    Public gblnChk_Cancel As Boolean
    Public gblnERR_On As Boolean
    Public gconCONTROL As Control

    '画面定義
    Public Structure 項目Data
        Public mstrName As String
        Public mintFlag As Integer
        Public mintKey As Integer
        Public mintPosX As Integer
        Public mintPosY As Integer
        Public mintIndex As Integer
        Public mintTabStop As Integer
        Public mintHome As Integer
        Public mintOrder As Integer
        Public mintNoteFlag As Integer
        Public mstrNoteContents As String
        Public mintToTxtFlag As Integer
        Public mlngInitFrom As Long
        Public mlngInitTo As Long
        Public mintNnsMaxByte As Integer
        Public mintCopyFlag As Integer
        Public mstrMemo1 As String
        Public mstrMemo2 As String
    End Structure
    ''' <summary>
    ''' The array below is sized from this value once, at module start: 4 gives five entries, 0 to
    ''' 4. Raising the value later does not grow the array without a ReDim, which the harness
    ''' performs on each start.
    ''' </summary>
    Public gintMax項目 As Integer = 4
    Public gudt項目Data(gintMax項目) As 項目Data

    Public Structure 帳票ヘッダー項目Data
        Public mstrHeaderNm0, mstrHeaderNm1, mstrHeaderNm2, mstrHeaderNm3, mstrHeaderNm4, mstrHeaderNm5 As String
        Public mstrHeaderNm6, mstrHeaderNm7, mstrHeaderNm8, mstrHeaderNm9, mstrHeaderNm10 As String
        Public mstrHeaderNm11, mstrHeaderNm12, mstrHeaderNm13, mstrHeaderNm14, mstrHeaderNm15 As String
        Public mstrHeaderNm16, mstrHeaderNm17, mstrHeaderNm18, mstrHeaderNm19, mstrHeaderNm20 As String
        Public mstrHeaderNm21, mstrHeaderNm22, mstrHeaderNm23, mstrHeaderNm24, mstrHeaderNm25 As String
        Public mstrHeaderNm26, mstrHeaderNm27, mstrHeaderNm28, mstrHeaderNm29, mstrHeaderNm30 As String
    End Structure
    ''' <summary>
    ''' Upper bound 1 gives two header sets, indexes 0 and 1.
    ''' </summary>
    Public gudt帳票ヘッダー項目Data(1) As 帳票ヘッダー項目Data

    Public Structure CommandData
        Public mstrCommand As String
    End Structure
    ''' <summary>
    ''' Six command slots, indexes 0 to 5.
    ''' </summary>
    Public gudtCommandData(5) As CommandData

    'メモリーテーブル
    Public gdtbMain As New DataTable
    Public gdtbMain_Total As DataTable
    Public gdtbMaker As DataTable

End Module
