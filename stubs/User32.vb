' Stand-in for the four user32.dll window-message functions that the program declares (user32.dll is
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
        Dim target As Control = Control.FromHandle(New IntPtr(hWnd))
        If target Is Nothing OrElse target.IsDisposed Then Return 0
        target.BeginInvoke(New Action(Sub() Deliver(target, wMsg, wParam, lParam)))
        Return 1
    End Function

    ''' <summary>Delivers the message at once; WM_SETTEXT (12) sets the control's text.</summary>
    Public Function SendMessage(hWnd As Integer, wMsg As Integer, wParam As Integer, lParam As String) As Integer
        Dim target As Control = Control.FromHandle(New IntPtr(hWnd))
        If target Is Nothing OrElse target.IsDisposed Then Return 0
        If wMsg = 12 Then target.Invoke(New Action(Sub() target.Text = lParam))
        Return 1
    End Function

    Public Function SendMessage(hWnd As Integer, wMsg As Integer, wParam As Integer, lParam As Integer) As Integer
        Dim target As Control = Control.FromHandle(New IntPtr(hWnd))
        If target Is Nothing OrElse target.IsDisposed Then Return 0
        target.Invoke(New Action(Sub() Deliver(target, wMsg, wParam, lParam)))
        Return 1
    End Function

    Private Sub Deliver(target As Control, wMsg As Integer, wParam As Integer, lParam As Integer)
        If target.IsDisposed Then Return
        Dim m As Message = Message.Create(target.Handle, wMsg, New IntPtr(wParam), New IntPtr(lParam))
        wndProcMethod.Invoke(target, New Object() {m})
    End Sub
End Module
