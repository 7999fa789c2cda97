<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
  Inherits System.Windows.Forms.Form

  'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
    Me.grpFiles = New System.Windows.Forms.GroupBox
    Me.Label3 = New Encryption.Controls.Label
    Me.btnOpenOutput = New Encryption.Controls.Button
    Me.tbOutput = New Encryption.Controls.TextBox
    Me.Label2 = New Encryption.Controls.Label
    Me.btnOpenInput = New Encryption.Controls.Button
    Me.tbInput = New Encryption.Controls.TextBox
    Me.grpAlgorithm = New System.Windows.Forms.GroupBox
    Me.Label6 = New Encryption.Controls.Label
    Me.Label5 = New Encryption.Controls.Label
    Me.Label4 = New Encryption.Controls.Label
    Me.lblWikiLink = New Encryption.Controls.LinkLabel
    Me.rbRijndael = New Encryption.Controls.RadioButton
    Me.rbTripleDes = New Encryption.Controls.RadioButton
    Me.rbRc2 = New Encryption.Controls.RadioButton
    Me.rbDes = New Encryption.Controls.RadioButton
    Me.rbAes = New Encryption.Controls.RadioButton
    Me.Label1 = New Encryption.Controls.Label
    Me.tbSecretEncryptorDesc = New Encryption.Controls.TextBox
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.btnAbout = New System.Windows.Forms.Button
    Me.grpPasswort = New System.Windows.Forms.GroupBox
    Me.txtPasswort = New Encryption.Controls.TextBox
    Me.lblDescription = New Encryption.Controls.Label
    Me.btnDecrypt = New Encryption.Controls.Button
    Me.btnEncrypt = New Encryption.Controls.Button
    Me.grpFiles.SuspendLayout()
    Me.grpAlgorithm.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.grpPasswort.SuspendLayout()
    Me.SuspendLayout()
    '
    'grpFiles
    '
    Me.grpFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpFiles.Controls.Add(Me.Label3)
    Me.grpFiles.Controls.Add(Me.btnOpenOutput)
    Me.grpFiles.Controls.Add(Me.tbOutput)
    Me.grpFiles.Controls.Add(Me.Label2)
    Me.grpFiles.Controls.Add(Me.btnOpenInput)
    Me.grpFiles.Controls.Add(Me.tbInput)
    Me.grpFiles.Location = New System.Drawing.Point(12, 65)
    Me.grpFiles.Name = "grpFiles"
    Me.grpFiles.Size = New System.Drawing.Size(367, 117)
    Me.grpFiles.TabIndex = 1
    Me.grpFiles.TabStop = False
    Me.grpFiles.Text = "Dateien"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.Label3.ForeColor = System.Drawing.Color.Navy
    Me.Label3.Location = New System.Drawing.Point(14, 65)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(47, 13)
    Me.Label3.TabIndex = 3
    Me.Label3.Text = "Zieldatei"
    '
    'btnOpenOutput
    '
    Me.btnOpenOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.btnOpenOutput.ForeColor = System.Drawing.Color.Navy
    Me.btnOpenOutput.Location = New System.Drawing.Point(329, 81)
    Me.btnOpenOutput.Name = "btnOpenOutput"
    Me.btnOpenOutput.Size = New System.Drawing.Size(23, 20)
    Me.btnOpenOutput.TabIndex = 5
    Me.btnOpenOutput.Tag = "tbOutput"
    Me.btnOpenOutput.UseVisualStyleBackColor = True
    '
    'tbOutput
    '
    Me.tbOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.tbOutput.ForeColor = System.Drawing.Color.Navy
    Me.tbOutput.Location = New System.Drawing.Point(14, 81)
    Me.tbOutput.Name = "tbOutput"
    Me.tbOutput.Size = New System.Drawing.Size(309, 20)
    Me.tbOutput.TabIndex = 4
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.Label2.ForeColor = System.Drawing.Color.Navy
    Me.Label2.Location = New System.Drawing.Point(14, 20)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(54, 13)
    Me.Label2.TabIndex = 0
    Me.Label2.Text = "Quelldatei"
    '
    'btnOpenInput
    '
    Me.btnOpenInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.btnOpenInput.ForeColor = System.Drawing.Color.Navy
    Me.btnOpenInput.Location = New System.Drawing.Point(329, 36)
    Me.btnOpenInput.Name = "btnOpenInput"
    Me.btnOpenInput.Size = New System.Drawing.Size(23, 20)
    Me.btnOpenInput.TabIndex = 2
    Me.btnOpenInput.Tag = "tbInput"
    Me.btnOpenInput.UseVisualStyleBackColor = True
    '
    'tbInput
    '
    Me.tbInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.tbInput.ForeColor = System.Drawing.Color.Navy
    Me.tbInput.Location = New System.Drawing.Point(14, 36)
    Me.tbInput.Name = "tbInput"
    Me.tbInput.Size = New System.Drawing.Size(309, 20)
    Me.tbInput.TabIndex = 1
    '
    'grpAlgorithm
    '
    Me.grpAlgorithm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpAlgorithm.Controls.Add(Me.Label6)
    Me.grpAlgorithm.Controls.Add(Me.Label5)
    Me.grpAlgorithm.Controls.Add(Me.Label4)
    Me.grpAlgorithm.Controls.Add(Me.lblWikiLink)
    Me.grpAlgorithm.Controls.Add(Me.rbRijndael)
    Me.grpAlgorithm.Controls.Add(Me.rbTripleDes)
    Me.grpAlgorithm.Controls.Add(Me.rbRc2)
    Me.grpAlgorithm.Controls.Add(Me.rbDes)
    Me.grpAlgorithm.Controls.Add(Me.rbAes)
    Me.grpAlgorithm.Controls.Add(Me.Label1)
    Me.grpAlgorithm.Controls.Add(Me.tbSecretEncryptorDesc)
    Me.grpAlgorithm.Location = New System.Drawing.Point(12, 188)
    Me.grpAlgorithm.Name = "grpAlgorithm"
    Me.grpAlgorithm.Size = New System.Drawing.Size(367, 214)
    Me.grpAlgorithm.TabIndex = 2
    Me.grpAlgorithm.TabStop = False
    Me.grpAlgorithm.Text = "Algorithmus"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
    Me.Label6.ForeColor = System.Drawing.Color.SlateGray
    Me.Label6.Location = New System.Drawing.Point(28, 144)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(198, 13)
    Me.Label6.TabIndex = 7
    Me.Label6.Text = "* Z. Zt. die sichersten Kryptoalgorythmen"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
    Me.Label5.ForeColor = System.Drawing.Color.Navy
    Me.Label5.Location = New System.Drawing.Point(10, 172)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(77, 13)
    Me.Label5.TabIndex = 9
    Me.Label5.Text = "Wikipedia Link"
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.Silver
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.Label4.ForeColor = System.Drawing.Color.Navy
    Me.Label4.Location = New System.Drawing.Point(11, 167)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(341, 1)
    Me.Label4.TabIndex = 8
    Me.Label4.Text = " "
    '
    'lblWikiLink
    '
    Me.lblWikiLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.lblWikiLink.ForeColor = System.Drawing.Color.Navy
    Me.lblWikiLink.Location = New System.Drawing.Point(11, 190)
    Me.lblWikiLink.Name = "lblWikiLink"
    Me.lblWikiLink.Size = New System.Drawing.Size(334, 13)
    Me.lblWikiLink.TabIndex = 10
    Me.lblWikiLink.TabStop = True
    Me.lblWikiLink.Text = "LinkLabel1"
    '
    'rbRijndael
    '
    Me.rbRijndael.AutoSize = True
    Me.rbRijndael.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.rbRijndael.ForeColor = System.Drawing.Color.Navy
    Me.rbRijndael.Location = New System.Drawing.Point(14, 101)
    Me.rbRijndael.Name = "rbRijndael"
    Me.rbRijndael.Size = New System.Drawing.Size(70, 17)
    Me.rbRijndael.TabIndex = 3
    Me.rbRijndael.Text = "Rijndael *"
    Me.rbRijndael.UseVisualStyleBackColor = True
    '
    'rbTripleDes
    '
    Me.rbTripleDes.AutoSize = True
    Me.rbTripleDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.rbTripleDes.ForeColor = System.Drawing.Color.Navy
    Me.rbTripleDes.Location = New System.Drawing.Point(14, 124)
    Me.rbTripleDes.Name = "rbTripleDes"
    Me.rbTripleDes.Size = New System.Drawing.Size(76, 17)
    Me.rbTripleDes.TabIndex = 4
    Me.rbTripleDes.Text = "Triple DES"
    Me.rbTripleDes.UseVisualStyleBackColor = True
    '
    'rbRc2
    '
    Me.rbRc2.AutoSize = True
    Me.rbRc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.rbRc2.ForeColor = System.Drawing.Color.Navy
    Me.rbRc2.Location = New System.Drawing.Point(14, 78)
    Me.rbRc2.Name = "rbRc2"
    Me.rbRc2.Size = New System.Drawing.Size(46, 17)
    Me.rbRc2.TabIndex = 2
    Me.rbRc2.Text = "RC2"
    Me.rbRc2.UseVisualStyleBackColor = True
    '
    'rbDes
    '
    Me.rbDes.AutoSize = True
    Me.rbDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.rbDes.ForeColor = System.Drawing.Color.Navy
    Me.rbDes.Location = New System.Drawing.Point(13, 55)
    Me.rbDes.Name = "rbDes"
    Me.rbDes.Size = New System.Drawing.Size(47, 17)
    Me.rbDes.TabIndex = 1
    Me.rbDes.Text = "DES"
    Me.rbDes.UseVisualStyleBackColor = True
    '
    'rbAes
    '
    Me.rbAes.AutoSize = True
    Me.rbAes.Checked = True
    Me.rbAes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.rbAes.ForeColor = System.Drawing.Color.Navy
    Me.rbAes.Location = New System.Drawing.Point(13, 32)
    Me.rbAes.Name = "rbAes"
    Me.rbAes.Size = New System.Drawing.Size(53, 17)
    Me.rbAes.TabIndex = 0
    Me.rbAes.TabStop = True
    Me.rbAes.Text = "AES *"
    Me.rbAes.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.Label1.ForeColor = System.Drawing.Color.Navy
    Me.Label1.Location = New System.Drawing.Point(93, 16)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(72, 13)
    Me.Label1.TabIndex = 5
    Me.Label1.Text = "Beschreibung"
    '
    'tbSecretEncryptorDesc
    '
    Me.tbSecretEncryptorDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.tbSecretEncryptorDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.tbSecretEncryptorDesc.ForeColor = System.Drawing.Color.Navy
    Me.tbSecretEncryptorDesc.Location = New System.Drawing.Point(96, 32)
    Me.tbSecretEncryptorDesc.Multiline = True
    Me.tbSecretEncryptorDesc.Name = "tbSecretEncryptorDesc"
    Me.tbSecretEncryptorDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.tbSecretEncryptorDesc.Size = New System.Drawing.Size(256, 109)
    Me.tbSecretEncryptorDesc.TabIndex = 6
    Me.tbSecretEncryptorDesc.TabStop = False
    '
    'ImageList1
    '
    Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList1.Images.SetKeyName(0, "encrypted.png")
    Me.ImageList1.Images.SetKeyName(1, "decrypted.png")
    Me.ImageList1.Images.SetKeyName(2, "folder_open.png")
    '
    'Panel1
    '
    Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Panel1.BackColor = System.Drawing.Color.White
    Me.Panel1.Controls.Add(Me.btnAbout)
    Me.Panel1.Controls.Add(Me.grpPasswort)
    Me.Panel1.Controls.Add(Me.lblDescription)
    Me.Panel1.Controls.Add(Me.btnDecrypt)
    Me.Panel1.Controls.Add(Me.grpAlgorithm)
    Me.Panel1.Controls.Add(Me.btnEncrypt)
    Me.Panel1.Controls.Add(Me.grpFiles)
    Me.Panel1.Location = New System.Drawing.Point(7, 8)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(391, 511)
    Me.Panel1.TabIndex = 1
    '
    'btnAbout
    '
    Me.btnAbout.Location = New System.Drawing.Point(356, 475)
    Me.btnAbout.Name = "btnAbout"
    Me.btnAbout.Size = New System.Drawing.Size(23, 26)
    Me.btnAbout.TabIndex = 7
    Me.btnAbout.Text = "?"
    Me.btnAbout.UseVisualStyleBackColor = True
    '
    'grpPasswort
    '
    Me.grpPasswort.Controls.Add(Me.txtPasswort)
    Me.grpPasswort.Location = New System.Drawing.Point(13, 408)
    Me.grpPasswort.Name = "grpPasswort"
    Me.grpPasswort.Size = New System.Drawing.Size(366, 47)
    Me.grpPasswort.TabIndex = 6
    Me.grpPasswort.TabStop = False
    Me.grpPasswort.Text = "Passwort"
    '
    'txtPasswort
    '
    Me.txtPasswort.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.txtPasswort.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPasswort.ForeColor = System.Drawing.Color.Navy
    Me.txtPasswort.Location = New System.Drawing.Point(12, 19)
    Me.txtPasswort.Name = "txtPasswort"
    Me.txtPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
    Me.txtPasswort.Size = New System.Drawing.Size(339, 22)
    Me.txtPasswort.TabIndex = 6
    '
    'lblDescription
    '
    Me.lblDescription.BackColor = System.Drawing.Color.WhiteSmoke
    Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDescription.ForeColor = System.Drawing.Color.Navy
    Me.lblDescription.Location = New System.Drawing.Point(12, 12)
    Me.lblDescription.Name = "lblDescription"
    Me.lblDescription.Size = New System.Drawing.Size(367, 50)
    Me.lblDescription.TabIndex = 0
    Me.lblDescription.Text = "Diese Verschlüsselungsalgorithmen benutzen einen Schlüssel, um Daten zu verschlü" & _
        "sseln und zu entschlüsseln, sie werden auch ""symmetrische Verschlüsselung"" genan" & _
        "nt. "
    '
    'btnDecrypt
    '
    Me.btnDecrypt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnDecrypt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.btnDecrypt.ForeColor = System.Drawing.Color.Navy
    Me.btnDecrypt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnDecrypt.Location = New System.Drawing.Point(214, 471)
    Me.btnDecrypt.Name = "btnDecrypt"
    Me.btnDecrypt.Size = New System.Drawing.Size(107, 30)
    Me.btnDecrypt.TabIndex = 4
    Me.btnDecrypt.Text = "Entschlüsseln"
    Me.btnDecrypt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnDecrypt.UseVisualStyleBackColor = False
    '
    'btnEncrypt
    '
    Me.btnEncrypt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.btnEncrypt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.btnEncrypt.ForeColor = System.Drawing.Color.Navy
    Me.btnEncrypt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnEncrypt.Location = New System.Drawing.Point(53, 471)
    Me.btnEncrypt.Name = "btnEncrypt"
    Me.btnEncrypt.Size = New System.Drawing.Size(107, 30)
    Me.btnEncrypt.TabIndex = 3
    Me.btnEncrypt.Text = "Verschlüsseln"
    Me.btnEncrypt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnEncrypt.UseVisualStyleBackColor = False
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Gray
    Me.ClientSize = New System.Drawing.Size(406, 524)
    Me.Controls.Add(Me.Panel1)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Form1"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Kryptographie - Verschlüsselung von Dateien"
    Me.grpFiles.ResumeLayout(False)
    Me.grpFiles.PerformLayout()
    Me.grpAlgorithm.ResumeLayout(False)
    Me.grpAlgorithm.PerformLayout()
    Me.Panel1.ResumeLayout(False)
    Me.grpPasswort.ResumeLayout(False)
    Me.grpPasswort.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents grpAlgorithm As System.Windows.Forms.GroupBox
  Friend WithEvents Label1 As Encryption.Controls.Label
  Friend WithEvents tbSecretEncryptorDesc As Encryption.Controls.TextBox
  Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
  Friend WithEvents grpFiles As System.Windows.Forms.GroupBox
  Friend WithEvents Label3 As Encryption.Controls.Label
  Friend WithEvents btnOpenOutput As Encryption.Controls.Button
  Friend WithEvents tbOutput As Encryption.Controls.TextBox
  Friend WithEvents Label2 As Encryption.Controls.Label
  Friend WithEvents btnOpenInput As Encryption.Controls.Button
  Friend WithEvents tbInput As Encryption.Controls.TextBox
  Friend WithEvents btnDecrypt As Encryption.Controls.Button
  Friend WithEvents btnEncrypt As Encryption.Controls.Button
  Friend WithEvents rbRijndael As Encryption.Controls.RadioButton
  Friend WithEvents rbTripleDes As Encryption.Controls.RadioButton
  Friend WithEvents rbRc2 As Encryption.Controls.RadioButton
  Friend WithEvents rbDes As Encryption.Controls.RadioButton
  Friend WithEvents rbAes As Encryption.Controls.RadioButton
  Friend WithEvents lblDescription As Encryption.Controls.Label
  Friend WithEvents Label5 As Encryption.Controls.Label
  Friend WithEvents Label4 As Encryption.Controls.Label
  Friend WithEvents lblWikiLink As Encryption.Controls.LinkLabel
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Label6 As Encryption.Controls.Label
  Friend WithEvents grpPasswort As System.Windows.Forms.GroupBox
  Friend WithEvents txtPasswort As Encryption.Controls.TextBox
  Friend WithEvents btnAbout As System.Windows.Forms.Button

End Class
