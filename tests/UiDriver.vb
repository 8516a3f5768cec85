Imports System.Reflection

''' <summary>
''' Started by the tests as a child process with no command-line argument, so that the program stays interactive:
''' it runs the program's own Sub Main and works the window with the script in UI_SCRIPT, one command a line,
''' each run once the window or dialog it needs is there. What it reads it prints for the test to check.
''' </summary>
Module UiDriver

    Private ReadOnly mcolScript As New Queue(Of String)
    Private mblnBusy As Boolean

    Sub Main()
        For Each strLine As String In Environment.GetEnvironmentVariable("UI_SCRIPT").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            mcolScript.Enqueue(strLine.Trim())
        Next
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, AddressOf Tick
        tmr.Start()
        ModOracleTableUP6464_Main.Main()
    End Sub

    Private Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    Private Sub Print(ByVal strLine As String)
        Console.Out.WriteLine(strLine)
        Console.Out.Flush()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        If mcolScript.Count = 0 Then Exit Sub
        Dim strWords() As String = mcolScript.Peek().Split({" "c}, 2)
        Dim strArg As String = If(strWords.Length > 1, strWords(1), "")
        Dim frmMain As mFrmOracleTableUP64 = OpenForm(Of mFrmOracleTableUP64)()
        Dim frmTop As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
        Dim blnIdle As Boolean = frmMain IsNot Nothing AndAlso frmMain.Text = " " AndAlso Not mblnBusy AndAlso
            Application.OpenForms.Cast(Of Form)().Count(Function(f) f.Visible) = 1
        Select Case strWords(0)
            Case "key", "keydown", "keyup"
                ' A key on the window, sent through its own key handlers, which may open a dialog and wait in it.
                If Not blnIdle AndAlso Not (strWords(0) = "keyup" AndAlso frmMain IsNot Nothing) Then Exit Sub
                Dim keyData As Keys = CType([Enum].Parse(GetType(Keys), strArg), Keys)
                Dim strHandler As String = If(strWords(0) = "keyup", "OnKeyUp", "OnKeyDown")
                mblnBusy = True
                frmMain.BeginInvoke(New MethodInvoker(
                    Sub()
                        GetType(Control).GetMethod(strHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmMain, {New KeyEventArgs(keyData)})
                        mblnBusy = False
                    End Sub))
            Case "answer"
                ' The message box that is open: print its text and answer it.
                Dim frmBox As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm")
                If frmBox Is Nothing Then Exit Sub
                Print("message: " & CStr(frmBox.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmBox)))
                frmBox.DialogResult = CType([Enum].Parse(GetType(DialogResult), strArg), DialogResult)
            Case "pick"
                ' The lookup list: print its codes and choose one.
                Dim frmList As frmMASTER_GET.mfrmMASTER_GET = OpenForm(Of frmMASTER_GET.mfrmMASTER_GET)()
                If frmList Is Nothing Then Exit Sub
                Dim lst As ListView = CType(frmList.Controls("lstMaster"), ListView)
                Print("list: " & String.Join(",", lst.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text)))
                lst.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strArg).Selected = True
                frmList.AcceptButton.PerformClick()
            Case "password"
                Dim frmPass As frmPassWord = OpenForm(Of frmPassWord)()
                If frmPass Is Nothing Then Exit Sub
                frmPass.Controls("txtPassWord").Text = strArg
                frmPass.AcceptButton.PerformClick()
            Case "show", "set", "ok", "cancel"
                ' The dialog on top, named by its class: print its fields, set one, or press OK or Cancel.
                Dim strForm() As String = strArg.Split({"."c}, 2)
                If frmTop Is Nothing OrElse frmTop Is frmMain OrElse frmTop.GetType().Name <> strForm(0) Then Exit Sub
                Select Case strWords(0)
                    Case "show"
                        For Each ctl As Control In frmTop.Controls
                            If TypeOf ctl Is TextBox Then Print("field: " & ctl.Name & "=" & ctl.Text)
                            If TypeOf ctl Is CheckBox Then Print("field: " & ctl.Name & "=" & CType(ctl, CheckBox).Checked)
                        Next
                    Case "set"
                        Dim strField() As String = strForm(1).Split({"="c}, 2)
                        Dim ctl As Control = frmTop.Controls(strField(0))
                        If TypeOf ctl Is CheckBox Then CType(ctl, CheckBox).Checked = CBool(strField(1)) Else ctl.Text = strField(1)
                    Case "ok"
                        frmTop.AcceptButton.PerformClick()
                    Case "cancel"
                        frmTop.CancelButton.PerformClick()
                End Select
            Case "print"
                If Not blnIdle Then Exit Sub
                PrintWindow(frmMain, strArg)
        End Select
        mcolScript.Dequeue()
    End Sub

    Private Sub PrintWindow(ByVal frmMain As mFrmOracleTableUP64, ByVal strWhat As String)
        Select Case strWhat
            Case "header"
                ' The header as it is shown.
                Dim ctlHeader As Control = frmMain.Controls("CntHP")
                Print("header: " & String.Join("|", Enumerable.Range(0, 10).Select(Function(i) ctlHeader.Controls("lblName" & i).Text)))
            Case "keys"
                ' The function keys as the panel shows them: caption and enabled state of each button.
                For Each btn As Button In frmMain.Controls("CntFP").Controls.OfType(Of Button)()
                    Print("key: " & btn.Name & "=" & btn.Text.Replace(vbCrLf, "/") & "=" & btn.Enabled)
                Next
            Case "labels"
                For Each lbl As Label In frmMain.Controls.OfType(Of Label)()
                    Print("label: " & lbl.Name & "=" & lbl.Text)
                Next
        End Select
    End Sub

End Module
