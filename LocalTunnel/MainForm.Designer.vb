Partial Class MainForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Disposes resources used by the form.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	''' <summary>
	''' This method is required for Windows Forms designer support.
	''' Do not change the method contents inside the source code editor. The Forms designer might
	''' not be able to load this method if it was changed manually.
	''' </summary>
	Private Sub InitializeComponent()
		
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm)) 
		me.btLocaltunnelStart = New System.Windows.Forms.Button
		me.lblText1 = New System.Windows.Forms.Label
		me.lblText2 = New System.Windows.Forms.Label
		me.btEnde = New System.Windows.Forms.Button
		me.btCopyClipboard = New System.Windows.Forms.Button
		me.label1 = New System.Windows.Forms.Label
		me.label2 = New System.Windows.Forms.Label
		me.label3 = New System.Windows.Forms.Label
		me.label4 = New System.Windows.Forms.Label
		me.label5 = New System.Windows.Forms.Label
		me.label6 = New System.Windows.Forms.Label
		me.label7 = New System.Windows.Forms.Label
		me.label8 = New System.Windows.Forms.Label
		me.lblNeuerAuthtoken = New System.Windows.Forms.Label
		me.lblText4 = New System.Windows.Forms.Label
		me.lblAuthtokenGespeichert = New System.Windows.Forms.Label
		me.lblText3 = New System.Windows.Forms.Label
		me.btNeuerAuthtoken = New System.Windows.Forms.Button
		me.label10 = New System.Windows.Forms.Label
		me.label11 = New System.Windows.Forms.Label
		me.btDokument = New System.Windows.Forms.Button
		me.progressBar1 = New System.Windows.Forms.ProgressBar
		me.llblURL = New System.Windows.Forms.LinkLabel
		Me.SuspendLayout
		'
		'btLocaltunnelStart
		'
		me.btLocaltunnelStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.btLocaltunnelStart.Location = New System.Drawing.Point(32, 25)
		me.btLocaltunnelStart.Name = "btLocaltunnelStart"
		me.btLocaltunnelStart.Size = New System.Drawing.Size(385, 61)
		me.btLocaltunnelStart.TabIndex = 0
		me.btLocaltunnelStart.Text = "Local - Tunnel starten"
		me.btLocaltunnelStart.UseVisualStyleBackColor = true
		AddHandler me.btLocaltunnelStart.Click, AddressOf Me.BtLocaltunnelStartClick
		'
		'lblText1
		'
		me.lblText1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.lblText1.Location = New System.Drawing.Point(32, 102)
		me.lblText1.Name = "lblText1"
		me.lblText1.Size = New System.Drawing.Size(385, 23)
		me.lblText1.TabIndex = 1
		me.lblText1.Text = "Sie erreichen Ihren localhost über die URL:"
		me.lblText1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		me.lblText1.Visible = false
		'
		'lblText2
		'
		me.lblText2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.lblText2.Location = New System.Drawing.Point(12, 167)
		me.lblText2.Name = "lblText2"
		me.lblText2.Size = New System.Drawing.Size(435, 57)
		me.lblText2.TabIndex = 3
		me.lblText2.Text = "Diese URL wurde in die Zwischenablage kopiert und kann in die Adresszeile Ihres B"& _ 
		"rowsers eingefügt werden"
		me.lblText2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		me.lblText2.Visible = false
		'
		'btEnde
		'
		me.btEnde.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.btEnde.Location = New System.Drawing.Point(32, 516)
		me.btEnde.Name = "btEnde"
		me.btEnde.Size = New System.Drawing.Size(385, 61)
		me.btEnde.TabIndex = 4
		me.btEnde.Text = "Ende"
		me.btEnde.UseVisualStyleBackColor = true
		AddHandler me.btEnde.Click, AddressOf Me.BtEndeClick
		'
		'btCopyClipboard
		'
		me.btCopyClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.btCopyClipboard.Location = New System.Drawing.Point(32, 219)
		me.btCopyClipboard.Name = "btCopyClipboard"
		me.btCopyClipboard.Size = New System.Drawing.Size(385, 40)
		me.btCopyClipboard.TabIndex = 6
		me.btCopyClipboard.Text = "nochmals in die Zwischenablage kopieren"
		me.btCopyClipboard.UseVisualStyleBackColor = true
		me.btCopyClipboard.Visible = false
		AddHandler me.btCopyClipboard.Click, AddressOf Me.BtCopyClipboardClick
		'
		'label1
		'
		me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label1.ForeColor = System.Drawing.Color.Red
		me.label1.Location = New System.Drawing.Point(470, 25)
		me.label1.Name = "label1"
		me.label1.Size = New System.Drawing.Size(328, 23)
		me.label1.TabIndex = 7
		me.label1.Text = "Anleitung"
		me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'label2
		'
		me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label2.Location = New System.Drawing.Point(470, 63)
		me.label2.Name = "label2"
		me.label2.Size = New System.Drawing.Size(328, 62)
		me.label2.TabIndex = 8
		me.label2.Text = "Sie wollen eigene Webseiten vom Internet aus  aufrufen ( auch per Smartphone ), o"& _ 
		"hne diese zuvor auf einen Server im Internet hochzuladen?"
		'
		'label3
		'
		me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label3.Location = New System.Drawing.Point(470, 137)
		me.label3.Name = "label3"
		me.label3.Size = New System.Drawing.Size(328, 23)
		me.label3.TabIndex = 9
		me.label3.Text = "Dann gehen Sie so vor:"
		'
		'label4
		'
		me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label4.Location = New System.Drawing.Point(470, 167)
		me.label4.Name = "label4"
		me.label4.Size = New System.Drawing.Size(328, 23)
		me.label4.TabIndex = 10
		me.label4.Text = "1. Starten Sie aus dem Menü den Apache Server"
		'
		'label5
		'
		me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label5.Location = New System.Drawing.Point(470, 236)
		me.label5.Name = "label5"
		me.label5.Size = New System.Drawing.Size(328, 23)
		me.label5.TabIndex = 11
		me.label5.Text = "2. Klicken Sie auf >>  Local-Tunnel starten  <<"
		'
		'label6
		'
		me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label6.Location = New System.Drawing.Point(470, 259)
		me.label6.Name = "label6"
		me.label6.Size = New System.Drawing.Size(328, 23)
		me.label6.TabIndex = 12
		me.label6.Text = "3. Rufen Sie die URL im Browser auf"
		'
		'label7
		'
		me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label7.Location = New System.Drawing.Point(470, 286)
		me.label7.Name = "label7"
		me.label7.Size = New System.Drawing.Size(328, 23)
		me.label7.TabIndex = 13
		me.label7.Text = "4. Wählen Sie ihre gewünschte Seite aus"
		'
		'label8
		'
		me.label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label8.Location = New System.Drawing.Point(486, 186)
		me.label8.Name = "label8"
		me.label8.Size = New System.Drawing.Size(312, 40)
		me.label8.TabIndex = 14
		me.label8.Text = "Starten Sie bei Datenbankzugriff oder Wordpress - Projekten auch noch MySQL"
		'
		'lblNeuerAuthtoken
		'
		me.lblNeuerAuthtoken.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.lblNeuerAuthtoken.ForeColor = System.Drawing.Color.Red
		me.lblNeuerAuthtoken.Location = New System.Drawing.Point(32, 446)
		me.lblNeuerAuthtoken.Name = "lblNeuerAuthtoken"
		me.lblNeuerAuthtoken.Size = New System.Drawing.Size(385, 19)
		me.lblNeuerAuthtoken.TabIndex = 23
		me.lblNeuerAuthtoken.Text = "persönlicher Authtoken"
		me.lblNeuerAuthtoken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		me.lblNeuerAuthtoken.Visible = false
		'
		'lblText4
		'
		me.lblText4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.lblText4.Location = New System.Drawing.Point(32, 423)
		me.lblText4.Name = "lblText4"
		me.lblText4.Size = New System.Drawing.Size(385, 23)
		me.lblText4.TabIndex = 22
		me.lblText4.Text = "neuer persönlicher Authtoken"
		me.lblText4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		me.lblText4.Visible = false
		'
		'lblAuthtokenGespeichert
		'
		me.lblAuthtokenGespeichert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.lblAuthtokenGespeichert.ForeColor = System.Drawing.Color.Red
		me.lblAuthtokenGespeichert.Location = New System.Drawing.Point(32, 322)
		me.lblAuthtokenGespeichert.Name = "lblAuthtokenGespeichert"
		me.lblAuthtokenGespeichert.Size = New System.Drawing.Size(385, 23)
		me.lblAuthtokenGespeichert.TabIndex = 21
		me.lblAuthtokenGespeichert.Text = "noch kein persönlicher Authtoken gespeichert"
		me.lblAuthtokenGespeichert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		me.lblAuthtokenGespeichert.Visible = false
		'
		'lblText3
		'
		me.lblText3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.lblText3.Location = New System.Drawing.Point(32, 299)
		me.lblText3.Name = "lblText3"
		me.lblText3.Size = New System.Drawing.Size(385, 23)
		me.lblText3.TabIndex = 20
		me.lblText3.Text = "gespeicherter persönlicher Authtoken"
		me.lblText3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		me.lblText3.Visible = false
		'
		'btNeuerAuthtoken
		'
		me.btNeuerAuthtoken.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.btNeuerAuthtoken.Location = New System.Drawing.Point(32, 365)
		me.btNeuerAuthtoken.Name = "btNeuerAuthtoken"
		me.btNeuerAuthtoken.Size = New System.Drawing.Size(385, 45)
		me.btNeuerAuthtoken.TabIndex = 19
		me.btNeuerAuthtoken.Text = "neuen persönlichen Authtoken registrieren"
		me.btNeuerAuthtoken.UseVisualStyleBackColor = true
		me.btNeuerAuthtoken.Visible = false
		AddHandler me.btNeuerAuthtoken.Click, AddressOf Me.BtNeuerAuthtokenClick
		'
		'label10
		'
		me.label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label10.Location = New System.Drawing.Point(470, 310)
		me.label10.Name = "label10"
		me.label10.Size = New System.Drawing.Size(328, 23)
		me.label10.TabIndex = 25
		me.label10.Text = "5. Erscheint statt der Auswahl eine Aufforderung"
		'
		'label11
		'
		me.label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.label11.Location = New System.Drawing.Point(486, 328)
		me.label11.Name = "label11"
		me.label11.Size = New System.Drawing.Size(312, 93)
		me.label11.TabIndex = 26
		me.label11.Text = resources.GetString("label11.Text")
		'
		'btDokument
		'
		me.btDokument.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.btDokument.Location = New System.Drawing.Point(514, 424)
		me.btDokument.Name = "btDokument"
		me.btDokument.Size = New System.Drawing.Size(251, 74)
		me.btDokument.TabIndex = 27
		me.btDokument.Text = " > Zugriff auf eigene Webseiten per Internet.pdf < öffnen"
		me.btDokument.UseVisualStyleBackColor = true
		AddHandler me.btDokument.Click, AddressOf Me.BtDokumentClick
		'
		'progressBar1
		'
		me.progressBar1.Location = New System.Drawing.Point(32, 137)
		me.progressBar1.Maximum = 9
		me.progressBar1.Name = "progressBar1"
		me.progressBar1.Size = New System.Drawing.Size(385, 23)
		me.progressBar1.TabIndex = 5
		me.progressBar1.Visible = false
		'
		'llblURL
		'
		me.llblURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		me.llblURL.Location = New System.Drawing.Point(32, 125)
		me.llblURL.Name = "llblURL"
		me.llblURL.Size = New System.Drawing.Size(381, 43)
		me.llblURL.TabIndex = 31
		me.llblURL.TabStop = true
		me.llblURL.Text = "URL"
		me.llblURL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		me.llblURL.Visible = false
		AddHandler me.llblURL.MouseClick, AddressOf Me.LlblURLMouseClick
		'
		'MainForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(810, 589)
		Me.Controls.Add(Me.progressBar1)
		Me.Controls.Add(Me.btDokument)
		Me.Controls.Add(Me.label11)
		Me.Controls.Add(Me.label10)
		Me.Controls.Add(Me.lblNeuerAuthtoken)
		Me.Controls.Add(Me.lblText4)
		Me.Controls.Add(Me.lblAuthtokenGespeichert)
		Me.Controls.Add(Me.lblText3)
		Me.Controls.Add(Me.btNeuerAuthtoken)
		Me.Controls.Add(Me.label8)
		Me.Controls.Add(Me.label7)
		Me.Controls.Add(Me.label6)
		Me.Controls.Add(Me.label5)
		Me.Controls.Add(Me.label4)
		Me.Controls.Add(Me.label3)
		Me.Controls.Add(Me.label2)
		Me.Controls.Add(Me.label1)
		Me.Controls.Add(Me.btCopyClipboard)
		Me.Controls.Add(Me.btEnde)
		Me.Controls.Add(Me.lblText2)
		Me.Controls.Add(Me.lblText1)
		Me.Controls.Add(Me.btLocaltunnelStart)
		Me.Controls.Add(Me.llblURL)
		Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
		Me.Name = "MainForm"
		Me.Text = "Local - Tunnel - Manager mit Authtoken"
		AddHandler FormClosing, AddressOf Me.MainFormFormClosing
		AddHandler Load, AddressOf Me.MainFormLoad
		Me.ResumeLayout(false)
	End Sub
	Private llblURL As System.Windows.Forms.LinkLabel
	Private btDokument As System.Windows.Forms.Button
	Private label11 As System.Windows.Forms.Label
	Private label10 As System.Windows.Forms.Label
	Private btNeuerAuthtoken As System.Windows.Forms.Button
	Private lblText3 As System.Windows.Forms.Label
	Private lblAuthtokenGespeichert As System.Windows.Forms.Label
	Private lblText4 As System.Windows.Forms.Label
	Private lblNeuerAuthtoken As System.Windows.Forms.Label
	Private label8 As System.Windows.Forms.Label
	Private label7 As System.Windows.Forms.Label
	Private label6 As System.Windows.Forms.Label
	Private label5 As System.Windows.Forms.Label
	Private label4 As System.Windows.Forms.Label
	Private label3 As System.Windows.Forms.Label
	Private label2 As System.Windows.Forms.Label
	Private label1 As System.Windows.Forms.Label
	Private btCopyClipboard As System.Windows.Forms.Button
	Private progressBar1 As System.Windows.Forms.ProgressBar
	Private btEnde As System.Windows.Forms.Button
	Private lblText2 As System.Windows.Forms.Label
	Private lblText1 As System.Windows.Forms.Label
	Private btLocaltunnelStart As System.Windows.Forms.Button
	
End Class
