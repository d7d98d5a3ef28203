' Stand-in for the HamCall callbook service: serves GET /call on 127.0.0.1 with the raw lookup that
' the program parses. The callbook is callbook.txt beside this program; the one account is given on
' the command line: HamCall.exe PORT CALLSIGN PASSWORD
Imports System.IO
Imports System.Net
Imports System.Text

Public Module HamCall
    ' The delimiter before each field of a record, in the order of callbook.txt's columns.
    Private ReadOnly delimiters() As Integer = {184, 186, 188, 189, 191, 192, 193, 198, 202, 204, 208, 218}

    Public Sub Main(args() As String)
        Dim callbook As New Dictionary(Of String, String())
        For Each line In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "callbook.txt")).Skip(1)
            Dim fields() As String = line.Split("|"c)
            callbook(fields(0).ToUpperInvariant()) = fields
        Next
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("HamCall stand-in on http://127.0.0.1:" & args(0) & "/call")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim query = context.Request.QueryString
            Dim callsign As String = UCase(query("callsign"))
            Dim reply As String
            If context.Request.Url.AbsolutePath <> "/call" Then
                context.Response.StatusCode = 404
                reply = "no such page"
            ElseIf query("username") <> args(1) OrElse query("password") <> args(2) Then
                reply = "ERROR: login failed for " & query("username")
            ElseIf Not callbook.ContainsKey(callsign) Then
                reply = callsign & " NOT FOUND"
            Else
                Dim fields() As String = callbook(callsign)
                Dim raw As New StringBuilder()
                For i = 0 To delimiters.Length - 1
                    raw.Append(ChrW(delimiters(i))).Append(fields(i + 1))
                Next
                reply = raw.ToString()
            End If
            Dim body() As Byte = Encoding.UTF8.GetBytes(reply)
            context.Response.ContentType = "text/plain; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
