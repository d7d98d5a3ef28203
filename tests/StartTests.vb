Imports LookupHamCall.My

' Start, setup, options and moving the strip, without Logger32.
Public Class StartTests

    <Fact>
    Sub StartWithoutCredentialsAsksForThemAtTheSavedLocation()
        ' The options set Location before frmMain is shown, so the first assert checks that the
        ' window opens at the saved point.
        StartMain("", "", Sub() MySettings.Default.Location = New Point(120, 80))
        Run(Sub()
                Dim main = MyProject.Forms.frmMain
                Assert.Equal(New Point(120, 80), main.Location)
                ' With an empty account, the status asks for it and frmSetup opens at start.
                Assert.Equal("Check Callsign/PW for HamCall", main.Label4.Text)
                Assert.True(MyProject.Forms.frmSetup.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub StartWithCredentialsRestoresTheChecksAndShowsTheLookupWindow()
        StartMain("N0CALL", "secret", Sub()
                                          MySettings.Default.AlwaysShowLookupWindow = True
                                          MySettings.Default.IOTA = True
                                      End Sub)
        Run(Sub()
                Dim main = MyProject.Forms.frmMain
                ' With an account, the status stays empty and only the saved checks are restored:
                ' IOTA on, name off.
                Assert.Equal("", main.Label4.Text)
                Assert.True(main.IOTAToolStripMenuItem.Checked)
                Assert.False(main.NameToolStripMenuItem.Checked)
                ' AlwaysShowLookupWindow opens the lookup window at start, and userName comes from
                ' the saved callsign.
                Assert.True(MyProject.Forms.frmLookup.Visible)
                Assert.Equal("N0CALL", userName)
            End Sub)
    End Sub

    <Fact>
    Sub SetupKeepsTheAccountForTheNextStart()
        StartMain("", "")
        Run(Sub()
                MyProject.Forms.frmMain.SetupToolStripMenuItem.PerformClick()
                Dim setup = MyProject.Forms.frmSetup
                setup.TextBox1.Text = "K1SET"
                setup.TextBox2.Text = "pw2"
                setup.Button1.PerformClick()
                Assert.False(setup.Visible)
                Assert.Equal("K1SET", userName)
                Assert.Equal("pw2", passWord)
                ' Save then Reload shows that the account was written to the settings, not only to
                ' the module fields.
                MySettings.Default.Save()
                MySettings.Default.Reload()
                Assert.Equal("K1SET", MySettings.Default.HamCallCallsign)
                Assert.Equal("pw2", MySettings.Default.HamCallPassword)
                ' Closing disposes frmMain, so the next MyProject.Forms.frmMain is a new form.
                ' Clearing userName shows that its start reads the account back from the settings.
                MyProject.Forms.frmMain.Close()
                userName = ""
                MyProject.Forms.frmMain.Show()
                Assert.Equal("K1SET", userName)
                Assert.Equal("pw2", passWord)
                Assert.NotEqual("Check Callsign/PW for HamCall", MyProject.Forms.frmMain.Label4.Text)
            End Sub)
    End Sub

    <Fact>
    Sub OptionsAreSavedOnCloseAndRestoredAtTheNextStart()
        StartMain("N0CALL", "secret")
        Run(Sub()
                Dim main = MyProject.Forms.frmMain
                main.AutoTransferToolStripMenuItem.Checked = True
                main.GridsquareToolStripMenuItem.Checked = True
                main.OverWriteOnLogbookUpdateToolStripMenuItem.Checked = True
                ' Label6 closes the program, and the options are saved on that close. main is
                ' fetched again below because the disposed default form is replaced by a new one.
                Raise(main.Label6, "OnClick", EventArgs.Empty)
                Assert.True(main.IsDisposed)
                MySettings.Default.Save()
                MySettings.Default.Reload()
                Assert.True(MySettings.Default.AutoTransfer)
                Assert.False(MySettings.Default.hisName)
                main = MyProject.Forms.frmMain
                main.Show()
                Assert.True(main.AutoTransferToolStripMenuItem.Checked)
                Assert.True(main.GridsquareToolStripMenuItem.Checked)
                Assert.True(main.OverWriteOnLogbookUpdateToolStripMenuItem.Checked)
                Assert.False(main.QTHToolStripMenuItem.Checked)
            End Sub)
    End Sub

    <Fact>
    Sub DraggingTheTitleOrTheBodyWithTheLeftButtonMovesTheStrip()
        StartMain("", "", Sub() MySettings.Default.Location = New Point(100, 100))
        Run(Sub()
                Dim main = MyProject.Forms.frmMain
                ' Pressing at (10,5) and moving to (30,15) moves the strip by (20,10), from
                ' (100,100) to (120,110).
                Raise(main.Label5, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
                Raise(main.Label5, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 30, 15, 0))
                Assert.Equal(New Point(120, 110), main.Location)
                ' A move with the right button held does not drag.
                Raise(main, "OnMouseMove", New MouseEventArgs(MouseButtons.Right, 0, 50, 50, 0))
                Assert.Equal(New Point(120, 110), main.Location)
                Raise(main, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                ' Dragging the form body works too: from a press at (0,0), a move to (-20,0)
                ' shifts it 20 left, to (100,110).
                Raise(main, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, -20, 0, 0))
                Assert.Equal(New Point(100, 110), main.Location)
                ' The new location is saved in the settings as the strip moves.
                Assert.Equal(New Point(100, 110), MySettings.Default.Location)
            End Sub)
    End Sub
End Class
