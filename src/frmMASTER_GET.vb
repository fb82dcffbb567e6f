Namespace frmMASTER_GET

    ''' <summary>
    ''' The master search dialog: lists code and name of master mintInMaster (14 staff, 9 brands,
    ''' 30 item numbers) for company mintInKaisya, limited by the named range conditions (on the code
    ''' for 14 and 9, on the brand for 30). A condition may be changed only where its Flag is True.
    ''' A pick (double click, Enter or OK) sets mblnOutFlag, mlngOutCD, mstrOutCD and mstrOutNM.
    ''' </summary>
    Public Class mfrmMASTER_GET
        Inherits Form

        Public mobjCmn As clsCommDB
        ''' <summary>
        ''' Must already be open; Load runs the first query at once.
        ''' </summary>
        Public mcnnMate As NpgsqlConnection
        Public mintInMaster As Integer
        Public mintInKaisya As Integer
        Public mblnInCond1_Flag As Boolean
        Public mstrInCond1_Name As String
        Public mlngInCond1_From As Long
        Public mlngInCond1_To As Long
        Public mblnInCond2_Flag As Boolean
        Public mstrInCond2_Name As String
        Public mlngInCond2_From As Long
        Public mlngInCond2_To As Long
        Public intDispSort_09 As Integer                    'ブランド一覧の並び 1:名称順 他:コード順

        ''' <summary>
        ''' Set False on Load and True only by a pick. After a cancel the three values below keep
        ''' whatever they held before.
        ''' </summary>
        Public mblnOutFlag As Boolean
        Public mlngOutCD As Long
        Public mstrOutCD As String
        Public mstrOutNM As String

        Private ReadOnly mlblCond(2) As Label
        Private ReadOnly mtxtFrom(2) As TextBox
        Private ReadOnly mtxtTo(2) As TextBox
        ''' <summary>
        ''' MultiSelect False means a pick always takes the single selected row.
        ''' </summary>
        Private WithEvents lvwLIST As New ListView With {.Name = "lvwLIST", .View = View.Details, .FullRowSelect = True,
            .HideSelection = False, .MultiSelect = False, .Location = New Point(8, 72), .Size = New Size(464, 320)}
        Private WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .Location = New Point(300, 400), .Size = New Size(80, 30)}
        Private WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "キャンセル", .Location = New Point(392, 400), .Size = New Size(80, 30)}

        Public Sub New()
            Text = "マスター検索"
            ClientSize = New Size(480, 440)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            ' KeyPreview lets the form's KeyDown see Enter and Esc even while a condition box has
            ' the focus.
            KeyPreview = True
            lvwLIST.Columns.Add("コード", 140)
            lvwLIST.Columns.Add("名称", 300)
            ' Two condition rows with indexes 1 and 2; index 0 stays empty.
            For intI As Integer = 1 To 2
                mlblCond(intI) = New Label With {.Location = New Point(8, 8 + (intI - 1) * 30), .Size = New Size(140, 24)}
                mtxtFrom(intI) = New TextBox With {.Name = "txtFrom" & intI, .Location = New Point(150, 8 + (intI - 1) * 30), .Width = 120}
                mtxtTo(intI) = New TextBox With {.Name = "txtTo" & intI, .Location = New Point(300, 8 + (intI - 1) * 30), .Width = 120}
                ' Every keystroke in a condition re-runs the query, so the list follows the typed
                ' range.
                AddHandler mtxtFrom(intI).TextChanged, AddressOf subCond_Changed
                AddHandler mtxtTo(intI).TextChanged, AddressOf subCond_Changed
                Controls.AddRange({mlblCond(intI), mtxtFrom(intI), mtxtTo(intI)})
            Next
            Controls.AddRange({lvwLIST, btnOK, btnCancel})
        End Sub

        Private Sub mfrmMASTER_GET_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            mblnOutFlag = False
            ' Setting the boxes here raises TextChanged, but the form is not yet visible, so
            ' subCond_Changed skips the query until subList_Disp below.
            subCond_Set(1, mblnInCond1_Flag, mstrInCond1_Name, mlngInCond1_From, mlngInCond1_To)
            subCond_Set(2, mblnInCond2_Flag, mstrInCond2_Name, mlngInCond2_From, mlngInCond2_To)
            subList_Disp()
            ActiveControl = lvwLIST
        End Sub

        ''' <summary>
        ''' A name of Nothing hides the row; a Flag of False keeps the row shown but read-only.
        ''' </summary>
        Private Sub subCond_Set(ByVal intI As Integer, ByVal blnFlag As Boolean, ByVal strName As String, ByVal lngFrom As Long, ByVal lngTo As Long)
            mlblCond(intI).Text = strName
            mtxtFrom(intI).Text = CStr(lngFrom)
            mtxtTo(intI).Text = CStr(lngTo)
            mtxtFrom(intI).Enabled = blnFlag
            mtxtTo(intI).Enabled = blnFlag
            mlblCond(intI).Visible = strName IsNot Nothing
            mtxtFrom(intI).Visible = strName IsNot Nothing
            mtxtTo(intI).Visible = strName IsNot Nothing
        End Sub

        Private Sub subCond_Changed(sender As Object, e As EventArgs)
            If Visible Then
                subList_Disp()
            End If
        End Sub

        ''' <summary>Lists the master's rows within the named conditions.</summary>
        Private Sub subList_Disp()
            Dim strSql As String
            Select Case mintInMaster
                Case 14
                    ' CD stays numeric for the Tag, while OUTCD is the same code as text for the
                    ' list.
                    strSql = "SELECT CD, CAST(CD AS VARCHAR) AS OUTCD, NM FROM TANTO WHERE KAISYA = @KAISYA"
                Case 9
                    strSql = "SELECT CD, CAST(CD AS VARCHAR) AS OUTCD, NM FROM MAKER WHERE KAISYA = @KAISYA"
                Case Else
                    ' Master 30, and any number other than 14 and 9, reads HINBAN. There CD is the
                    ' brand and OUTCD the item number, and a null name becomes a space.
                    strSql = "SELECT MAKER AS CD, HINBAN AS OUTCD, COALESCE(NM, ' ') AS NM FROM HINBAN WHERE KAISYA = @KAISYA"
            End Select
            Using cmd As New NpgsqlCommand()
                cmd.Connection = mcnnMate
                cmd.Parameters.AddWithValue("KAISYA", mintInKaisya)
                For intI As Integer = 1 To 2
                    ' A hidden row's label text reads as empty, so a condition named Nothing adds
                    ' nothing to the query.
                    If mlblCond(intI).Text <> "" Then
                        ' BETWEEN includes both ends. For row 1 on staff this adds " AND CD
                        ' BETWEEN @FROM1 AND @TO1", and the values go in as parameters.
                        strSql &= " AND " & If(mintInMaster = 30, "MAKER", "CD") & " BETWEEN @FROM" & intI & " AND @TO" & intI
                        ' Val reads the leading number, so "12a" gives 12 and an empty or
                        ' non-numeric box gives 0.
                        cmd.Parameters.AddWithValue("FROM" & intI, CLng(Val(mtxtFrom(intI).Text)))
                        cmd.Parameters.AddWithValue("TO" & intI, CLng(Val(mtxtTo(intI).Text)))
                    End If
                Next
                Select Case mintInMaster
                    Case 30 : strSql &= " ORDER BY HINBAN, MAKER"
                    Case 9 : strSql &= If(intDispSort_09 = 1, " ORDER BY NM, CD", " ORDER BY CD")
                    Case Else : strSql &= " ORDER BY CD"
                End Select
                cmd.CommandText = strSql
                ' The old rows are cleared before reading, so each query fully replaces the list.
                lvwLIST.Items.Clear()
                Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                    While rdr.Read()
                        Dim objItem As ListViewItem = lvwLIST.Items.Add(rdr("OUTCD").ToString)
                        objItem.SubItems.Add(rdr("NM").ToString)
                        ' For master 30 the Tag holds the brand code, not the item number.
                        objItem.Tag = CLng(rdr("CD"))
                    End While
                End Using
            End Using
            ' Selecting the first row lets Enter pick it without touching the list.
            If lvwLIST.Items.Count > 0 Then
                lvwLIST.Items(0).Selected = True
                lvwLIST.Items(0).Focused = True
            End If
        End Sub

        Private Sub subPick()
            If lvwLIST.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            With lvwLIST.SelectedItems(0)
                mlngOutCD = CLng(.Tag)
                mstrOutCD = .Text
                mstrOutNM = .SubItems(1).Text
            End With
            mblnOutFlag = True
            ' The outputs are set before Close, so the caller can read them once the dialog
            ' returns.
            Close()
        End Sub

        Private Sub lvwLIST_DoubleClick(sender As Object, e As EventArgs) Handles lvwLIST.DoubleClick
            subPick()
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            subPick()
        End Sub

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            Close()
        End Sub

        Private Sub mfrmMASTER_GET_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter picks the selected row even from a condition box; without a selection
                    ' nothing happens and the dialog stays open.
                    e.Handled = True
                    subPick()
                Case Keys.Escape
                    e.Handled = True
                    Close()
            End Select
        End Sub
    End Class

End Namespace
