' Stand-in for the maker's web server, so that Secret Disk's framework windows can be run and
' tested on this machine. It answers on http://127.0.0.1:PORT/ until it is stopped:
'   /license    the licence check: always refuses ("INVALID")
'   /update     the newest version: the text of VERSION_FILE
'   /subscribe  appends the address in "email" to SUBSCRIBERS_FILE and says that it was taken
' Start: mono WebServer.exe PORT VERSION_FILE SUBSCRIBERS_FILE
Module WebServer

    Sub Main(args() As String)
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim answer As String = ""
            Select Case context.Request.Url.AbsolutePath
                Case "/license"
                    answer = "INVALID"
                Case "/update"
                    answer = IO.File.ReadAllText(args(1)).Trim
                Case "/subscribe"
                    IO.File.AppendAllText(args(2), context.Request.QueryString("email") & vbLf)
                    answer = "Subscribed: " & context.Request.QueryString("email")
                Case Else
                    context.Response.StatusCode = 404
            End Select
            Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(answer)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
