Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the screen as the program does, on one UI thread: a fresh start of the globals, the
''' database rows and the settings file, keys sent to the focused control, and the dialogs that
''' open answered by the handlers queued with OnDialog. Message boxes are read and closed.
''' </summary>
Public Module Harness

    Public Const gstrCONNECT As String = "Host=localhost;Database=janbook;Username=janbook;Password=janbook"
    Public ReadOnly gcolMessages As New List(Of String)
    Public ReadOnly gcolErrors As New List(Of String)
    Private ReadOnly mqueDialogs As New Queue(Of Action(Of Form))
    Private ReadOnly mdicSeen As New Dictionary(Of Form, Date)
    Private ReadOnly mqueActions As New BlockingCollection(Of Action)
    Private mthrUI As Thread
    Private mtmrWatch As System.Windows.Forms.Timer

    ''' <summary>Runs act on the UI thread and rethrows what it threw.</summary>
    Public Sub RunUI(ByVal act As Action)
        If mthrUI Is Nothing Then
            mthrUI = New Thread(Sub()
                                    Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                                    AddHandler Application.ThreadException, Sub(s, e) gcolErrors.Add(e.Exception.ToString)
                                    mtmrWatch = New System.Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler mtmrWatch.Tick, AddressOf subWatch
                                    mtmrWatch.Start()
                                    For Each actNext As Action In mqueActions.GetConsumingEnumerable()
                                        actNext()
                                    Next
                                End Sub) With {.IsBackground = True}
            mthrUI.SetApartmentState(ApartmentState.STA)
            mthrUI.Start()
        End If
        Dim exErr As Exception = Nothing
        Dim evtDone As New ManualResetEventSlim
        mqueActions.Add(Sub()
                            Try
                                act()
                            Catch ex As Exception
                                exErr = ex
                            End Try
                            If exErr Is Nothing AndAlso gcolErrors.Count > 0 Then
                                exErr = New Exception(String.Join(vbLf, gcolErrors))
                            End If
                            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                frm.Close()
                            Next
                            evtDone.Set()
                        End Sub)
        If Not evtDone.Wait(180000) Then
            Throw New TimeoutException("UI thread did not finish")
        End If
        If exErr IsNot Nothing Then
            Throw New Exception(exErr.ToString)
        End If
    End Sub

    ''' <summary>Queues a handler for the next modal dialog that is not a message box.</summary>
    Public Sub OnDialog(ByVal act As Action(Of Form))
        mqueDialogs.Enqueue(act)
    End Sub

    ''' <summary>A search dialog handler: notes the listed codes, then picks strCode (Nothing: cancels).</summary>
    Public Function PickIn(ByVal strCode As String, Optional ByVal colListed As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(frm)
                   Dim lvw = Ctl(Of ListView)(frm, "lvwLIST")
                   colListed?.AddRange(lvw.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                   If strCode Is Nothing Then
                       Ctl(Of Button)(frm, "btnCancel").PerformClick()
                   Else
                       lvw.Items.Cast(Of ListViewItem).First(Function(i) i.Text = strCode).Selected = True
                       Ctl(Of Button)(frm, "btnOK").PerformClick()
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' A save dialog handler: notes the folder it shows, then saves as strFile (Nothing: cancels).
    ''' </summary>
    Public Function SaveAs(ByVal strFile As String, Optional ByVal colFolder As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(frm)
                   Dim colAll As New List(Of Control)
                   Dim subWalk As Action(Of Control) = Sub(c)
                                                          colAll.Add(c)
                                                          For Each objChild As Control In c.Controls
                                                              subWalk(objChild)
                                                          Next
                                                      End Sub
                   subWalk(frm)
                   colFolder?.Add(colAll.First(Function(c) c.GetType.Name = "DirComboBox").Text)
                   If strFile Is Nothing Then
                       colAll.OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick()
                   Else
                       colAll.OfType(Of ComboBox).First(Function(c) Not c.Text.Contains("(*.")).Text = strFile
                       colAll.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                   End If
               End Sub
    End Function

    ''' <summary>A password dialog handler that enters strPassWord.</summary>
    Public Function EnterPassWord(ByVal strPassWord As String) As Action(Of Form)
        Return Sub(frm)
                   Ctl(Of TextBox)(frm, "txtPassWord").Text = strPassWord
                   Ctl(Of Button)(frm, "btnOK").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Answers a modal dialog once it has been open for 200 ms, so that its Load has run. A handler
    ''' that throws is noted as an error and its dialog closed.
    ''' </summary>
    Private Sub subWatch(sender As Object, e As EventArgs)
        For Each frm As Form In mdicSeen.Keys.Where(Function(f) Not f.Visible).ToList
            mdicSeen.Remove(frm)
        Next
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not frm.Modal OrElse Not frm.Visible Then
                Continue For
            End If
            If Not mdicSeen.ContainsKey(frm) Then
                mdicSeen(frm) = Now
            End If
            If mdicSeen(frm) = Date.MinValue OrElse (Now - mdicSeen(frm)).TotalMilliseconds < 200 Then
                Continue For
            End If
            mdicSeen(frm) = Date.MinValue
            Dim fldText = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Try
                If fldText IsNot Nothing Then
                    gcolMessages.Add(CStr(fldText.GetValue(frm)))
                    frm.Close()
                ElseIf mqueDialogs.Count > 0 Then
                    mqueDialogs.Dequeue()(frm)
                Else
                    gcolErrors.Add("unexpected dialog " & frm.Text)
                    frm.Close()
                End If
            Catch ex As Exception
                gcolErrors.Add(ex.ToString)
                frm.Close()
            End Try
        Next
    End Sub

    ''' <summary>Pumps messages until cond holds; False on time-out.</summary>
    Public Function PumpUntil(ByVal cond As Func(Of Boolean), Optional ByVal intMs As Integer = 10000) As Boolean
        Dim dteEnd As Date = Now.AddMilliseconds(intMs)
        Do Until cond()
            If Now > dteEnd Then
                Return False
            End If
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    Public Sub Pump(Optional ByVal intMs As Integer = 500)
        PumpUntil(Function() False, intMs)
    End Sub

    Public Sub DbExec(ByVal strSql As String)
        Using cnn As New NpgsqlConnection(gstrCONNECT)
            cnn.Open()
            Using cmd As New NpgsqlCommand(strSql, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Empties the tables and adds staff 10 and brands 5 and 7.</summary>
    Public Sub DbReset()
        DbExec("DELETE FROM TANTO; DELETE FROM MAKER; DELETE FROM HINBAN; DELETE FROM SYOHN; DELETE FROM BUMON; DELETE FROM TAXMF; DELETE FROM SNAME;" &
               "INSERT INTO TANTO VALUES (1, 10, '山田太郎', 0, 3), (1, 20, '佐藤花子', 1234, 5);" &
               "INSERT INTO MAKER VALUES (1, 5, 'ブランドA'), (1, 7, 'ブランドB');")
    End Sub

    ''' <summary>Writes the settings file through the program's common class.</summary>
    Public Sub WriteSettings(ByVal lngStaff As Long, Optional ByVal strCsvLast As String = "")
        Dim objComm As New clsCommDB With {.mstrPATH = Application.StartupPath}
        System.IO.File.Delete(Application.StartupPath & "/INI/初期設定.xml")
        objComm.pfc共通開始(Nothing)
        objComm.Xml初期設定.Xml担当者 = CStr(lngStaff)
        objComm.Xml初期設定.XmlCSV_WRITE_PATHLast = strCsvLast
        objComm.psb共通終了()
    End Sub

    Public Function ReadSettings() As clsCommDB.XmlData初期設定
        Dim objComm As New clsCommDB With {.mstrPATH = Application.StartupPath}
        objComm.pfc共通開始(Nothing)
        Return objComm.Xml初期設定
    End Function

    ''' <summary>Starts the screen as a fresh process would and waits until it is shown.</summary>
    Public Function StartForm() As JanbookPrintForm
        gobjCommDB = New clsCommDB
        gobjTanto = New clsTanto
        gobjMaker = New clsMaker
        gobjHinban = New clsHinban
        gobjSname = New clsSname
        mcnnMate = New NpgsqlConnection
        gdtbMain = New DataTable
        gdtbMaker = Nothing
        ReDim gudt項目Data(gintMax項目)
        gblnChk_Cancel = False
        gcolMessages.Clear()
        gcolErrors.Clear()
        Dim frm As New JanbookPrintForm
        Dim blnShown As Boolean
        AddHandler frm.Shown, Sub() blnShown = True
        frm.Show()
        PumpUntil(Function() blnShown OrElse frm.IsDisposed OrElse Not frm.Visible)
        Pump()
        Return frm
    End Function

    Public Function Ctl(Of T As Control)(ByVal frm As Form, ByVal strName As String) As T
        Return CType(frm.Controls.Find(strName, True)(0), T)
    End Function

    ''' <summary>
    ''' Focuses the control (unless Nothing), then types strText and presses the keys (xdotool key
    ''' names) as real X input to the active window.
    ''' </summary>
    Public Sub TypeKeys(ByVal objControl As Control, ByVal strText As String, ParamArray strKeys() As String)
        If objControl IsNot Nothing Then
            objControl.FindForm().Activate()
            objControl.Focus()
            Pump(100)
        End If
        If strText <> "" Then
            subXdotool("type --delay 20 """ & strText & """")
        End If
        For Each strKey As String In strKeys
            subXdotool("key " & strKey)
        Next
    End Sub

    ''' <summary>Clicks the screen point as a mouse would.</summary>
    Public Sub ClickAt(ByVal ptScreen As Drawing.Point)
        subXdotool("mousemove " & ptScreen.X & " " & ptScreen.Y & " click 1")
    End Sub

    Private Sub subXdotool(ByVal strArgs As String)
        Using prc As Process = Process.Start(New ProcessStartInfo("xdotool", strArgs) With {.UseShellExecute = False})
            PumpUntil(Function() prc.HasExited)
        End Using
        Pump()
    End Sub

End Module
