' A plain stand-in for the university's sign-in web service (verify.php).
' Start: mono SignIn.exe <port> <user:password> [<user:password> ...]
' Listens on http://127.0.0.1:<port>/ and answers a GET whose path ends in verify.php
' (query sc, u, p) with four lines of text and a fifth: OK when u and p match an entry
' of the user list, FAIL when not. Runs until killed.
Module SignIn

    Function Main(args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: SignIn.exe <port> <user:password> [<user:password> ...]")
            Return 2
        End If
        Dim users As New Dictionary(Of String, String)()
        For i As Integer = 1 To args.Length - 1
            Dim cut As Integer = args(i).IndexOf(":"c)
            If cut < 0 Then
                Console.Error.WriteLine("not user:password: " & args(i))
                Return 2
            End If
            users(args(i).Substring(0, cut)) = args(i).Substring(cut + 1)
        Next

        Dim prefix As String = "http://127.0.0.1:" & args(0) & "/"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("SignIn listening on " & prefix)
        Console.Out.Flush()

        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context, users)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        Loop
    End Function

    Private Sub Answer(context As HttpListenerContext, users As Dictionary(Of String, String))
        Dim response As HttpListenerResponse = context.Response
        Dim text As String
        If context.Request.HttpMethod = "GET" AndAlso context.Request.Url.AbsolutePath.EndsWith("verify.php") Then
            Dim query As Dictionary(Of String, String) = ParseQuery(context.Request.Url.Query)
            Dim u As String = Nothing
            Dim p As String = Nothing
            Dim known As String = Nothing
            Dim ok As Boolean = query.TryGetValue("u", u) AndAlso query.TryGetValue("p", p) _
                AndAlso users.TryGetValue(u, known) AndAlso known = p
            text = "sign-in service stand-in" & vbLf &
                   "service: " & If(query.ContainsKey("sc"), query("sc"), "") & vbLf &
                   "user: " & If(u, "") & vbLf &
                   "result:" & vbLf &
                   If(ok, "OK", "FAIL") & vbLf
        Else
            response.StatusCode = 404
            text = "not found" & vbLf
        End If
        Dim body As Byte() = Encoding.UTF8.GetBytes(text)
        response.KeepAlive = False
        response.ContentType = "text/plain; charset=utf-8"
        response.ContentLength64 = body.Length
        response.OutputStream.Write(body, 0, body.Length)
        response.OutputStream.Close()
    End Sub

    ' Splits a raw query string (with or without the leading ?) and decodes %XX as UTF-8.
    Private Function ParseQuery(raw As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)()
        For Each part As String In raw.TrimStart("?"c).Split("&"c)
            If part = "" Then Continue For
            Dim cut As Integer = part.IndexOf("="c)
            Dim name As String = If(cut < 0, part, part.Substring(0, cut))
            Dim value As String = If(cut < 0, "", part.Substring(cut + 1))
            result(Decode(name)) = Decode(value)
        Next
        Return result
    End Function

    Private Function Decode(s As String) As String
        Return Uri.UnescapeDataString(s.Replace("+", " "))
    End Function

End Module
