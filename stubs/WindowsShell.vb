' Stand-in for the Windows shell, compiled into LocalTunnel only when not building on Windows.
' On Mono, Microsoft.VisualBasic's Shell cannot run a .bat file and there is no taskkill, so the
' Shell calls of MainForm reach this one: it runs a .bat file's command line through /bin/sh with
' its backslashes turned into slashes, ends process N for "taskkill /f /pid N" and hands every other
' command line to Microsoft.VisualBasic's Shell. Without /f, taskkill only asks a process's windows
' to close; a console program such as ngrok has none and keeps running, as it does here.
Module WindowsShell

	Function Shell(PathName As String, Style As AppWinStyle, Wait As Boolean, Timeout As Integer) As Integer
		If PathName.StartsWith("taskkill ") Then
			If PathName.StartsWith("taskkill /f /pid ") Then
				Try
					Process.GetProcessById(CInt(PathName.Substring(17))).Kill()
				Catch ex As ArgumentException
					' taskkill only reports a process that has already ended.
				End Try
			End If
			Return 0
		End If
		Dim datei As String = PathName.Trim(""""c)
		If datei.EndsWith(".bat", StringComparison.OrdinalIgnoreCase) Then
			Dim befehl As String = IO.File.ReadAllText(datei.Replace("\", "/")).Replace("\", "/")
			Return Process.Start("/bin/sh", "-c """ & befehl.Replace("""", "\""") & """").Id
		End If
		Return Interaction.Shell(PathName, Style, Wait, Timeout)
	End Function

End Module
