' Stand-in for the four user32.dll window-message functions that the program calls (user32.dll is
' not to be had here). It joins the windows of this process only: a handle is that of an open form
' or control, found with Control.FromHandle.
Imports System.Reflection

Public Module User32
    Private ReadOnly registered As New Dictionary(Of String, Integer)
    Private ReadOnly wndProcMethod As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)

    ''' <summary>The handle of an open form whose title is lpWindowName, or 0.</summary>
    Public Function FindWindow(lpClassName As String, lpWindowName As String) As Integer
        For Each f As Form In Application.OpenForms
            If f.Text = lpWindowName Then Return f.Handle.ToInt32()
        Next
        Return 0
    End Function

    ''' <summary>The same id for the same name, from &amp;HC000 up.</summary>
    Public Function RegisterWindowMessage(lpString As String) As Integer
        SyncLock registered
            If Not registered.ContainsKey(lpString) Then registered.Add(lpString, &HC000 + registered.Count)
            Return registered(lpString)
        End SyncLock
    End Function

    ''' <summary>Queues the message to the window's WndProc; 0 where no window has the handle.</summary>
    Public Function PostMessage(hWnd As Integer, wMsg As Integer, wParam As Integer, lParam As Integer) As Integer
        Return OnWindow(hWnd, False, Sub(target) Deliver(target, wMsg, wParam, lParam))
    End Function

    ''' <summary>Delivers the message at once; WM_SETTEXT (12) sets the control's text.</summary>
    Public Function SendMessage(hWnd As Integer, wMsg As Integer, wParam As Integer, lParam As String) As Integer
        Return OnWindow(hWnd, True, Sub(target) If wMsg = 12 Then target.Text = lParam)
    End Function

    Public Function SendMessage(hWnd As Integer, wMsg As Integer, wParam As Integer, lParam As Integer) As Integer
        Return OnWindow(hWnd, True, Sub(target) Deliver(target, wMsg, wParam, lParam))
    End Function

    ' Runs work on the thread of the window with the handle, at once or queued; 0 where there is none.
    Private Function OnWindow(hWnd As Integer, wait As Boolean, work As Action(Of Control)) As Integer
        Dim target As Control = Control.FromHandle(New IntPtr(hWnd))
        If target Is Nothing OrElse target.IsDisposed Then Return 0
        Dim run As New Action(Sub() If Not target.IsDisposed Then work(target))
        If wait Then target.Invoke(run) Else target.BeginInvoke(run)
        Return 1
    End Function

    Private Sub Deliver(target As Control, wMsg As Integer, wParam As Integer, lParam As Integer)
        Dim m As Message = Message.Create(target.Handle, wMsg, New IntPtr(wParam), New IntPtr(lParam))
        wndProcMethod.Invoke(target, New Object() {m})
    End Sub
End Module
