' Stand-in for Logger32, the logging program that LookupHamCall serves (a host program not to be had
' here). A window titled "Logger32" that lists the registered messages reaching it, answers the
' connect handshake, keeps the program's RichTextBox1 handle and hands out the handle of its own
' textbox, where transfers land. It then starts the program in this same process, because the
' user32 stand-in joins the windows of one process.
Public Module Logger32Main
    <STAThread>
    Public Sub Main(args() As String)
        Application.EnableVisualStyles()
        Dim logger As New frmLogger32()
        logger.Show()
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {args})
    End Sub
End Module

Public Class frmLogger32
    Inherits Form

    Public ReadOnly lstMessages As New ListBox With {.Dock = DockStyle.Fill}
    Public ReadOnly chkReject As New CheckBox With {.Text = "Reject", .Dock = DockStyle.Top}
    Public ReadOnly txtTransfer As New TextBox With {.Multiline = True, .Height = 50, .Dock = DockStyle.Top}
    Public ReadOnly txtSend As New TextBox With {.Text = "<CALL:4>W1AW", .Dock = DockStyle.Top}
    Public ReadOnly btnSend As New Button With {.Text = "Put text into the program's RichTextBox1", .Dock = DockStyle.Top}
    Public ReadOnly txtWParam As New TextBox With {.Text = "109", .Dock = DockStyle.Top}
    Public ReadOnly txtLParam As New TextBox With {.Text = "0", .Dock = DockStyle.Top}
    Public ReadOnly btnPost As New Button With {.Text = "Post wParam, lParam to the program", .Dock = DockStyle.Top}
    ' The program's window, its RichTextBox1 and the message id of the accepted handshake.
    Public programhWnd, richTextBoxhWnd, programMsg As Integer
    ' The ids of "Logger32 1" to "Logger32 5", the names the program may connect under.
    Private ReadOnly handshakeIds() As Integer = Enumerable.Range(1, 5).Select(Function(n) RegisterWindowMessage("Logger32 " & n)).ToArray()

    Public Sub New()
        Text = "Logger32"
        ClientSize = New Size(320, 330)
        Controls.AddRange(New Control() {lstMessages, btnPost, txtLParam, txtWParam, btnSend, txtSend, txtTransfer, chkReject})
        AddHandler btnSend.Click, Sub() SendMessage(richTextBoxhWnd, 12, 0, txtSend.Text)
        AddHandler btnPost.Click, Sub() PostMessage(programhWnd, programMsg, CInt(Val(txtWParam.Text)), CInt(Val(txtLParam.Text)))
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim n As Integer = Array.IndexOf(handshakeIds, m.Msg) + 1
        If n > 0 Then
            Dim wParam As Integer = m.WParam.ToInt32(), lParam As Integer = m.LParam.ToInt32()
            lstMessages.Items.Add("Logger32 " & n & ": wParam " & wParam & ", lParam " & lParam)
            Select Case wParam
                Case 1
                    ' Connect request: lParam 1 accepts, 0 rejects.
                    programhWnd = lParam
                    programMsg = m.Msg
                    PostMessage(lParam, m.Msg, 0, If(chkReject.Checked, 0, 1))
                Case 2
                    richTextBoxhWnd = lParam
                Case 3
                    PostMessage(programhWnd, m.Msg, 3, txtTransfer.Handle.ToInt32())
            End Select
        End If
        MyBase.WndProc(m)
    End Sub
End Class
