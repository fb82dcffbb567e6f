Namespace cntFkeyPanel

    ''' <summary>
    ''' The F-key panel: buttons F1 to F12 with key name, button name and colours, enabled as
    ''' mcntFPintF_FUNC says, a message line and a progress bar. cntsubFP_Disp(1) redraws the keys,
    ''' (5) the message and (6) the progress bar (mcntFPintPbar(0) total, (1) done).
    ''' </summary>
    Public Class cntFkeyPanel
        Inherits UserControl

        ''' <summary>
        ''' Indexed by key number. The buttons use only 1 to 12, while mcntFP_Init resets all 25
        ''' entries.
        ''' </summary>
        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String
        Public mcntFPintPbar(1) As Integer

        ''' <summary>
        ''' Carries the key number: 1 to 12 from a button, or any number passed to cntFkey_Down_Chk.
        ''' </summary>
        Public Event cntFkey_Down(ByVal e As Integer)

        ''' <summary>
        ''' Index 0 is left empty, so each button's index equals its key number.
        ''' </summary>
        Private ReadOnly mbtnFkey(12) As Button
        Private ReadOnly mlblMsg As New Label With {.Location = New Point(4, 4), .Size = New Size(700, 24),
            .Font = New Font("IPAGothic", 12.0!, FontStyle.Bold), .ForeColor = Color.Blue}
        Private ReadOnly mpgbBar As New ProgressBar With {.Location = New Point(712, 4), .Size = New Size(290, 22)}

        Public Sub New()
            Controls.Add(mlblMsg)
            Controls.Add(mpgbBar)
            For intI As Integer = 1 To 12
                ' F1 starts at x 4 and each key is 84 further, so F12 sits at x 928. TabStop False
                ' keeps the buttons out of the tab order.
                mbtnFkey(intI) = New Button With {.Name = "btnF" & intI, .Tag = intI, .TabStop = False,
                    .Location = New Point(4 + (intI - 1) * 84, 34), .Size = New Size(80, 56)}
                AddHandler mbtnFkey(intI).Click, AddressOf subButton_Click
                Controls.Add(mbtnFkey(intI))
            Next
        End Sub

        ''' <summary>
        ''' Clears every key, the message and the bar, then redraws all three parts. Call it before
        ''' filling in the keys of a screen.
        ''' </summary>
        Public Sub mcntFP_Init()
            For intI As Integer = 0 To 24
                mcntFPintF_FUNC(intI) = False
                mcntFPstrL_NAME(intI) = ""
                mcntFPstrB_NAME(intI) = ""
                mcntFPcolBColor(intI) = SystemColors.Control
                mcntFPcolFColor(intI) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
            mcntFPintPbar(0) = 0
            mcntFPintPbar(1) = 0
            cntsubFP_Disp(1)
            cntsubFP_Disp(5)
            cntsubFP_Disp(6)
        End Sub

        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Select Case intMode
                Case 1
                    For intI As Integer = 1 To 12
                        With mbtnFkey(intI)
                            .Text = mcntFPstrL_NAME(intI) & vbCrLf & mcntFPstrB_NAME(intI)
                            .BackColor = mcntFPcolBColor(intI)
                            .ForeColor = mcntFPcolFColor(intI)
                            ' A key whose flag is False is greyed out and cannot be clicked.
                            .Enabled = mcntFPintF_FUNC(intI)
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                Case 6
                    ' A total of at least 1 avoids an empty range. With a total of 100 and 150
                    ' done, the bar shows 100; with a total of 0 and 0 done, the maximum is 1 and
                    ' the value 0.
                    mpgbBar.Maximum = Math.Max(mcntFPintPbar(0), 1)
                    mpgbBar.Value = Math.Min(mcntFPintPbar(1), mpgbBar.Maximum)
            End Select
            ' Refresh repaints at once, so the message and the bar change even while a long loop
            ' holds the UI thread.
            Refresh()
        End Sub

        ''' <summary>Raises cntFkey_Down for an enabled key.</summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            ' The flag is checked again, so a keyboard handler that calls this cannot trigger a
            ' disabled key.
            If mcntFPintF_FUNC(intKey) Then
                RaiseEvent cntFkey_Down(intKey)
            End If
        End Sub

        Private Sub subButton_Click(sender As Object, e As EventArgs)
            ' The Tag set in New holds the key number.
            cntFkey_Down_Chk(CInt(CType(sender, Button).Tag))
        End Sub
    End Class

End Namespace
