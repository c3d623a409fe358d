' STAND-IN (stubs/): the vendor's web site, which the program reaches for its update check
' (MainForm.checkForUpdate reads .../SDAV13/InnoSetup/Version.txt) and the setup download
' (MainForm_FormClosing opens .../SDAV13/InnoSetup/SDAV13Setup.exe). The site can't be had here.
' The program's address stays as it is: Mono's WebClient honours http_proxy, so with
' http_proxy=http://127.0.0.1:PORT its requests come here.
' Usage: mono WebSite.exe [version to serve, default 13.0.0.0] [port, default 8080]
Imports System.Net
Imports System.Text

Module WebSite

    Sub Main(args As String())
        Dim version As String = If(args.Length > 0, args(0), "13.0.0.0")
        Dim port As String = If(args.Length > 1, args(1), "8080")
        Dim listener As New HttpListener
        ' The requests that come through the proxy setting name the vendor's host, which only a wildcard
        ' prefix matches.
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Console.WriteLine("Web site stand-in on port " & port & ", serving version " & version)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim path As String = context.Request.Url.AbsolutePath
            Dim body As Byte()
            If path.EndsWith("/SDAV13/InnoSetup/Version.txt") Then
                body = Encoding.ASCII.GetBytes(version)
                context.Response.ContentType = "text/plain"
            ElseIf path.EndsWith("/SDAV13/InnoSetup/SDAV13Setup.exe") Then
                body = Encoding.ASCII.GetBytes("Seismograph Data Analysis V13 setup " & version & " (stand-in download)" & vbCrLf)
                context.Response.ContentType = "application/octet-stream"
            Else
                body = Encoding.ASCII.GetBytes("Not found")
                context.Response.StatusCode = 404
            End If
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.ToString & " " & context.Response.StatusCode)
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
