' Stand-in for the maker's header panel: shows mcntHP_NAME(0..9) after mcntHP_Disp.
Namespace cntHaedPanel

    Public Class cntHeadPanel
        Inherits UserControl

        Public mcntHP_NAME(9) As String
        Private ReadOnly mlblName(9) As Label

        Public Sub New()
            ' Slot 0 (the title) and 1 (the name) on the first row; 2 (the version) and the pairs of caption and value after it on the second.
            Dim intX() As Integer = {4, 420, 4, 280, 370, 450, 540, 620, 690, 770}
            For intSlot As Integer = 0 To 9
                mlblName(intSlot) = New Label With {.Name = "lblName" & intSlot, .AutoSize = True,
                    .Location = New Point(intX(intSlot), If(intSlot < 2, 6, 40))}
                Controls.Add(mlblName(intSlot))
            Next
            mlblName(0).Font = New Font(Font.FontFamily, 16)
        End Sub

        Public Sub mcntHP_Init()
            For intSlot As Integer = 0 To 9
                mcntHP_NAME(intSlot) = ""
            Next
        End Sub

        Public Sub mcntHP_Disp()
            For intSlot As Integer = 0 To 9
                mlblName(intSlot).Text = mcntHP_NAME(intSlot)
            Next
        End Sub
    End Class

End Namespace
