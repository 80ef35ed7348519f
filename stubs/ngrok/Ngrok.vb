' Stand-in for ngrok, the outside program whose tunnel service can't be had here. The build puts
' it into LocalTunnel/bin/Debug as ngrok.exe when not building on Windows.
'   ngrok http PORT        keeps running and answers GET http://localhost:4040/api/tunnels with one
'                          https tunnel to http://localhost:PORT, in ngrok's local API format.
'   ngrok authtoken TOKEN  saves "authtoken: TOKEN" to %USERPROFILE%\.ngrok2\ngrok.yml.
Module Ngrok

	Sub Main(args As String())
		If args(0) = "authtoken" Then
			Dim ordner As String = Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), ".ngrok2")
			Directory.CreateDirectory(ordner)
			File.WriteAllText(Path.Combine(ordner, "ngrok.yml"), "authtoken: " & args(1) & vbLf)
		ElseIf args(0) = "http" Then
			Dim tunnel As String = "{""name"":""command_line"",""public_url"":""https://" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".ngrok.io"",""proto"":""https"",""config"":{""addr"":""http://localhost:" & args(1) & """}}"
			Dim antwort As Byte() = Encoding.UTF8.GetBytes("{""tunnels"":[" & tunnel & "],""uri"":""/api/tunnels""}" & vbLf)
			Dim listener As New HttpListener()
			listener.Prefixes.Add("http://localhost:4040/")
			listener.Start()
			Do
				Dim context As HttpListenerContext = listener.GetContext()
				If context.Request.HttpMethod = "GET" AndAlso context.Request.Url.AbsolutePath = "/api/tunnels" Then
					context.Response.ContentType = "application/json"
					context.Response.OutputStream.Write(antwort, 0, antwort.Length)
				Else
					context.Response.StatusCode = 404
				End If
				context.Response.Close()
			Loop
		End If
	End Sub

End Module
