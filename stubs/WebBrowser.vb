' Stand-in for the browser control (Mono's WebBrowser has no engine here). Navigate fetches the URL
' over HTTP off the form's thread and raises DocumentCompleted on it; Document.Body.InnerHtml is the
' reply's body. HAMCALL_URL, such as http://127.0.0.1:8073, takes the place of the URL's scheme,
' host and port, so that a lookup reaches the HamCall stand-in server on this machine.
Imports System.Net

Namespace Global.System.Windows.Forms

    Public Class WebBrowser
        Inherits Control

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

        Public ReadOnly Property Document As New HtmlPage

        Public Sub Navigate(urlString As String)
            Dim url As New Uri(urlString)
            Dim base As String = Environment.GetEnvironmentVariable("HAMCALL_URL")
            If Not String.IsNullOrEmpty(base) Then url = New Uri(New Uri(base), url.PathAndQuery)
            Dim client As New WebClient With {.Encoding = Global.System.Text.Encoding.UTF8}
            AddHandler client.DownloadStringCompleted,
                Sub(sender, e)
                    If e.Error IsNot Nothing Then Return
                    Document.Body.InnerHtml = e.Result
                    RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(url))
                End Sub
            client.DownloadStringAsync(url)
        End Sub

        Public Class HtmlPage
            Public ReadOnly Property Body As New HtmlBody
        End Class

        Public Class HtmlBody
            Public Property InnerHtml As String = ""
        End Class
    End Class
End Namespace
