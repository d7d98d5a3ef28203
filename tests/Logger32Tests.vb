Imports LookupHamCall.My
Imports Logger32

' The program and the Logger32 stand-in talking by window messages.
Public Class Logger32Tests

    ''' <summary>
    ''' Reads the list on the UI thread that owns it and joins the entries with vbLf, so tests can
    ''' match the message history in arrival order.
    ''' </summary>
    Private Shared Function Log(logger As frmLogger32) As String
        Return Run(Function() String.Join(vbLf, logger.lstMessages.Items.Cast(Of String)()))
    End Function

    <Fact>
    Sub ConnectsAndExchangesHandles()
        ' Even with no account the program connects. StartLogger32 has already awaited the wParam
        ' 3 reply, so Connected and the handle stored by the wParam 2 message can be checked at
        ' once.
        StartMain("", "")
        Dim logger = StartLogger32()
        Run(Sub()
                Dim main = MyProject.Forms.frmMain
                Assert.True(Connected)
                Assert.Equal(Color.LightGreen, main.Label2.BackColor)
                Assert.Equal(main.RichTextBox1.Handle.ToInt32(), logger.richTextBoxhWnd)
            End Sub)
        ' Message 29 comes later, so the test waits for it rather than asserting it.
        WaitUntil(Function() Log(logger).Contains("Logger32 1: wParam 29"), "message 29")
    End Sub

    <Fact>
    Sub RejectedRequestsAreRetriedUnderTheNextNamesThenGivenUp()
        StartMain("", "")
        ' With reject set, frmLogger32 answers each connect request with lParam 0, and
        ' StartLogger32 skips its wait for the handshake.
        Dim logger = StartLogger32(reject:=True)
        ' The program gets up to 15 seconds to try every name and give up.
        WaitUntil(Function() System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Text = "Too busy"), "the Too busy box", 15)
        ' frmLogger32 logs only the five names it registered, so each of them must have drawn a
        ' connect request.
        For n = 1 To 5
            Assert.Contains("Logger32 " & n & ": wParam 1", Log(logger))
        Next
        Run(Sub()
                Assert.False(Connected)
                System.Windows.Forms.Application.OpenForms.Cast(Of Form)().First(Function(f) f.Text = "Too busy").Close()
            End Sub)
    End Sub

    <Fact>
    Sub MessagesAndCallsFromLogger32ReachTheProgram()
        StartMain("", "")
        Dim logger = StartLogger32()
        Run(Sub()
                logger.txtSend.Text = "<CALL:4>W1AW"
                ' SendMessage runs inline on this thread, so strCall is set when PerformClick
                ' returns. The ten-letter call checks that the length in the tag is used.
                logger.btnSend.PerformClick()
                Assert.Equal("W1AW", strCall)
                logger.txtSend.Text = "<CALL:10>VK9NABCDEF"
                logger.btnSend.PerformClick()
                Assert.Equal("VK9NABCDEF", strCall)
                logger.txtWParam.Text = "99"
                logger.txtLParam.Text = "2"
                ' PostMessage only queues, so 99 and 105 take effect after this Run and are
                ' awaited below. 105 carries the lParam 2 still left in the box.
                logger.btnPost.PerformClick()
                logger.txtWParam.Text = "105"
                logger.btnPost.PerformClick()
            End Sub)
        WaitUntil(Function() RadioInUse = "Using Radio 2", "message 99")
        WaitUntil(Function() MyProject.Forms.frmMain.Label3.Text = "Received message 105", "message 105")
    End Sub

    <Fact>
    Sub ClosingTellsLogger32()
        StartMain("", "")
        Dim logger = StartLogger32()
        Run(Sub() Raise(MyProject.Forms.frmMain.Label6, "OnClick", EventArgs.Empty))
        ' This is checked with no wait, so the close must have logged wParam 4 before the next Run
        ' reaches the UI thread.
        Assert.Contains("Logger32 1: wParam 4, lParam 0", Log(logger))
    End Sub

    <Fact>
    Sub CommandsReachLogger32()
        StartMain("", "")
        Dim logger = StartLogger32()
        Run(Sub()
                Dim main = MyProject.Forms.frmMain
                main.sndText.Text = "<FREQ:5>14.07"
                main.Command1.PerformClick()
                Assert.Equal("<FREQ:5>14.07", logger.txtTransfer.Text)
                main.Command2.PerformClick()
                main.Command5.PerformClick()
                main.Command3.PerformClick()
                main.Command4.PerformClick()
            End Sub)
        ' The four clicks yield six messages. The test waits for the last one, then checks the
        ' whole tail in order.
        WaitUntil(Function() Log(logger).EndsWith("wParam 11, lParam 0"), "the commands")
        Assert.EndsWith("wParam 25, lParam 1" & vbLf & "Logger32 1: wParam 26, lParam 1" & vbLf &
                        "Logger32 1: wParam 25, lParam 0" & vbLf & "Logger32 1: wParam 26, lParam 0" & vbLf &
                        "Logger32 1: wParam 12, lParam 0" & vbLf & "Logger32 1: wParam 11, lParam 0", Log(logger))
    End Sub
End Class
