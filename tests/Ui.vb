Imports System.Reflection
Imports System.Threading
Imports LookupHamCall.My
Imports Logger32

' The forms of the program belong to one thread with a message loop, as in the program itself;
' the tests run their steps on it and wait for what the messages bring.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui
    Private ReadOnly pump As Control = StartPump()

    Private Function StartPump() As Control
        Dim made As New ManualResetEvent(False)
        Dim c As Control = Nothing
        Dim t As New Thread(Sub()
                                c = New Control()
                                c.CreateControl()
                                made.Set()
                                System.Windows.Forms.Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        made.WaitOne()
        Return c
    End Function

    Sub Run(action As Action)
        pump.Invoke(action)
    End Sub

    Function Run(Of T)(f As Func(Of T)) As T
        Return CType(pump.Invoke(f), T)
    End Function

    Sub WaitUntil(condition As Func(Of Boolean), what As String, Optional seconds As Integer = 10)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until Run(condition)
            If Now > until Then Assert.Fail("timed out waiting for " & what)
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Closes every window, sets the account and options, and starts frmMain as the program does.</summary>
    Sub StartMain(user As String, password As String, Optional options As Action = Nothing)
        Run(Sub()
                For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
                    f.Close()
                Next
                ' A new start makes new forms, as a new process would.
                MyProject.Forms.frmSetup = Nothing
                MyProject.Forms.frmLookup = Nothing
                MyProject.Forms.frmMain = Nothing
                Connected = False
                Logger32TextBoxhWnd = 0
                strCall = ""
                logbookUpdate = False
                posCallUpdate = 0
                MySettings.Default.Reset()
                MySettings.Default.HamCallCallsign = user
                MySettings.Default.HamCallPassword = password
                If options IsNot Nothing Then options()
                MyProject.Forms.frmMain.Show()
            End Sub)
    End Sub

    ''' <summary>Opens the Logger32 stand-in and waits for the program to connect to it.</summary>
    Function StartLogger32(Optional reject As Boolean = False) As frmLogger32
        Dim logger As frmLogger32 = Run(Function()
                                            Dim l As New frmLogger32()
                                            l.chkReject.Checked = reject
                                            l.Show()
                                            Return l
                                        End Function)
        If Not reject Then WaitUntil(Function() Logger32TextBoxhWnd = logger.txtTransfer.Handle.ToInt32(), "the connect handshake")
        Return logger
    End Function

    ''' <summary>Raises a protected event method of a control, as a click or a drag would.</summary>
    Sub Raise(target As Control, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub
End Module
