' Connects this form to the Logger32 window through registered window messages, takes call signs
' from the ADIF text that arrives in RichTextBox1, looks them up on a web service inside
' WebBrowser1, and shows the parsed fields on frmLookup. Timer_Tick finds the window and tries up
' to five registered message names in turn, with WndProc reporting each rejection, until one is
' accepted. On acceptance the form posts RichTextBox1's handle and starts the one-shot Timer2. A
' lookup runs Search, and WebBrowser1_DocumentCompleted then parses the reply into shared string
' fields and builds ADIF fragments, which TransferAll sends to the text box whose handle WndProc
' received. Menu check states are restored in frmMain_Load and saved back in frmMain_FormClosed
' through My.Settings.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ApplicationServices
Imports System
Public Class frmMain

    ''' <summary>
    ''' Pointer offset inside the pressed control at the last left-button press; Label5_MouseMove
    ''' subtracts it from later positions to move the form.
    ''' </summary>
    Dim mousePoint As Point

    ''' <summary>
    ''' Only messages whose number equals L32Msg, the registered message used for the current
    ''' connection, are decoded; WParam selects the meaning and LParam carries the value, and every
    ''' message still reaches MyBase.WndProc.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The WndProc procedure intercept all Window Messages sent to the Form

        If m.Msg = L32Msg Then
            Select Case m.WParam
                Case 0
                    ' Respond received from Logger32 to connect request
                    Label2.Text = Label2.Text & vbCrLf & "Logger32 replied with " & CInt(m.LParam)
                    ' A zero LParam is a rejection: Connected stays False and Timer restarts with
                    ' the short rejectRetry interval, so its next tick tries the next registered
                    ' message name.
                    If m.LParam = 0 Then
                        Connected = False
                        Timer.Interval = rejectRetry
                        Timer.Enabled = True
                    Else
                        ' After acceptance, RichTextBox1's handle is posted with code 2, and
                        ' RichTextBox1_TextChanged parses that box's text; codes 3 and 29 follow,
                        ' and Timer2 fires once to look up any call already held.
                        Connected = True
                        Label2.BackColor = Color.LightGreen
                        PostMessage(L32hWnd, L32Msg, 2, RichTextBox1.Handle)
                        PostMessage(L32hWnd, L32Msg, 3, 0)
                        PostMessage(L32hWnd, L32Msg, 29, 0)
                        Timer2.Enabled = True
                    End If
                Case 1
                    ' Disconnect request
                Case 3
                    ' This is Logger32's TextBox Handle
                    Logger32TextBoxhWnd = m.LParam
                Case 99
                    RadioInUse = "Using Radio " & CInt(m.LParam)
                Case 100
                    ' used only by WinLink
                Case 101
                    ' No radio selected in Logger32Interface
                Case 105
                    Label3.Text = "Received message 105"
                Case 109
                    ' Search uses whatever strCall holds at this moment. A plain <CALL:> record
                    ' only stores the call in RichTextBox1_TextChanged, so its lookup waits for a
                    ' later call to Search such as this one.
                    Search()
            End Select

        End If


        ' Don't forget to let the Form do its default event processing!
        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' The condition uses And, so both parts are evaluated. Text goes out only when sndText is not
    ''' empty and a handle has arrived with code 3, but AppActivate brings the Logger32 window to
    ''' the front either way.
    ''' </summary>
    Private Sub Command1_Click(eventSender As Object, eventArgs As EventArgs) Handles Command1.Click
        ' Sends the data in the TextBox sndText to Logger32

        If Len(sndText.Text) > 0 And Logger32TextBoxhWnd <> 0 Then SendMessage(Logger32TextBoxhWnd, 12, 0, sndText.Text)
        AppActivate("Logger32")
        Return

    End Sub

    Private Sub Command2_Click(eventSender As Object, eventArgs As EventArgs) Handles Command2.Click
        ' Raise the Interlock via sending message

        PostMessage(L32hWnd, L32Msg, 25, 1) ' Test Interlock
        PostMessage(L32hWnd, L32Msg, 26, 1) ' Test Interlock

        AppActivate("Logger32")
        Return

    End Sub
    ''' <summary>
    ''' Code 12 here and code 11 in Command4_Click are posted without waiting for any reply, and
    ''' focus then moves to the Logger32 window.
    ''' </summary>
    Private Sub Command3_Click(eventSender As Object, eventArgs As EventArgs) Handles Command3.Click
        ' L32 assume Radio Control
        PostMessage(L32hWnd, L32Msg, 12, 0)

        AppActivate("Logger32")
        Return


    End Sub
    Private Sub Command4_Click(eventSender As Object, eventArgs As EventArgs) Handles Command4.Click
        ' L32 release Radio Control


        PostMessage(L32hWnd, L32Msg, 11, 0)
        AppActivate("Logger32")
        Return

    End Sub


    Private Sub Command5_Click(eventSender As Object, eventArgs As EventArgs) Handles Command5.Click
        ' Lower the Interlock via sending message

        PostMessage(L32hWnd, L32Msg, 25, 0) ' Test Interlock
        PostMessage(L32hWnd, L32Msg, 26, 0) ' Test Interlock
        AppActivate("Logger32")
        Return

    End Sub
    Private Sub frmMain_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' GhW must hold this form's handle before connecting starts, because Timer_Tick sends it
        ' as the LParam of every connect request.
        GhW = Handle
        Timer.Enabled = False
        ' Both values are Timer intervals in milliseconds. Timer_Tick tells the window search
        ' apart from the retry phase only by comparing Timer.Interval with isLogger32There, so the
        ' two values must stay different.
        rejectRetry = 200
        isLogger32There = 5000
        connectToLogger32()
        ' Credentials come from frmSetup's text boxes. If either is empty, setup is shown and this
        ' run skips restoring the menu states, showing the lookup window and starting Timer1.
        userName = frmSetup.TextBox1.Text
        passWord = frmSetup.TextBox2.Text
        If userName = "" Or passWord = "" Then
            Label4.Text = "Check Callsign/PW for HamCall"
            frmSetup.Show()
        Else
            AutoTransferToolStripMenuItem.Checked = My.Settings.AutoTransfer
            NameToolStripMenuItem.Checked = My.Settings.hisName
            QTHToolStripMenuItem.Checked = My.Settings.hisQTH
            StateToolStripMenuItem.Checked = My.Settings.USState
            CountyToolStripMenuItem.Checked = My.Settings.USCounty
            GridsquareToolStripMenuItem.Checked = My.Settings.Gridsquare
            IOTAToolStripMenuItem.Checked = My.Settings.IOTA
            OverWriteOnLogbookUpdateToolStripMenuItem.Checked = My.Settings.OverWrite
            AlwaysShowLookupWindowToolStripMenuItem.Checked = My.Settings.AlwaysShowLookupWindow
            If AlwaysShowLookupWindowToolStripMenuItem.Checked Then
                frmLookup.Show()
            End If
            found = False
            logbookUpdate = False
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub frmMain_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Code 4 goes out only after an accepted handshake. SendMessage waits until the message is
        ' processed, unlike the PostMessage calls elsewhere.
        If Connected Then

            ' Send a message to Logger32 and tell it that this program is unloading
            SendMessage(L32hWnd, L32Msg, 4, 0)
        End If

        ' These lines mirror the restore in frmMain_Load, so a new menu option needs a line in
        ' both places and a matching My.Settings entry.
        My.Settings.AlwaysShowLookupWindow = AlwaysShowLookupWindowToolStripMenuItem.Checked
        My.Settings.AutoTransfer = AutoTransferToolStripMenuItem.Checked
        My.Settings.hisName = NameToolStripMenuItem.Checked
        My.Settings.hisQTH = QTHToolStripMenuItem.Checked
        My.Settings.USState = StateToolStripMenuItem.Checked
        My.Settings.USCounty = CountyToolStripMenuItem.Checked
        My.Settings.Gridsquare = GridsquareToolStripMenuItem.Checked
        My.Settings.IOTA = IOTAToolStripMenuItem.Checked
        My.Settings.OverWrite = OverWriteOnLogbookUpdateToolStripMenuItem.Checked

    End Sub

    Private Sub TextBox_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TextBox.TextChanged
        ' Called when received data from Logger32 is added to the TextBox, thus keep the cursor
        ' at the last char in the TextBox to invoke text scrolling
        If TextBox.Text <> "" Then
            TextBox.SelectionStart = Len(TextBox.Text)
        End If
    End Sub
    Private Sub Timer_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer.Tick
        ' Occurred every X-amount of seconds (as been set in the Form_Load procedure)

        If Timer.Interval = isLogger32There Then
            ' First we wait and look for Logger32
            '  Find the window
            L32hWnd = FindWindow(vbNullString, "Logger32")
            ' Exit if we are hang
            If L32hWnd = 0 Then
                ' While no window has that title the tick just returns, and the timer keeps
                ' polling at its current interval.
                Exit Sub
            Else
                ' OK! We found Logger32 so try to connect
                Timer.Enabled = False
                ' RegisterWindowMessage returns the same number for the same string in every
                ' process of the session, so both programs agree on L32Msg. The timer stays off
                ' until WndProc restarts it after a rejection.
                L32Msg = RegisterWindowMessage("Logger32 1")
                tBuffer = "Logger32 1"
                PostMessage(L32hWnd, L32Msg, 1, GhW)
            End If
        Else
            ' Each rejection leads to one tick here. The current L32Msg is matched against the
            ' names in turn and the next name is registered and posted with code 1. For example, a
            ' rejection of "Logger32 2" makes this tick try "Logger32 3". A rejection of name 5
            ' ends the attempts with a message box.
            If L32Msg = RegisterWindowMessage("Logger32 1") Then
                ' We are waiting for respond message from Logger32 and establish handshake
                tBuffer = "Logger32 2"
                L32Msg = RegisterWindowMessage("Logger32 2")
                PostMessage(L32hWnd, L32Msg, 1, GhW)

            ElseIf L32Msg = RegisterWindowMessage("Logger32 2") Then
                ' We are waiting for respond message from Logger32 and establish handshake
                tBuffer = "Logger32 3"
                L32Msg = RegisterWindowMessage("Logger32 3")
                PostMessage(L32hWnd, L32Msg, 1, GhW)

            ElseIf L32Msg = RegisterWindowMessage("Logger32 3") Then
                ' We are waiting for respond message from Logger32 and establish handshake
                tBuffer = "Logger32 4"
                L32Msg = RegisterWindowMessage("Logger32 4")
                PostMessage(L32hWnd, L32Msg, 1, GhW)

            ElseIf L32Msg = RegisterWindowMessage("Logger32 4") Then
                ' We are waiting for respond message from Logger32 and establish handshake
                tBuffer = "Logger32 5"
                L32Msg = RegisterWindowMessage("Logger32 5")
                PostMessage(L32hWnd, L32Msg, 1, GhW)

            ElseIf L32Msg = RegisterWindowMessage("Logger32 5") Then
                ' We are waiting for respond message from Logger32 and establish handshake
                Timer.Enabled = False
                MsgBox("Unable to connect to Logger32.  I tried 5 different registered messages and all were rejected", vbOKOnly, "Too busy")
            End If
            ' Disable timer
            Timer.Enabled = False
        End If

    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        If RichTextBox1.Text <> "" Then
            RichTextBox1.SelectionStart = Len(RichTextBox1.Text)
            ' A lone "<EOR>" clears the lookup only when the previous text was not an update.
            ' posCallUpdate still holds its value from the last change, because it is recomputed
            ' below this check. During an update the method returns and the shown lookup stays.
            If RichTextBox1.Text = "<EOR>" Then
                If posCallUpdate = 0 Then
                    Label4.Text = "waiting for lookup"
                    TextBox1.Text = ""
                    allClear()
                    ' The lookup window closes here unless the always-show option is checked.
                    If AlwaysShowLookupWindowToolStripMenuItem.Checked = False Then
                        frmLookup.Close()
                    End If
                Else
                    Exit Sub
                End If

            End If
            ' InStr returns 0 when a tag is absent. The plain <CALL:> tag is tested first, so text
            ' holding both tags is handled as a plain call.
            posCall = InStr(RichTextBox1.Text, "<CALL:")
            posCallUpdate = InStr(RichTextBox1.Text, "<APP_QSO_UPDATE:")
            If posCall <> 0 Then
                ' A plain call ends an earlier update: its lookup is transferred as usual again.
                logbookUpdate = False
                ' The tag must start the text, and the character after the digits decides the
                ' length width. For "<CALL:5>W1XYZ", ">" sits at position 8, so length 5 comes
                ' from position 7 and the call is read from 9, giving "W1XYZ". "<CALL:10>" reads
                ' "10" from positions 7 and 8 and starts at 10. If the tag is elsewhere, strCall
                ' keeps its previous value and no lookup starts here.
                If Mid(RichTextBox1.Text, 1, 6) = "<CALL:" Then
                    If Mid(RichTextBox1.Text, 8, 1) = ">" Then
                        lenCall = Val(Mid(RichTextBox1.Text, 7, 1))
                        posCall = 9
                        strCall = Mid(RichTextBox1.Text, posCall, lenCall)
                    Else
                        lenCall = Val(Mid(RichTextBox1.Text, 7, 2))
                        posCall = 10
                        strCall = Mid(RichTextBox1.Text, posCall, lenCall)
                    End If
                End If
            ElseIf posCallUpdate <> 0 Then
                ' "<APP_QSO_UPDATE:" is 16 characters, so the same scheme shifts by ten.
                ' "<APP_QSO_UPDATE:4>K1AB" reads length 4 from position 17 and the call from 19,
                ' and a two-digit length starts at 20. logbookUpdate stays True, which stops
                ' DocumentCompleted from transferring automatically.
                logbookUpdate = True
                If Mid(RichTextBox1.Text, 1, 16) = "<APP_QSO_UPDATE:" Then
                    If Mid(RichTextBox1.Text, 18, 1) = ">" Then
                        lenCall = Val(Mid(RichTextBox1.Text, 17, 1))
                        posCall = 19
                        strCall = Mid(RichTextBox1.Text, posCall, lenCall)
                    Else
                        lenCall = Val(Mid(RichTextBox1.Text, 17, 2))
                        posCall = 20
                        strCall = Mid(RichTextBox1.Text, posCall, lenCall)
                    End If
                    frmLookup.Label2.Enabled = True
                    frmLookup.Label2.BackColor = Color.LightGreen

                End If
                ' Unlike a plain call, an update starts its lookup at once. That happens even when
                ' the tag was not at the start and strCall still holds the earlier call.
                frmLookup.Label1.Text = strCall
                Search()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fragments are rebuilt only when their field and menu option are both set. Without this
    ''' reset, a fragment left from the previous call would be sent along with the next one.
    ''' </summary>
    Sub allClear()
        strFirstname = ""
        strFullname = ""
        strQTH = ""
        strCity = ""
        strState = ""
        strCounty = ""
        strCountry = ""
        strGrid = ""
        strIOTA = ""
        strQSLMgr = ""
        strOtherCall = ""
        adifName = ""
        adifQTH = ""
        adifState = ""
        adifCNTY = ""
        adifGrid = ""
        adifIOTA = ""
        With frmLookup
            .Label1.Text = ""
            .Label4.Text = ""
            .Label5.Text = ""
            .Label6.Text = ""
            .Label7.Text = ""
            .Label8.Text = ""
            .Label9.Text = ""
            .Label10.Text = ""
            .Label11.Text = ""
            .Label13.Text = ""
            .Label18.Text = ""
        End With

    End Sub
    ''' <summary>
    ''' Clears only the parsed strings, leaving the ADIF fragments and the frmLookup labels as they
    ''' are.
    ''' </summary>
    Sub allClear_2()
        strFirstname = ""
        strFullname = ""
        strQTH = ""
        strCity = ""
        strState = ""
        strCounty = ""
        strCountry = ""
        strGrid = ""
        strIOTA = ""
        strQSLMgr = ""
        strOtherCall = ""
    End Sub

    ''' <summary>
    ''' Clearing first means an error or "not found" reply leaves empty fields. Uri.EscapeDataString
    ''' keeps characters such as &amp; or spaces in the name, password or call from breaking the
    ''' query string. The reply arrives later in WebBrowser1_DocumentCompleted.
    ''' </summary>
    Private Sub Search()
        allClear()
        Label4.Text = "Searching....QRX"
        WebBrowser1.Navigate("https://hamcall.net/call?username=" & Uri.EscapeDataString(userName) & "&password=" & Uri.EscapeDataString(passWord) & "&rawlookup=1&callsign=" & Uri.EscapeDataString(strCall) & "&PROGRAM=Logger32")

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' A nonzero InStr result counts as True. "ERROR" is checked first, so a reply holding both
        ' words is reported as a login error.
        TextBox1.Text = WebBrowser1.Document.Body.InnerHtml
        If InStr(TextBox1.Text, "ERROR") Then
            Label4.Text = "Log in error or expired"
            Label4.ForeColor = Color.Red
            Exit Sub
        End If
        If InStr(TextBox1.Text, "NOT FOUND") Then
            Label4.Text = strCall & " not found"
            Exit Sub
        End If
        found = True
        If logbookUpdate = True Then
            frmLookup.Label1.Enabled = True
            frmLookup.Label1.BackColor = Color.FromArgb(192, 192, 255)
        End If
        ' Each field starts right after its marker character and ends at the first of the next ten
        ' character codes found anywhere in the reply. Codes are tried in rising order, not by
        ' position. With Chr(184) at 20 and Chr(185) at 31, strFirstname takes 31 - 20 - 1 = 10
        ' characters from 21. A missing start marker leaves the field unchanged.
        ascii = 184
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strFirstname = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If

        ascii = 186
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strFullname = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
            ' Only the first space-separated word is kept, so "first second" becomes "first".
            Dim splitName() As String = Split(strFullname, " ")
            strFullname = splitName(0)
        End If

        ascii = 188
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strAddr1 = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If
        ascii = 189
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strCountry = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If

        ascii = 191
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strCity = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If

        ascii = 192
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strState = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If

        ascii = 193
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strZIP = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If
        ascii = 198
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strCounty = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If
        ascii = 202
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strGrid = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If

        ascii = 204
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strOtherCall = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If

        ascii = 208
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            For i = 1 To 10
                posTo = InStr(TextBox1.Text, Chr(ascii + i))
                If posTo <> 0 Then
                    strQSLMgr = Mid(TextBox1.Text, posfrom + 1, posTo - posfrom - 1)
                    Exit For
                End If
            Next i
        End If

        ' This field has no end marker. It is the six characters after its marker, or fewer when
        ' the reply ends sooner.
        ascii = 218
        posfrom = InStr(TextBox1.Text, Chr(ascii))
        If posfrom <> 0 Then
            strIOTA = Mid(TextBox1.Text, posfrom + 1, 6)
        Else
            strIOTA = ""
        End If
        ' For "USA" the name is the first name and QTH the city. Otherwise the full name's first
        ' word is used, the text after the 192 marker becomes QTH, and state and county are
        ' cleared so no STATE or CNTY fragment gets built.
        If strCountry = "USA" Then
            strName = strFirstname
            strQTH = strCity
        Else
            strName = strFullname
            strQTH = strState
            strState = ""
            strCounty = ""
        End If
        With frmLookup
            .Label4.Text = strName
            .Label5.Text = strQTH
            .Label6.Text = strState
            .Label7.Text = strCounty
            .Label8.Text = strCountry
            .Label9.Text = strGrid
            .Label10.Text = strIOTA
            .Label11.Text = strQSLMgr
            .Label13.Text = strOtherCall
        End With
        Label4.Text = strCall & " found"
        found = False
        frmLookup.Label1.Text = strCall
        frmLookup.Show()
        ' Str adds a leading space before a non-negative number, so a 4-character name yields
        ' "<NAME: 4>" followed by the name. NAME and QTH are read back from labels set just above.
        If NameToolStripMenuItem.Checked And frmLookup.Label4.Text <> "" Then
            adifName = "<NAME:" & Str(Len(frmLookup.Label4.Text)) & ">" & frmLookup.Label4.Text
        End If
        If QTHToolStripMenuItem.Checked And frmLookup.Label5.Text <> "" Then
            adifQTH = "<QTH:" & Str(Len(frmLookup.Label5.Text)) & ">" & frmLookup.Label5.Text
        End If
        If StateToolStripMenuItem.Checked And strState <> "" Then
            adifState = "<STATE:" & Str(Len(strState)) & ">" & strState
        End If
        If CountyToolStripMenuItem.Checked And strCounty <> "" Then
            adifCNTY = "<CNTY:" & Str(Len(strCounty)) & ">" & strCounty
        End If
        If GridsquareToolStripMenuItem.Checked And strGrid <> "" Then
            adifGrid = "<GRIDSQUARE:" & Str(Len(strGrid)) & ">" & strGrid
        End If
        If IOTAToolStripMenuItem.Checked And strIOTA <> "" Then
            adifIOTA = "<IOTA:" & Str(Len(strIOTA)) & ">" & strIOTA
        End If

        ' Only plain calls are transferred automatically. An update is shown but not sent, and
        ' focus then returns to the Logger32 window.
        If AutoTransferToolStripMenuItem.Checked And logbookUpdate = False Then
            TransferAll()
        End If
        AppActivate("Logger32")
    End Sub

    Private Sub SetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupToolStripMenuItem.Click
        frmSetup.Show()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Handles both the label and the form, so e.X and e.Y are relative to whichever control was
    ''' pressed.
    ''' </summary>
    Private Sub Label5_MouseDown(sender As Object, e As MouseEventArgs) Handles Label5.MouseDown, MyBase.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Moving by the difference from the stored press point keeps the same spot under the pointer
    ''' while the left button stays down.
    ''' </summary>
    Private Sub Label5_MouseMove(sender As Object, e As MouseEventArgs) Handles Label5.MouseMove, MyBase.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Me.Left += e.X - mousePoint.X
            Me.Top += e.Y - mousePoint.Y
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    ''' <summary>
    ''' The timer disables itself first so it fires once per connection. It looks up a call only if
    ''' one was already parsed.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        If strCall <> "" Then
            Search()
        End If
    End Sub

    Sub CreateADIF()

        ' Fragments join in a fixed order, and empty ones add nothing. When no fragment was built,
        ' sendADIF is empty and TransferAll sends nothing.
        sendADIF = adifName & adifQTH & adifState & adifCNTY & adifGrid & adifIOTA
    End Sub

    Sub TransferAll()
        CreateADIF()
        ' Uses the same handle and message code as Command1_Click, but does not activate the
        ' Logger32 window itself.
        If Len(sendADIF) > 0 And Logger32TextBoxhWnd <> 0 Then SendMessage(Logger32TextBoxhWnd, 12, 0, sendADIF)
        Return

    End Sub

End Class
