Namespace NnsTextBox

    ''' <summary>
    ''' The input text box of the screens: half-width input, a byte limit counted in Shift_JIS, select
    ''' all on entry, Enter to the next control, and an exit check whose result NnsErrValue holds.
    ''' </summary>
    Public Class NnsTextBox
        Inherits TextBox

        Public Enum CHAR_MODE
            混在
            半角
        End Enum
        Public Enum USE_MODE
            Normal
        End Enum

        Private Shared ReadOnly mencShift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Public Property NnsCharMode As CHAR_MODE = CHAR_MODE.混在
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String
        Public Property NnsMaxByte As Integer
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE
        Public Property NnsMsg As String
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        ''' <summary>False when the text breaks the character mode or the byte limit.</summary>
        Private Function fncText_Check(ByVal strText As String) As Boolean
            If NnsMaxByte > 0 AndAlso mencShift_JIS.GetByteCount(strText) > NnsMaxByte Then
                Return False
            End If
            If NnsCharMode = CHAR_MODE.半角 Then
                For Each chrC As Char In strText
                    If mencShift_JIS.GetByteCount(chrC) <> 1 Then
                        Return False
                    End If
                Next
            End If
            Return True
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) AndAlso
               Not fncText_Check(Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar)) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>Enter moves on first, so a KeyDown handler may still bring the focus back.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter AndAlso NnsNextFocus Then
                FindForm().SelectNextControl(Me, True, True, True, True)
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If NnsSelAll Then
                SelectAll()
            End If
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            If NnsExitCheck Then
                NnsErrValue = Not fncText_Check(Text)
            End If
            MyBase.OnLostFocus(e)
        End Sub
    End Class

End Namespace
