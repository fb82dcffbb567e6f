''' <summary>The password dialog: a masked entry whose number mintPassWord holds after it closes.</summary>
Public Class frmPassWord
    Inherits Form

    Public mintPassWord As Integer

    ''' <summary>
    ''' Nine digits at most keeps the number below the Integer maximum, so CInt cannot overflow.
    ''' </summary>
    Private WithEvents txtPassWord As New TextBox With {.Name = "txtPassWord", .PasswordChar = "*"c, .MaxLength = 9,
        .Location = New Point(110, 16), .Width = 120}
    Private WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .Location = New Point(150, 52), .Size = New Size(80, 28)}

    Public Sub New()
        Text = "パスワード"
        ClientSize = New Size(250, 92)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = btnOK
        Controls.Add(New Label With {.Text = "パスワード:", .Location = New Point(8, 19), .AutoSize = True})
        Controls.AddRange({txtPassWord, btnOK})
    End Sub

    ''' <summary>
    ''' Reset on each showing, so a reused dialog starts blank and reports 0 unless OK is pressed.
    ''' </summary>
    Private Sub frmPassWord_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtPassWord.Text = ""
        mintPassWord = 0
        txtPassWord.Focus()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Val reads the leading digits, so "12ab" gives 12 and an empty box gives 0. Enter reaches
        ' here through AcceptButton.
        mintPassWord = CInt(Val(txtPassWord.Text))
        Close()
    End Sub
End Class
