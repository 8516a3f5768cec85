' Stand-in for the maker's password dialog (gobjPassWord): asks for a number and hands it back in mintPassWord.
Public Class frmPassWord
    Inherits Form

    Public mintPassWord As Integer
    Friend WithEvents txtPassWord As New TextBox With {.Name = "txtPassWord", .Location = New Point(12, 12), .Width = 180, .UseSystemPasswordChar = True}
    Friend WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .Location = New Point(12, 44), .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New Point(117, 44), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "パスワード"
        ClientSize = New Size(204, 80)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {txtPassWord, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub frmPassWord_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        mintPassWord = 0
        txtPassWord.Text = ""
        txtPassWord.Focus()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        mintPassWord = CInt(Val(txtPassWord.Text))
    End Sub
End Class
