Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports LookupHamCall.My
Imports Logger32

' Lookups, and the lookup repeated after a connect: the program looks calls up in the HamCall
' stand-in server, started here on 127.0.0.1 with the account N0CALL / secret.
Public Class LookupTests

    ''' <summary>
    ''' Runs once, before the first test here. Binding a TcpListener to port 0 lets the system pick
    ''' a free port, which is released so the HamCall server can take it. That server runs on a
    ''' background thread and loops for the life of the test process. HAMCALL_URL then points every
    ''' Navigate at that port.
    ''' </summary>
    Shared Sub New()
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As String = CType(free.LocalEndpoint, IPEndPoint).Port.ToString()
        free.Stop()
        Dim server As New Thread(Sub() Global.HamCall.HamCall.Main({port, "N0CALL", "secret"})) With {.IsBackground = True}
        server.Start()
        Environment.SetEnvironmentVariable("HAMCALL_URL", "http://127.0.0.1:" & port)
    End Sub

    ''' <summary>Logger32 hands the program a text, then posts 109 after a call.</summary>
    Private Shared Sub Hand(logger As frmLogger32, text As String, Optional status As String = Nothing)
        Run(Sub()
                ' The status is cleared first so the wait below cannot be met by the previous
                ' lookup's text, such as a second W1AW lookup.
                MyProject.Forms.frmMain.Label4.Text = ""
                logger.txtSend.Text = text
                logger.btnSend.PerformClick()
                logger.txtWParam.Text = "109"
                ' Only a call is followed by 109. Update and end-of-record texts are handed over
                ' alone.
                If text.StartsWith("<CALL:") Then logger.btnPost.PerformClick()
            End Sub)
        ' The default status is the text after the tag plus " found": "<CALL:4>W1AW" gives "W1AW
        ' found".
        If status Is Nothing Then status = text.Substring(text.IndexOf(">") + 1) & " found"
        WaitUntil(Function() MyProject.Forms.frmMain.Label4.Text = status, "status " & status)
    End Sub

    ''' <summary>The call and the nine values that the lookup window shows.</summary>
    Private Shared Function Fields(look As frmLookup) As String()
        ' Label1 holds the call and Label12 is left out, so each expected array has ten entries.
        Return {look.Label1.Text, look.Label4.Text, look.Label5.Text, look.Label6.Text, look.Label7.Text,
                look.Label8.Text, look.Label9.Text, look.Label10.Text, look.Label11.Text, look.Label13.Text}
    End Function

    Private Shared Function LookupWindowOpen() As Boolean
        Return Run(Function() System.Windows.Forms.Application.OpenForms.OfType(Of frmLookup)().Any())
    End Function

    <Fact>
    Sub ConnectRepeatsTheLookupOfAKnownCall()
        ' strCall is set before Logger32 opens and no text is handed over, so "W1AW found" can
        ' only come from the lookup that the program repeats after the handshake.
        StartMain("N0CALL", "secret")
        strCall = "W1AW"
        StartLogger32()
        WaitUntil(Function() MyProject.Forms.frmMain.Label4.Text = "W1AW found", "the repeated lookup")
    End Sub

    <Fact>
    Sub LookupFillsTheWindowByTheUsaAndNonUsaRules()
        StartMain("N0CALL", "secret")
        Dim logger = StartLogger32()
        Hand(logger, "<CALL:4>W1AW")
        Run(Sub()
                Dim look = MyProject.Forms.frmLookup
                Assert.True(look.Visible)
                ' W1AW fills the fourth and fifth values (CT, Hartford) and leaves the last three
                ' empty.
                Assert.Equal({"W1AW", "Hiram", "Newington", "CT", "Hartford", "USA", "FN31pr", "", "", ""}, Fields(look))
            End Sub)
        Hand(logger, "<CALL:5>G4ABC")
        Run(Sub()
                Dim look = MyProject.Forms.frmLookup
                Assert.Equal("G4ABC found", MyProject.Forms.frmMain.Label4.Text)
                ' The same window is refilled for the non-USA call: those two slots are now empty,
                ' and the last three hold values.
                Assert.Equal({"G4ABC", "John", "Cornwall", "", "", "England", "IO70kg", "EU-005", "EA5XX", "M0ABC"}, Fields(look))
            End Sub)
    End Sub

    <Fact>
    Sub UnknownCallAndWrongPasswordLeaveTheWindowEmpty()
        StartMain("N0CALL", "secret")
        Dim logger = StartLogger32()
        Hand(logger, "<CALL:4>W1AW")
        ' An unknown call gets "ZZ9ZZ not found" and empties the values left by W1AW.
        Hand(logger, "<CALL:5>ZZ9ZZ", "ZZ9ZZ not found")
        Assert.Equal("", Run(Function() MyProject.Forms.frmLookup.Label4.Text))
        Run(Sub()
                MyProject.Forms.frmMain.SetupToolStripMenuItem.PerformClick()
                ' Button1 puts the new password straight into passWord. The next lookup then fails
                ' to log in, and the server answers with an error whatever the call is.
                MyProject.Forms.frmSetup.TextBox2.Text = "wrong"
                MyProject.Forms.frmSetup.Button1.PerformClick()
            End Sub)
        Hand(logger, "<CALL:5>K6XYZ", "Log in error or expired")
        Assert.Equal("", Run(Function() MyProject.Forms.frmLookup.Label8.Text))
    End Sub

    <Fact>
    Sub AutoTransferSendsTheCheckedFieldsAsAdif()
        StartMain("N0CALL", "secret", Sub()
                                          ' Options run after Reset and before frmMain.Show, so
                                          ' the menu checks start from them.
                                          MySettings.Default.AutoTransfer = True
                                          MySettings.Default.hisName = True
                                          MySettings.Default.USState = True
                                          MySettings.Default.Gridsquare = True
                                      End Sub)
        Dim logger = StartLogger32()
        Hand(logger, "<CALL:4>W1AW")
        ' The fields go in name, state, grid order, each length written after a space. Hand has
        ' already waited for the status, so the transfer is done.
        Assert.Equal("<NAME: 5>Hiram<STATE: 2>CT<GRIDSQUARE: 6>FN31pr", Run(Function() logger.txtTransfer.Text))
        Run(Sub()
                ' Unchecking the menu item turns AutoTransfer off for the next lookup without a
                ' restart.
                MyProject.Forms.frmMain.AutoTransferToolStripMenuItem.Checked = False
                logger.txtTransfer.Text = ""
            End Sub)
        Hand(logger, "<CALL:5>K6XYZ")
        Assert.Equal("", Run(Function() logger.txtTransfer.Text))
    End Sub

    <Fact>
    Sub UpdateIsLookedUpAndMarkedAndTransferredOnlyByLabel2()
        StartMain("N0CALL", "secret", Sub()
                                          MySettings.Default.AutoTransfer = True
                                          MySettings.Default.IOTA = True
                                      End Sub)
        Dim logger = StartLogger32()
        ' No 109 follows an update, yet the status wait still passes, so the update text alone
        ' starts the lookup.
        Hand(logger, "<APP_QSO_UPDATE:5>K6XYZ")
        Run(Sub()
                Dim look = MyProject.Forms.frmLookup
                Assert.True(look.Label1.Enabled)
                Assert.Equal(Color.FromArgb(192, 192, 255), look.Label1.BackColor)
                Assert.True(look.Label2.Enabled)
                Assert.Equal(Color.LightGreen, look.Label2.BackColor)
                ' AutoTransfer is on, yet after an update nothing is sent until Label2 is clicked.
                Assert.Equal("", logger.txtTransfer.Text)
                Raise(look.Label2, "OnClick", EventArgs.Empty)
                Assert.Equal("<IOTA: 6>NA-065", logger.txtTransfer.Text)
                logger.txtTransfer.Text = ""
            End Sub)
        Hand(logger, "<CALL:5>K6XYZ")
        ' A plain call afterwards transfers automatically again.
        Assert.Equal("<IOTA: 6>NA-065", Run(Function() logger.txtTransfer.Text))
    End Sub

    <Fact>
    Sub EndOfRecordClearsAndClosesUnlessAlwaysShownOrAfterAnUpdate()
        StartMain("N0CALL", "secret")
        Dim logger = StartLogger32()
        Hand(logger, "<CALL:4>W1AW")
        ' End of record sets "waiting for lookup", closes the lookup window and empties TextBox1.
        Hand(logger, "<EOR>", "waiting for lookup")
        Assert.False(LookupWindowOpen())
        Assert.Equal("", Run(Function() MyProject.Forms.frmMain.TextBox1.Text))
        Run(Sub() MyProject.Forms.frmMain.AlwaysShowLookupWindowToolStripMenuItem.Checked = True)
        Hand(logger, "<CALL:5>G4ABC")
        Hand(logger, "<EOR>", "waiting for lookup")
        ' With AlwaysShow checked, the window stays open but its values are emptied.
        Assert.True(LookupWindowOpen())
        Assert.Equal("", Run(Function() MyProject.Forms.frmLookup.Label8.Text))
        Hand(logger, "<APP_QSO_UPDATE:5>K6XYZ")
        Run(Sub()
                logger.txtSend.Text = "<EOR>"
                ' The text is sent inline, so the asserts just below see the state right after end
                ' of record. After an update, the status and the values stay.
                logger.btnSend.PerformClick()
                Assert.Equal("K6XYZ found", MyProject.Forms.frmMain.Label4.Text)
                Assert.Equal("Monterey", MyProject.Forms.frmLookup.Label5.Text)
            End Sub)
    End Sub
End Class
