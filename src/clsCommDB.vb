''' <summary>
''' The common class: settings (INI\初期設定.xml), the database connection, the system date, the
''' message texts and the file dialog and writer for CSV and PDF output.
''' </summary>
Public Class clsCommDB

    ''' <summary>
    ''' Each field is serialized by mobjSerializer as an element of the same name, and every value,
    ''' including numbers and flags, is kept as text such as "0" or "1".
    ''' </summary>
    Public Structure XmlData初期設定
        Public Xml会社 As String
        Public Xml店舗 As String
        Public Xml名称 As String
        Public Xml端末 As String
        Public Xml端末名称 As String
        Public Xml担当者 As String
        Public Xml複数起動 As String
        Public Xmlオラクル As String                      'データベース接続文字列
        Public XmlCSV_READ_PATH As String
        Public XmlCSV_READ_PATHLast As String
        Public XmlCSV_READ_Last As String
        Public XmlCSV_WRITE_PATH As String
        Public XmlCSV_WRITE_PATHLast As String
        Public XmlCSV_WRITE_Last As String                 '1:最終選択パスを使用
        Public XmlEXCEL_PATH As String
        Public XmlPDF_PATH As String
        Public XmlLOG_PATH As String
        Public XmlLOG As String
        Public Xml端末Level As String
        Public Xml担当Level As String
        Public XmlメンテMode As String
        Public Xml実行チェック As String
        Public XmlSuperPassWord As String
        Public XmlPrintNo As String
        Public Xml検索 As String
        Public Xml処理店舗 As String
        Public Xmlプリンター As String
        Public Xml週開始曜日 As String
        Public Xml下代表示 As String
        Public XmlTotalPage As String
    End Structure

    ''' <summary>
    ''' The structure is replaced as a whole when pfc共通開始 reads the file, so the values set before
    ''' that call do not survive a successful read.
    ''' </summary>
    Public Xml初期設定 As New XmlData初期設定
    Public mstrPATH As String
    ''' <summary>
    ''' This is always appended to mstrPATH, so mstrPATH must be set before pfc共通開始 or psb共通終了, and
    ''' a file passed in must start with a backslash, as the default does.
    ''' </summary>
    Public mstr初期設定_File As String = "\INI\初期設定.xml"
    Public gintSYS_TYPE As Integer
    Public mstrSYSTEM_DIR As String
    Public mcnnMate As NpgsqlConnection
    ''' <summary>
    ''' Filled only by pfcGetSysdate from the database clock, not from the local clock.
    ''' </summary>
    Public mintSYSDATE As Integer                             'yyyymmdd
    ''' <summary>
    ''' The time text becomes an Integer, so a leading zero drops: "093005" becomes 93005.
    ''' </summary>
    Public mintSYSDATE_Time As Integer                        'hhmmss
    Public mstrMsg_1 As String
    Public mstrMsg_2 As String
    Public mstrMsg_3 As String

    'ファイル選択ダイアログ（ＣＳＶ・ＰＤＦ書出し）
    Public mstrCSV_Write_Title As String
    Public mstrCSV_Write_Path As String
    Public mstrCSV_Write_Name As String
    Public mstrCSV_Write_Filter As String
    Public mstrCSV_Write_Filter_Chk As String
    Public mstrCSV_Write_File_Name As String
    Public mintCSV_Write_Status As Integer                    '0:選択 1:キャンセル 2:パスなし 9:エラー

    ''' <summary>
    ''' Used both for the settings file and for the CSV lines, so both are read and written as
    ''' Shift_JIS.
    ''' </summary>
    Private ReadOnly mencShift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' One serializer serves both the read and the write, so the file always has the element layout
    ''' of XmlData初期設定.
    ''' </summary>
    Private ReadOnly mobjSerializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData初期設定))

    ''' <summary>
    ''' Reads the settings from strFile, by default the program's INI\初期設定.xml. An absent file is
    ''' written with the defaults first.
    ''' </summary>
    Public Function pfc共通開始(ByVal strFile As String) As Boolean
        ' Nothing keeps whatever file name the field already holds, at first the default.
        If strFile IsNot Nothing Then
            mstr初期設定_File = strFile
        End If
        Try
            If System.IO.File.Exists(mstrPATH & mstr初期設定_File) Then
                Using sr As New System.IO.StreamReader(mstrPATH & mstr初期設定_File, mencShift_JIS)
                    ' Deserialize returns Object and is cast to the structure; a file that does
                    ' not match throws, which returns False and leaves Xml初期設定 unchanged.
                    Xml初期設定 = CType(mobjSerializer.Deserialize(sr), XmlData初期設定)
                End Using
            Else
                ' An absent file gets these defaults, all as strings, including a local connection
                ' string for Xmlオラクル.
                With Xml初期設定
                    .Xml会社 = "1" : .Xml店舗 = "1" : .Xml名称 = "" : .Xml端末 = "1" : .Xml端末名称 = ""
                    .Xml担当者 = "0" : .Xml複数起動 = "0"
                    .Xmlオラクル = "Host=localhost;Database=janbook;Username=janbook;Password=janbook"
                    .XmlCSV_READ_PATH = "" : .XmlCSV_READ_PATHLast = "" : .XmlCSV_READ_Last = "0"
                    .XmlCSV_WRITE_PATH = "" : .XmlCSV_WRITE_PATHLast = "" : .XmlCSV_WRITE_Last = "1"
                    .XmlEXCEL_PATH = "" : .XmlPDF_PATH = "" : .XmlLOG_PATH = "" : .XmlLOG = "0"
                    .Xml端末Level = "0" : .Xml担当Level = "0" : .XmlメンテMode = "0" : .Xml実行チェック = "0"
                    .XmlSuperPassWord = "0" : .XmlPrintNo = "0" : .Xml検索 = "0" : .Xml処理店舗 = "0"
                    .Xmlプリンター = "" : .Xml週開始曜日 = "0" : .Xml下代表示 = "0" : .XmlTotalPage = "0"
                End With
                ' StreamWriter does not create folders, so the INI folder is made first; this does
                ' nothing when it already exists.
                System.IO.Directory.CreateDirectory(mstrPATH & "\INI")
                ' The defaults are written at once, so the next start reads this file; an error
                ' while writing is caught below and returns False.
                psb共通終了()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Writes the settings back.</summary>
    Public Sub psb共通終了()
        ' False for append replaces the whole file. There is no Try here, so a write error reaches
        ' the caller.
        Using sw As New System.IO.StreamWriter(mstrPATH & mstr初期設定_File, False, mencShift_JIS)
            mobjSerializer.Serialize(sw, Xml初期設定)
        End Using
    End Sub

    ''' <summary>Opens mcnnMate on the connection string of the setting Xmlオラクル.</summary>
    Public Function pfcDBOpen() As Boolean
        Try
            ' A bad connection string or a server that cannot be reached throws and returns False,
            ' so callers must test the result before using mcnnMate.
            mcnnMate = New NpgsqlConnection(Xml初期設定.Xmlオラクル)
            mcnnMate.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Takes the date and the time from the database.</summary>
    Public Function pfcGetSysdate() As Boolean
        ' mcnnMate must already be open through pfcDBOpen. Both texts come from one NOW() in one
        ' statement, so the date and the time belong to the same instant.
        Using cmd As New NpgsqlCommand("SELECT TO_CHAR(NOW(), 'YYYYMMDD'), TO_CHAR(NOW(), 'HH24MISS')", mcnnMate)
            Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                rdr.Read()
                ' The eight-digit text becomes an Integer, so dates can be compared as plain
                ' numbers.
                mintSYSDATE = CInt(rdr.GetString(0))
                mintSYSDATE_Time = CInt(rdr.GetString(1))
            End Using
        End Using
        Return True
    End Function

    ''' <summary>Fills mstrMsg_1 to _3 with message intNo; False for an unknown number.</summary>
    Public Function FncGET_MSG(ByVal intNo As Integer, ByVal intSubNo As Integer) As Boolean
        Dim strMsg() As String
        ' Each message is three lines, one for each of mstrMsg_1 to _3, and unused lines are
        ' blank.
        Select Case intNo
            Case 20 : strMsg = {"ファイル書込エラー", "ファイルの書込に失敗しました。", "ファイルに書込む事ができません。"}
            Case 21 : strMsg = {"ファイル名を入力してください。", "", ""}
            Case 23 : strMsg = {"有効なパスを入力してください。", "", ""}
            Case 26 : strMsg = {"             ", "(( 帳票出力中 ))", "                          "}
            Case 27 : strMsg = {"正常終了しました。", "", ""}
            Case 29 : strMsg = {"PDF出力に成功しました。", "", ""}
            Case 32 : strMsg = {"パスワードが一致しません。", "品目分類区分が一致しません。", "店舗コードが一致しません。"}
            Case 90 : strMsg = {"XML画面定義ファイルが異常です", "ファイルの内容に誤りがあります", "修復できないため処理を終了します"}
            ' An unknown number returns before anything is assigned, so the three fields keep the
            ' previous message.
            Case Else : Return False
        End Select
        mstrMsg_1 = strMsg(0)
        mstrMsg_2 = strMsg(1)
        mstrMsg_3 = strMsg(2)
        Return True
    End Function

    ''' <summary>
    ''' The save dialog for mstrCSV_Write_Name in mstrCSV_Write_Path. Sets the chosen file (with the
    ''' extension mstrCSV_Write_Filter_Chk), its folder and mintCSV_Write_Status.
    ''' </summary>
    Public Function pfcCSV_Write_Main() As Boolean
        Try
            ' The caller sets the title, the start folder, the name and the filter fields before
            ' the call; the dialog only reads them.
            Using dlg As New SaveFileDialog With {.Title = mstrCSV_Write_Title, .InitialDirectory = mstrCSV_Write_Path,
                                                  .FileName = mstrCSV_Write_Name, .Filter = mstrCSV_Write_Filter}
                ' Cancel or closing the dialog gives status 1 and leaves mstrCSV_Write_File_Name
                ' as it was.
                If dlg.ShowDialog() <> DialogResult.OK Then
                    mintCSV_Write_Status = 1
                Else
                    mstrCSV_Write_File_Name = dlg.FileName
                    ' The check ignores case. With Filter_Chk ".csv", "out" becomes "out.csv",
                    ' while "OUT.CSV" is kept as it is.
                    If Not mstrCSV_Write_File_Name.ToUpper.EndsWith(mstrCSV_Write_Filter_Chk.ToUpper) Then
                        mstrCSV_Write_File_Name &= mstrCSV_Write_Filter_Chk
                    End If
                    ' The folder is stored back, so the next dialog opens where this file was
                    ' chosen.
                    mstrCSV_Write_Path = System.IO.Path.GetDirectoryName(mstrCSV_Write_File_Name)
                    mintCSV_Write_Status = If(System.IO.Directory.Exists(mstrCSV_Write_Path), 0, 2)
                End If
            End Using
        Catch ex As Exception
            ' Any exception gives status 9, for example a filter string the dialog rejects.
            mintCSV_Write_Status = 9
        End Try
        ' True only for status 0: a chosen file in a folder that exists.
        Return mintCSV_Write_Status = 0
    End Function

    ''' <summary>Writes one line in Shift_JIS to the chosen file; a new file unless blnAppend.</summary>
    Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strLine As String) As Boolean
        Try
            ' Each call opens and closes the file. The first line of an output is written with
            ' blnAppend False, which creates or empties the file, and each later line is written
            ' with True.
            Using sw As New System.IO.StreamWriter(mstrCSV_Write_File_Name, blnAppend, mencShift_JIS)
                sw.WriteLine(strLine)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
