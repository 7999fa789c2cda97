Option Compare Text

Imports Encryption.Crypto


''' <summary>
''' Lets the user pick an input and output file, choose one of five ciphers with radio buttons, and
''' encrypt or decrypt the file with a password. Each browse button's Tag names the text box it
''' fills. The encrypt and decrypt clicks first store the password in the shared Passwort of
''' Secret._BaseEncryption. EncryptDecrypt then asks GetEncryptor for the cipher matching the
''' checked radio button and passes it the trimmed paths. GetEncryptor also rewrites the link label
''' each time it runs.
''' </summary>
Public Class Form1

  ''' <summary>
  ''' Values are indexes into ImageList1, so their order must match the order of images in that
  ''' list.
  ''' </summary>
  Private Enum Images
    Encrypted = 0
    Decrypted
    Folder_Open
  End Enum

  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    btnEncrypt.Image = ImageList1.Images(Images.Encrypted)
    btnDecrypt.Image = ImageList1.Images(Images.Decrypted)
    btnOpenInput.Image = ImageList1.Images(Images.Folder_Open)
    btnOpenOutput.Image = ImageList1.Images(Images.Folder_Open)
  End Sub

  Private Sub Open(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenInput.Click
    Dim btn As Button = DirectCast(sender, Button)
    ' Controls is looked up by name, so the button's Tag must hold the exact Name of a TextBox
    ' with the same parent.
    Dim txtBox As TextBox = DirectCast(btn.Parent.Controls(btn.Tag.ToString), TextBox)
    Dim fd As New OpenFileDialog()
    With fd
      .CheckFileExists = True
      .CheckPathExists = True
      .Multiselect = False
      .RestoreDirectory = True
      .Title = "Quelldatei auswählen"
      .Filter = "Alle Dateien (*.*)|*.*"
      .ShowDialog()
      ' A cancelled dialog leaves FileName empty, so the text box keeps its old value.
      If (.FileName.Trim <> "") Then
        txtBox.Text = .FileName
      End If
    End With
    fd.Dispose()
  End Sub

  Private Sub Save(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenOutput.Click
    Dim btn As Button = DirectCast(sender, Button)
    Dim txtBox As TextBox = DirectCast(btn.Parent.Controls(btn.Tag.ToString), TextBox)
    Dim fd As New SaveFileDialog()
    With fd
      .AddExtension = True
      .CheckFileExists = False
      .CheckPathExists = True
      .CreatePrompt = False
      ' If the input path names an existing file, its extension becomes the default and the first
      ' filter entry. Otherwise only the all-files filter is offered.
      If My.Computer.FileSystem.FileExists(tbInput.Text.Trim) Then
        .DefaultExt = System.IO.Path.GetExtension(tbInput.Text)
        .Filter = StrConv(.DefaultExt, VbStrConv.ProperCase) & _
        " Dateien (*." & .DefaultExt & ")|*." & .DefaultExt & "|Alle Dateien (*.*)|*.*"
      Else
        .Filter &= "Alle Dateien (*.*)|*.*"
      End If
      .OverwritePrompt = True
      .RestoreDirectory = True
      .Title = "Zieldatei auswählen"
      .ShowDialog()
      If (.FileName.Trim <> "") Then
        txtBox.Text = .FileName
      End If
    End With
    fd.Dispose()
  End Sub

  Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
    ' Set before EncryptDecrypt because the encryptor is created inside it and reads this shared
    ' value.
    Secret._BaseEncryption.Passwort = txtPasswort.Text
    Dim btn As Button = DirectCast(sender, Button)
    EncryptDecrypt(btn)
    MessageBox.Show("Datei verschlüsselt!", "Datei verschlüsselt", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  Private Sub btnDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecrypt.Click
    Secret._BaseEncryption.Passwort = txtPasswort.Text
    Dim btn As Button = DirectCast(sender, Button)
    EncryptDecrypt(btn)
    ' The success message is skipped when the FalschesPasswort flag is set after decrypting.
    If Secret._BaseEncryption.FalschesPasswort = True Then Return
    MessageBox.Show("Datei entschlüsselt!", "Datei entschlüsselt", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  Private Sub lblWikiLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWikiLink.Click
    ' Starts the label text as a process, so whatever GetEncryptor last wrote there is opened by
    ' the system's default handler.
    Process.Start(lblWikiLink.Text)
  End Sub

  Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAes.CheckedChanged, rbDes.CheckedChanged, rbRc2.CheckedChanged, rbRijndael.CheckedChanged, rbTripleDes.CheckedChanged
    ' GetEncryptor is called here also for its side effect of updating lblWikiLink.
    tbSecretEncryptorDesc.Text = GetEncryptor().Description
  End Sub

  Private Sub EncryptDecrypt(ByVal clickedButton As Button)
    Dim encryptor As Secret._BaseEncryption = GetEncryptor()
    ' Dispatch is on the button caption; with text comparison the case is ignored, and any other
    ' caption does nothing.
    If (clickedButton.Text = "Verschlüsseln") Then
      encryptor.Encrypt(tbInput.Text.Trim, tbOutput.Text.Trim)
    ElseIf (clickedButton.Text = "Entschlüsseln") Then
      encryptor.Decrypt(tbInput.Text.Trim, tbOutput.Text.Trim)
    End If
  End Sub

  Private Function GetEncryptor() As Secret._BaseEncryption
    Dim encryptor As Secret._BaseEncryption = Nothing
    Dim wiki As String = String.Empty
    ' Select Case True takes the first checked radio button. If none is checked, Nothing is
    ' returned and the link label is cleared.
    Select Case True
      Case rbAes.Checked
        encryptor = Secret.AES.Create
        wiki = "http://de.wikipedia.org/wiki/Advanced_Encryption_Standard"
      Case rbDes.Checked
        encryptor = Secret.DES.Create
        wiki = "http://de.wikipedia.org/wiki/Data_Encryption_Standard"
      Case rbRc2.Checked
        encryptor = Secret.Rc2.Create
        wiki = "http://de.wikipedia.org/wiki/RC2"
      Case rbRijndael.Checked
        encryptor = Secret.Rijndael.Create
        wiki = "http://de.wikipedia.org/wiki/Rijndael_encryption_algorithm"
      Case rbTripleDes.Checked
        encryptor = Secret.TripleDes.Create
        wiki = "http://de.wikipedia.org/wiki/Triple_DES"
    End Select
    lblWikiLink.Text = wiki
    Return encryptor
  End Function

  Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
    Dim about = "Crypt" & vbCrLf & vbCrLf & "Version 1.0" & vbCrLf & vbCrLf & "Copyright © by Max Mustermann"
    ' Shows the program name and version in an information box.
    MsgBox(about, MsgBoxStyle.Information, Me.AcceptButton)
  End Sub
End Class
