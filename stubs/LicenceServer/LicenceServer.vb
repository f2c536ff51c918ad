' Stand-in for the program's licence server, which cannot be had here (stubs/). A console program on
' HttpListener at the address of the program's URL setting (http://127.0.0.1:18087/, or the first argument).
' It answers date.php with the current Unix time and refuses every licence request: activate.php,
' validate.php, trial.php and deactivate.php answer "o" (refused), version.php answers 403.
Module LicenceServer
    Sub Main(args As String())
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:18087/"))
        listener.Start()
        Do
            Dim ctx = listener.GetContext()
            Dim page = ctx.Request.Url.AbsolutePath
            Dim answer = "o"
            If page.EndsWith("/date.php") Then
                answer = DateTimeOffset.UtcNow.ToUnixTimeSeconds().ToString()
            ElseIf page.EndsWith("/version.php") Then
                ctx.Response.StatusCode = 403
                answer = "refused"
            End If
            Dim bytes = Text.Encoding.ASCII.GetBytes(answer)
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub
End Module
