' What LocalTunnel's window does, through MainForm's own handlers as InitializeComponent wires them.
' They run under Xvfb with MONO_IOMAP=all; the tunnel tests use copies of the stand-ins that the
' build put into LocalTunnel/bin/Debug, in a folder whose name holds a space. Ending the program is
' not tested here: its "End" would end the test run too.
Public Class MainFormTests
	Implements IDisposable

	Private Shared ReadOnly installOrdner As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "LocalTunnel", "bin", "Debug")) & "\"
	Private ReadOnly benutzerOrdner As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
	Private ReadOnly tunnelOrdner As String = Path.Combine(benutzerOrdner, "Local Tunnel") & "\"
	Private ReadOnly form As New LocalTunnel.MainForm()
	Private ReadOnly meldungen As New List(Of String)
	''' <summary>
	''' Enabled from construction, so it keeps ticking every 100 ms while a modal MessageBox runs
	''' its own message loop, and that box can be closed without blocking the test.
	''' </summary>
	Private WithEvents schliesser As New Timer With {.Interval = 100, .Enabled = True}

	Public Sub New()
		Environment.SetEnvironmentVariable("USERPROFILE", benutzerOrdner)
		' Showing the form runs its Load handler, whose results
		' LoadCentresTheWindowAndFindsTheHelpFolder checks.
		form.Show()
	End Sub

	Private Function Feld(name As String) As FieldInfo
		Return GetType(LocalTunnel.MainForm).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
	End Function

	Private Function Steuerelement(name As String) As Control
		Return form.Controls(name)
	End Function

	' Clicks "Local - Tunnel starten" with the install folder set to tunnelOrdner.
	Private Sub TunnelStarten()
		Directory.CreateDirectory(tunnelOrdner)
		For Each programm As String In {"ngrok.exe", "curl.exe"}
			File.Copy(installOrdner & programm, tunnelOrdner & programm, True)
		Next
		Feld("mInstalVerzeichnis").SetValue(form, tunnelOrdner)
		DirectCast(Steuerelement("btLocaltunnelStart"), Button).PerformClick()
	End Sub

	Private Function NgrokLaeuft(pid As String) As Boolean
		' CInt throws on an empty string, so callers holding a possibly empty pid must test it
		' first, as Dispose does.
		Return Process.GetProcesses().Any(Function(p) p.Id = CInt(pid))
	End Function

	' Closes each MessageBox that the code shows, as a user would, and keeps its caption.
	Private Sub SchliesserTick(sender As Object, e As EventArgs) Handles schliesser.Tick
		' ToArray takes a snapshot, because Close removes the form from OpenForms and would
		' otherwise change the collection during the loop.
		For Each offen As Form In Application.OpenForms.Cast(Of Form).ToArray()
			If offen IsNot form Then
				meldungen.Add(offen.Text)
				offen.Close()
			End If
		Next
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		Dim pid As String = Feld("mPid").GetValue(form)
		' An "ngrok http" process loops forever, so it is killed here to free port 4040 for the
		' next test.
		If pid <> "" AndAlso NgrokLaeuft(pid) Then Process.GetProcessById(CInt(pid)).Kill()
		If Directory.Exists(benutzerOrdner) Then Directory.Delete(benutzerOrdner, True)
		schliesser.Dispose()
		form.Dispose()
	End Sub

	<Fact>
	Sub StartCreatesMainForm()
		Dim anwendungsTyp As Type = GetType(LocalTunnel.MainForm).Assembly.GetType("LocalTunnel.My.MyApplication")
		' True lets Activator use the class's non-public constructor.
		Dim anwendung As Object = Activator.CreateInstance(anwendungsTyp, True)
		anwendungsTyp.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(anwendung, Nothing)
		Assert.IsType(Of LocalTunnel.MainForm)(anwendungsTyp.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(anwendung))
	End Sub

	<Fact>
	Sub LoadCentresTheWindowAndFindsTheHelpFolder()
		Dim bereich As Drawing.Rectangle = Screen.PrimaryScreen.WorkingArea
		' Integer division is not used, so CInt rounds half to even: a 1024×768 area at 0,0 with a
		' 401×300 form gives ((1024−401)/2, (768−300)/2) = (311.5, 234), which becomes (312, 234).
		Assert.Equal(New Drawing.Point(CInt(bereich.Left + (bereich.Width - form.Width) / 2), CInt(bereich.Top + (bereich.Height - form.Height) / 2)), form.Location)
		Dim startOrdner As String = Application.StartupPath & "\"
		Assert.Equal(startOrdner, Feld("mInstalVerzeichnis").GetValue(form))
		' Removing 23 characters strips "\LocalTunnel\bin\Debug\", e.g.
		' "C:\x\LocalTunnel\bin\Debug\" becomes "C:\x", and the help folder is then appended.
		Assert.Equal(startOrdner.Substring(0, startOrdner.Length - 23) & "\Hilfe_und_Dokumentation\", Feld("mDokumentVerzeichnis").GetValue(form))
		' For the built program, that rule leads to the help PDF that the help button opens.
		Assert.True(File.Exists(form.Links(installOrdner, installOrdner.Length - 23) & "\Hilfe_und_Dokumentation\Zugriff auf eigene Webseiten per Internet.pdf"))
	End Sub

	<Fact>
	Sub StartShowsCopiesAndSavesTheUrlAndShowsTheSavedToken()
		Directory.CreateDirectory(Path.Combine(benutzerOrdner, ".ngrok2"))
		File.WriteAllText(Path.Combine(benutzerOrdner, ".ngrok2", "ngrok.yml"), "authtoken: gespeichert_42" & vbLf)
		TunnelStarten()
		Dim url As Control = Steuerelement("llblURL")
		Assert.Matches("^https://\w+\.ngrok\.io$", url.Text)
		Assert.True(url.Visible)
		Assert.Equal(url.Text, Clipboard.GetText())
		Assert.Equal(url.Text, File.ReadAllText(tunnelOrdner & "aktuelleurl.txt"))
		' The label shows the saved file's text after "authtoken: ", including its trailing line
		' feed.
		Assert.Equal("gespeichert_42" & vbLf, Steuerelement("lblAuthtokenGespeichert").Text)
		Assert.False(File.Exists(tunnelOrdner & "meincurl.bat") OrElse File.Exists(tunnelOrdner & "meinlocaltunnel.txt"))
		Assert.Empty(meldungen)
	End Sub

	<Fact>
	Sub NoReplyOrAnEmptyTunnelListIsAConnectionError()
		' ngrok's local API not yet reachable: the port is taken but nothing listens, curl writes nothing.
		Using belegt As New Sockets.Socket(Sockets.AddressFamily.InterNetwork, Sockets.SocketType.Stream, Sockets.ProtocolType.Tcp) With {.ExclusiveAddressUse = True}
			belegt.Bind(New IPEndPoint(IPAddress.Loopback, 4040))
			TunnelStarten()
		End Using
		Using leereListe As New HttpListener()
			leereListe.Prefixes.Add("http://localhost:4040/")
			leereListe.Start()
			' Only one request is accepted, so this listener answers a single query with a tunnel
			' list that holds no entries.
			leereListe.BeginGetContext(
				Sub(ergebnis)
					Dim antwort As Byte() = Encoding.UTF8.GetBytes("{""tunnels"":[],""uri"":""/api/tunnels""}" & vbLf)
					Dim anfrage As HttpListenerContext = leereListe.EndGetContext(ergebnis)
					anfrage.Response.OutputStream.Write(antwort, 0, antwort.Length)
					anfrage.Response.Close()
				End Sub, Nothing)
			TunnelStarten()
		End Using
		' One caption for each failed start: the first with no reply at all, the second with the
		' empty list.
		Assert.Equal({"Verbindungsfehler", "Verbindungsfehler"}, meldungen)
		Assert.Equal("Local - Tunnel starten", Steuerelement("btLocaltunnelStart").Text)
		Assert.False(Steuerelement("progressBar1").Visible OrElse Steuerelement("llblURL").Visible)
		Assert.False(NgrokLaeuft(Feld("mPid").GetValue(form)))
	End Sub

	<Fact>
	Sub CopyPutsTheUrlIntoTheClipboardAgain()
		TunnelStarten()
		' Replacing the clipboard text first means the assertion passes only if the button copies
		' the URL again.
		Clipboard.SetText("etwas anderes")
		DirectCast(Steuerelement("btCopyClipboard"), Button).PerformClick()
		Assert.Equal(Steuerelement("llblURL").Text, Clipboard.GetText())
	End Sub

	<Fact>
	Sub ANewAuthtokenIsSavedAndTheTunnelRestarts()
		TunnelStarten()
		Dim alterPid As String = Feld("mPid").GetValue(form)
		Clipboard.SetText("neuer_Token-7")
		DirectCast(Steuerelement("btNeuerAuthtoken"), Button).PerformClick()
		Assert.Equal("authtoken: neuer_Token-7" & vbLf, File.ReadAllText(Path.Combine(benutzerOrdner, ".ngrok2", "ngrok.yml")))
		Assert.Equal("neuer_Token-7" & vbLf, Steuerelement("lblAuthtokenGespeichert").Text)
		Assert.Matches("^https://\w+\.ngrok\.io$", Clipboard.GetText())
		Assert.False(NgrokLaeuft(alterPid))
		Assert.True(NgrokLaeuft(Feld("mPid").GetValue(form)))
	End Sub

	<Fact>
	Sub AUrlOrAnOddCharacterIsRefusedAsAuthtoken()
		For Each falsch As String In {"https://1a2b3c4d.ngrok.io", "token;rm"}
			Clipboard.SetText(falsch)
			form.BtNeuerAuthtokenClick(Nothing, EventArgs.Empty)
		Next
		Assert.Equal({"NEUER Authtoken fehlt", "NEUER Authtoken fehlt"}, meldungen)
		' Both values are refused before any ngrok authtoken call runs, so the profile folder is
		' never created.
		Assert.False(Directory.Exists(benutzerOrdner))
		Assert.Equal("Local - Tunnel starten", Steuerelement("btLocaltunnelStart").Text)
	End Sub

End Class
