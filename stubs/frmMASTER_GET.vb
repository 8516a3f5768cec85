' Stand-in for the maker's lookup dialog: master 14 lists the company's operators from the operator table TANTO.
' mblnOutFlag and mlngOutCD return the choice; Cancel returns none.
Imports Oracle.DataAccess.Client

Namespace frmMASTER_GET

    Public Class mfrmMASTER_GET
        Inherits Form

        Public mobjCmn As cls共通処理
        Public mcnnMate As OracleConnection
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
        Public mblnOutFlag As Boolean
        Public mlngOutCD As Long

        Friend WithEvents lstMaster As New ListView With {.Name = "lstMaster", .Location = New Point(12, 12), .Size = New Size(360, 380),
            .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
        Friend WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .Location = New Point(216, 400)}
        Friend WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New Point(297, 400), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "検索"
            ClientSize = New Size(384, 436)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            lstMaster.Columns.Add("コード", 80)
            lstMaster.Columns.Add("名称", 250)
            Controls.AddRange(New Control() {lstMaster, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        Private Sub mfrmMASTER_GET_Load(sender As Object, e As EventArgs) Handles Me.Load
            mblnOutFlag = False
            If mintInMaster <> 14 Then Exit Sub
            Dim cmd As New OracleCommand With {.Connection = mcnnMate,
                .CommandText = "SELECT CD, NM FROM TANTO WHERE KAISYA = :KAISYA ORDER BY CD"}
            cmd.Parameters.Add("KAISYA", mintInKaisya)
            Dim drd As OracleDataReader = cmd.ExecuteReader()
            Do While drd.Read()
                lstMaster.Items.Add(New ListViewItem(New String() {CStr(drd("CD")), CStr(drd("NM"))}))
            Loop
            If lstMaster.Items.Count > 0 Then lstMaster.Items(0).Selected = True
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click, lstMaster.DoubleClick
            If lstMaster.SelectedItems.Count = 0 Then Exit Sub
            mlngOutCD = CLng(lstMaster.SelectedItems(0).Text)
            mblnOutFlag = True
            DialogResult = DialogResult.OK
        End Sub
    End Class

End Namespace
