' Stand-in for the maker's function-key panel: buttons for slots 1-24, each with label, caption, colours and
' enabled state. Page 1 shows F1-F12, page 2 (while Shift is held) the shifted slots F13-F24.
Namespace cntFkeyPanel

    Public Class cntFkeyPanel
        Inherits UserControl

        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color

        ''' <summary>Raised with the slot number when an enabled key is pressed or clicked.</summary>
        Public Event cntFkey_Down(ByVal e As Integer)

        Private ReadOnly mbtnKey(12) As Button
        Private mintPage As Integer = 1

        Public Sub New()
            For intKey As Integer = 1 To 12
                mbtnKey(intKey) = New Button With {.Name = "btnF" & intKey,
                    .Location = New Point(4 + (intKey - 1) * 84, 4), .Size = New Size(80, 56)}
                AddHandler mbtnKey(intKey).Click, AddressOf btnKey_Click
                Controls.Add(mbtnKey(intKey))
            Next
        End Sub

        Public Sub mcntFP_Init()
            For intSlot As Integer = 0 To 24
                mcntFPintF_FUNC(intSlot) = False
                mcntFPstrL_NAME(intSlot) = ""
                mcntFPstrB_NAME(intSlot) = ""
                mcntFPcolBColor(intSlot) = SystemColors.Control
                mcntFPcolFColor(intSlot) = SystemColors.ControlText
            Next
        End Sub

        ''' <summary>Shows page 1 (slots 1-12) or page 2 (slots 13-24).</summary>
        Public Sub cntsubFP_Disp(ByVal intPage As Integer)
            mintPage = intPage
            For intKey As Integer = 1 To 12
                Dim intSlot As Integer = (intPage - 1) * 12 + intKey
                With mbtnKey(intKey)
                    .Text = mcntFPstrL_NAME(intSlot) & vbCrLf & mcntFPstrB_NAME(intSlot)
                    .BackColor = mcntFPcolBColor(intSlot)
                    .ForeColor = mcntFPcolFColor(intSlot)
                    .Enabled = mcntFPintF_FUNC(intSlot)
                End With
            Next
            ' .NET makes the panel the window's active control even with TabStop False; Mono does not look inside it.
            If ParentForm.ActiveControl Is Nothing Then ParentForm.ActiveControl = Me
        End Sub

        ''' <summary>A key pressed: F1-F12 on the shifted page stand for slots 13-24. Only an enabled slot raises cntFkey_Down.</summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            If mintPage = 2 AndAlso intKey <= 12 Then intKey += 12
            If mcntFPintF_FUNC(intKey) Then RaiseEvent cntFkey_Down(intKey)
        End Sub

        Private Sub btnKey_Click(sender As Object, e As EventArgs)
            cntFkey_Down_Chk(Array.IndexOf(mbtnKey, sender))
        End Sub
    End Class

End Namespace
