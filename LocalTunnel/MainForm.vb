' A form that starts the tunnel executable from the install folder for local port 80 and reads its
' local API at port 4040 through a generated batch file. It cuts the public https URL out of that
' reply, then shows it, copies it to the clipboard and writes it to aktuelleurl.txt. The load
' handler must run first, since every path is built from the install folder it sets. The process
' id kept at start is reused by the end, closing and new-token handlers to kill the tunnel, and a
' new token triggers a full restart.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Threading

Public Partial Class MainForm
	
	''' <summary>
	''' Set on load and always ends with a backslash, so file names are appended directly.
	''' </summary>
	Dim mInstalVerzeichnis As String
	Dim mAppPath As String
	Dim mText As String
	Dim mText1 As String
	Dim mText2 As String
	Dim mPosAnfang As Integer
	Dim mPosEnde As Integer
	Dim mUrl As String
	''' <summary>
	''' Process id returned by Shell, kept as text for the taskkill command lines.
	''' </summary>
	Dim mPid As String
	Dim mStart As Integer
	Dim mPausenlaenge As Integer
	Dim dateiexistiert As Boolean
	Dim zaehler As Integer
	Dim stringlaenge As Integer
	Dim mFilename As String
	Dim mAuthtoken As String
	Dim mDokumentVerzeichnis As String
	
	Public Sub New()
		MyBase.New
		Me.InitializeComponent
	End Sub
	
	''' <summary>
	''' Clamps the length, so asking for more than the string holds returns the whole string;
	''' Rechts("C:\App", 1) gives "p".
	''' </summary>
	Public Function Rechts(ByVal sText As String, ByVal nLen As Integer) As String
    	If nLen > sText.Length Then nLen = sText.Length
    	Return sText.Substring(sText.Length - nLen)
	End Function
	
	Public Function Links(ByVal sText As String, ByVal nLen As Integer) As String
    	If nLen > sText.Length Then nLen = sText.Length
    	Return sText.Substring(0, nLen)
	End Function
	
	Sub BtLocaltunnelStartClick(sender As Object, e As EventArgs)
		
		LocalTunnelStarten
	
	End Sub
	
	''' <summary>
	''' Runs on the UI thread, so each sleep freezes the form; the calls to Update make the progress
	''' and button changes paint anyway.
	''' </summary>
	Sub LocalTunnelStarten 
	
		progressBar1.Value = 1
		progressBar1.Visible = True
		progressBar1.Update 
		
		Thread.sleep (2000)
		
		progressBar1.value += 1
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' With Wait set to False, Shell returns the new process id at once, without waiting for
		' the process to end.
		mPid = Shell (mInstalVerzeichnis & "ngrok.exe http 80",AppWinStyle.MinimizedFocus,False,-1)
		
		Thread.sleep (3000)
		
		btLocaltunnelStart.Text = "Bitte warten"
		btLocaltunnelStart.ForeColor = Color.Red
		btLocaltunnelStart.UPdate 
		
		lblText3.Visible = false
		lblText4.Visible = false
		lblNeuerAuthtoken.Visible = false
		
		progressBar1.value += 2

		' Shell starts the program directly, so "> file" redirection needs a command interpreter.
		' The command is therefore written to a batch file and run from there. The paths are quoted,
		' since the install folder may hold a space.
		mText = (ControlChars.Quote & mInstalVerzeichnis & "curl.exe" & ControlChars.Quote & " http://localhost:4040/api/tunnels > " & ControlChars.Quote & mInstalVerzeichnis & "meinlocaltunnel.txt" & ControlChars.Quote)
		
		System.IO.File.WriteAllText (mInstalVerzeichnis & "meincurl.bat",mText)
		
		Thread.sleep (2000)

		progressBar1.value += 1

		Shell (ControlChars.Quote & mInstalVerzeichnis & "meincurl.bat" & ControlChars.Quote,AppWinStyle.MinimizedFocus,False,-1)
		
		Thread.sleep (2000)
		
		progressBar1.value += 1
		
		Thread.sleep (2000)

		progressBar1.value += 1
		
		dateiexistiert = False
		zaehler = 0
		' Polls every 200 ms until the output file can be read, with no limit, so the method waits
		' here until curl has written it.
		Do While dateiexistiert = False
		
			Try
				zaehler = zaehler + 1
				mText = System.IO.File.ReadAllText(mInstalVerzeichnis & "meinlocaltunnel.txt")
				stringlaenge = mText.Length
				dateiexistiert = True
			Catch
			End Try
			Thread.sleep (200)
		Loop

		progressBar1.value += 1		

		' The temporary files are deleted so the next start reads fresh output.
		Kill (mInstalVerzeichnis & "meinlocaltunnel.txt")
		Kill (mInstalVerzeichnis & "meincurl.bat")
		
		progressBar1.value += 1
		
		' A reply without an https URL means no tunnel is up, so the started process is killed
		' again.
		If mText.IndexOf ("https://") = -1 Then
			MessageBox.Show ("Es konnte keine Verbindung zum Tunnelserver hergestellt werden!",  "Verbindungsfehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
			btLocaltunnelStart.Text = "Local - Tunnel starten"
			btLocaltunnelStart.ForeColor = Color.Black
			progressBar1.Visible = false
			
			Shell("taskkill /f /pid " & mPid,AppWinStyle.MinimizedFocus,False,-1)
		Else
			mPosAnfang = mText.IndexOf ("https://")
			mText = mText.Substring (mPosAnfang,mText.Length - mPosANfang)

			mPosEnde= mText.IndexOf("ngrok.io") + 8
			mUrl = mText.Substring (0,mPosEnde)

			Clipboard.Settext (mUrl)
			
			llblURL.Text = mUrl
			llblURL.Visible = true 
			
			lblText1.Visible = true
			lblText2.Visible = True 
			lblText3.Visible = True
			
			btCopyClipboard.Visible = true 
			
			btEnde.Text = "Local - Tunnel beenden"
			
			btLocaltunnelStart.Text = "Local - Tunnel starten"
			btLocaltunnelStart.ForeColor = Color.Black
			btLocaltunnelStart.Enabled = false
			
			progressBar1.Visible = false 
			
			' This file exists only while a tunnel runs; both exit paths delete it.
			System.IO.File.WriteAllText (mInstalVerzeichnis & "aktuelleurl.txt",mUrl)
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			
			lblAuthTokenGespeichert.Visible = True
			btNeuerAuthtoken.Visible = True
			
			mFilename = Environ$("USERPROFILE") & "\.ngrok2\ngrok.yml"
			If System.IO.File.Exists(mFilename) Then
				mAuthToken = System.IO.File.ReadAllText(mFilename)
				' Drops the first 11 characters, such as a leading "authtoken: " key, and shows
				' the rest.
				mAuthToken = mAuthtoken.Substring(11,mAuthToken.length - 11)
				lblAuthtokenGespeichert.Text = mAuthtoken
			End If
			
		
		End If
		
		
	End Sub
	
	Sub MainFormLoad(sender As Object, e As EventArgs)
		
		Dim primScreen As System.Drawing.Rectangle
		
		primScreen = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea 
		
		' Centres the form in the working area; an area 1920 wide with a form 600 wide gives a
		' left edge of 660.
		Me.Location = New Point(primScreen.left + (primScreen.right - primScreen.left - Me.Width) / 2, primScreen.Top + (primScreen.Bottom - primScreen.Top - Me.Height) / 2)
   		
		mAppPath = System.Windows.Forms.Application.StartupPath
		
		If Rechts(mAppPath,1) = "\" Then
			mInstalVerzeichnis = mAppPath
		Else
			mInstalVerzeichnis = mAppPath & "\"
		End If
		
		' Cuts 23 characters off the end of the install folder; Math.Max keeps the length from
		' going negative for shorter paths.
		mDokumentVerzeichnis = Links(mInstalVerzeichnis,Math.Max(mInstalVerzeichnis.Length - 23, 0))  & "\Hilfe_und_Dokumentation\"
		
		
	End Sub
	
	Sub BtEndeClick(sender As Object, e As EventArgs)

		' Each step has its own Try, so a failed kill still lets the URL file be deleted before
		' End stops the program.
		Try 
			Shell ("taskkill /f /pid " & mPid,AppWinStyle.MinimizedFocus,False,-1)
  		Catch ex As Exception
  	
  		End Try

		Try
			Kill (mInstalVerzeichnis & "aktuelleurl.txt")
		Catch 
		End Try

		End 
		
	End Sub
	
	Sub MainFormFormClosing(sender As Object, e As FormClosingEventArgs)

		Try 
			Shell ("taskkill /f /pid " & mPid,AppWinStyle.MinimizedFocus,False,-1)
  		Catch ex As Exception
  	
  		End Try

		Try
			Kill (mInstalVerzeichnis & "aktuelleurl.txt")
		Catch 
		End Try
		
		End 
		
	End Sub
	
	Sub BtCopyClipboardClick(sender As Object, e As EventArgs)
		
		Clipboard.SetText (mUrl)
		
	End Sub
	
	Sub BtNeuerAuthtokenClick(sender As Object, e As EventArgs)
		
		lblText4.Visible = True
		
		lblNeuerAuthtoken.Text = Clipboard.GetText
		
		Dim tokenGueltig As Boolean = True
		' An empty clipboard passes this check, because the loop then never sets the flag to
		' False.
		For Each zeichen As Char In lblNeuerAuthtoken.Text
			If Not (Char.IsLetterOrDigit(zeichen) OrElse zeichen = "_"c OrElse zeichen = "-"c) Then tokenGueltig = False
		Next
		
		If Links (lblNeuerAuthtoken.Text,8) = "https://" OrElse Not tokenGueltig Then
			MessageBox.Show ("Bitte kopieren Sie zuvor den neuen Authtoken in die Zwischenablage !",  "NEUER Authtoken fehlt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
			Exit Sub
		End If
		
		' The token is registered before the running tunnel is killed, so the restart below uses
		' the new token.
		Shell (mInstalVerzeichnis & "ngrok.exe authtoken " & lblNeuerAuthtoken.Text,AppWinStyle.MinimizedFocus,False,-1)

		lblText3.Visible = true
		lblText3.Update 

		lblNeuerAuthtoken.Visible = true
		lblNeuerAuthtoken.Update 
	
		btLocaltunnelStart.Text = "Local - Tunnel wird erneut mit neuem Authtoken gestartet"
		btLocaltunnelStart.ForeColor = Color.Red
		btLocaltunnelStart.Enabled = true
		btLocaltunnelStart.Update 
		
		Try 
			Shell ("taskkill /f /pid " & mPid,AppWinStyle.MinimizedFocus,False,-1)
  		Catch ex As Exception
  	
  		End Try
		
		LocalTunnelStarten
		
	End Sub
	
	Sub BtDokumentClick(sender As Object, e As EventArgs)
	
		System.Diagnostics.Process.Start(mDokumentVerzeichnis  & "Zugriff auf eigene Webseiten per Internet.pdf")

	End Sub
	
	Sub LblURLMouseClick(sender As Object, e As MouseEventArgs)
		
	End Sub
	
	Sub LlblURLMouseClick(sender As Object, e As MouseEventArgs)
		
		System.Diagnostics.Process.Start(llblURL.Text)
	
	End Sub
	
End Class
