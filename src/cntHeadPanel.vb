Namespace cntHeadPanel

    ''' <summary>
    ''' The screen header: mcntHP_NAME(0) title, (1) program id, (2) version, (3)/(4) store, (5)/(6)
    ''' terminal, (7)/(8)/(9) staff label, code and name. mcntHP_Disp shows them.
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

        Public mcntHP_NAME(9) As String
        Private ReadOnly mlblNAME(9) As Label

        Public Sub New()
            BackColor = Color.SteelBlue
            ' The x position of each label by index. Labels 0 to 2 go on the top row at y 12 and
            ' the rest at y 60, and only the title uses the 20-point font.
            Dim intX() As Integer = {8, 760, 880, 8, 90, 160, 242, 312, 394, 470}
            For intI As Integer = 0 To 9
                mlblNAME(intI) = New Label With {.AutoSize = True, .ForeColor = Color.White,
                    .Location = New Point(intX(intI), If(intI < 3, 12, 60)),
                    .Font = New Font("IPAGothic", If(intI = 0, 20.0!, 12.0!), FontStyle.Bold)}
                Controls.Add(mlblNAME(intI))
            Next
        End Sub

        ''' <summary>
        ''' Blanks every field and redraws, so a new screen shows nothing from the last one.
        ''' </summary>
        Public Sub mcntHP_Init()
            For intI As Integer = 0 To 9
                mcntHP_NAME(intI) = ""
            Next
            mcntHP_Disp()
        End Sub

        Public Sub mcntHP_Disp()
            For intI As Integer = 0 To 9
                mlblNAME(intI).Text = mcntHP_NAME(intI)
            Next
        End Sub
    End Class

End Namespace
