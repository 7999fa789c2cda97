Imports System.IO
Imports System.Reflection
Imports Encryption.Crypto

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1
    Private ReadOnly original As String = Path.GetTempFileName()

    Public Sub New()
        ' The text is more than 3000 characters long, so it spans many cipher blocks and is far
        ' longer than the four-character file in EncryptAndDecryptReplaceLongerTargets.
        File.WriteAllText(original, "Geheime Daten, die niemand lesen soll. " & New String("x"c, 3000))
        ' The form is shown because Button.PerformClick does nothing unless the button can be
        ' selected, which requires a visible form.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ' Runs a click while a timer answers each window that it opens; returns "caption: text" of each.
    Private Function Shown(ByVal click As Button, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim windows As New List(Of String)
        ' A WinForms timer ticks on the UI thread, so it keeps firing inside the modal loop while
        ' PerformClick is blocked by an open dialog or message box.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' The list is copied first because closing a form while enumerating
                ' Application.OpenForms would change the collection.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' The main form and windows that are already closed but still listed are
                    ' skipped, so each window is recorded once.
                    If TypeOf f Is Form1 OrElse Not f.Visible Then Continue For
                    ' Windows without this private field add only their caption, for example a
                    ' file dialog adds just its title.
                    Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    windows.Add(f.Text & If(text Is Nothing, "", ": " & CStr(text.GetValue(f))))
                    ' With no answer the window is closed, which for a file dialog acts as Cancel.
                    If answer Is Nothing Then f.Close() Else answer(f)
                Next
            End Sub
        timer.Start()
        Try
            click.PerformClick()
        Finally
            ' Disposing stops the timer once the click has returned, so no later tick touches
            ' windows from another call.
            timer.Dispose()
        End Try
        Return windows
    End Function

    ' Types a file name into a file dialog and accepts it.
    Private Shared Function Choose(ByVal fileName As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The first combo box with an editable drop-down is taken as the file-name box.
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   ' Clicking the accept button confirms the dialog the same way as pressing OK.
                   CType(dialog.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Private Function Run(ByVal click As Button, ByVal source As String, ByVal target As String, ByVal password As String) As List(Of String)
        form.tbInput.Text = source
        form.tbOutput.Text = target
        form.txtPasswort.Text = password
        Return Shown(click)
    End Function

    <Fact>
    Public Sub StartShowsAesWithImagesAndSettings()
        Assert.Equal("Kryptographie - Verschlüsselung von Dateien", form.Text)
        For Each b In {form.btnEncrypt, form.btnDecrypt, form.btnOpenInput, form.btnOpenOutput}
            Assert.NotNull(b.Image)
        Next
        Assert.True(form.rbAes.Checked)
        Assert.StartsWith("Advanced Encryption Standard", form.tbSecretEncryptorDesc.Text)
        Assert.Equal("http://de.wikipedia.org/wiki/Advanced_Encryption_Standard", form.lblWikiLink.Text)
        Assert.Equal(System.Drawing.Color.Navy, form.btnEncrypt.ForeColor)
    End Sub

    <Fact>
    Public Sub SourceButtonPutsChosenFileIntoFieldAndCancelKeepsIt()
        ' The list holds only the caption because a file dialog has no message text.
        Assert.Equal({"Quelldatei auswählen"}, Shown(form.btnOpenInput, Choose(original)))
        Assert.Equal(original, form.tbInput.Text)
        Shown(form.btnOpenInput)
        Assert.Equal(original, form.tbInput.Text)
    End Sub

    <Fact>
    Public Sub TargetButtonOffersSourceExtension()
        Dim source = original & ".txt"
        ' The copy has a .txt extension so the target dialog can offer a matching filter.
        File.Copy(original, source)
        form.tbInput.Text = source
        Dim offered As New List(Of String)
        Dim target = source & ".neu.txt"
        Assert.Equal({"Zieldatei auswählen"}, Shown(form.btnOpenOutput,
            Sub(dialog)
                ' Items of every combo box are gathered before choosing, because the dialog closes
                ' once the file is accepted.
                offered.AddRange(dialog.Controls.OfType(Of ComboBox)().SelectMany(Function(c) c.Items.Cast(Of Object)().Select(Function(i) i.ToString())))
                Choose(target)(dialog)
            End Sub))
        ' Only entries containing the filter wording are kept, which drops file-name history, and
        ' the source's own type must come before the catch-all filter.
        Assert.Equal({"Txt Dateien (*.txt)", "Alle Dateien (*.*)"}, offered.Where(Function(i) i.Contains("Dateien")))
        Assert.Equal(target, form.tbOutput.Text)
    End Sub

    <Fact>
    Public Sub ChoosingAlgorithmShowsItsDescriptionAndLink()
        form.rbRijndael.Checked = True
        Assert.Equal(Secret.Rijndael.Create.Description, form.tbSecretEncryptorDesc.Text)
        Assert.Equal("http://de.wikipedia.org/wiki/Rijndael_encryption_algorithm", form.lblWikiLink.Text)
    End Sub

    ''' <summary>
    ''' Each value is a radio button's Name, used as the key in grpAlgorithm.Controls.
    ''' </summary>
    Public Shared ReadOnly Algorithms As New TheoryData(Of String) From {"rbAes", "rbDes", "rbRc2", "rbRijndael", "rbTripleDes"}

    <Theory>
    <MemberData(NameOf(Algorithms))>
    Public Sub EncryptThenDecryptGivesOriginalBack(ByVal algorithm As String)
        CType(form.grpAlgorithm.Controls(algorithm), RadioButton).Checked = True
        Dim encrypted = Path.GetTempFileName(), decrypted = Path.GetTempFileName()
        Assert.Equal({"Datei verschlüsselt: Datei verschlüsselt!"}, Run(form.btnEncrypt, original, encrypted, "Passwort1"))
        ' This only checks that the bytes changed, not which cipher was used.
        Assert.NotEqual(File.ReadAllBytes(original), File.ReadAllBytes(encrypted))
        Assert.Equal({"Datei entschlüsselt: Datei entschlüsselt!"}, Run(form.btnDecrypt, encrypted, decrypted, "Passwort1"))
        Assert.Equal(File.ReadAllBytes(original), File.ReadAllBytes(decrypted))
    End Sub

    <Theory>
    <MemberData(NameOf(Algorithms))>
    Public Sub WrongPasswordFailsAndRightPasswordThenSucceedsOnSameTarget(ByVal algorithm As String)
        CType(form.grpAlgorithm.Controls(algorithm), RadioButton).Checked = True
        Dim encrypted = Path.GetTempFileName(), decrypted = Path.GetTempFileName()
        Run(form.btnEncrypt, original, encrypted, "richtig")
        ' A wrong password produces exactly one error window and no success message.
        Assert.Equal({"Fehler: Falsches Passwort"}, Run(form.btnDecrypt, encrypted, decrypted, "falsch"))
        ' Reusing the same target checks that the failed attempt left it writable.
        Assert.Equal({"Datei entschlüsselt: Datei entschlüsselt!"}, Run(form.btnDecrypt, encrypted, decrypted, "richtig"))
        Assert.Equal(File.ReadAllBytes(original), File.ReadAllBytes(decrypted))
    End Sub

    <Fact>
    Public Sub EncryptAndDecryptReplaceLongerTargets()
        ' The file kurz holds 4 characters, while the original holds over 3000.
        Dim encrypted = Path.GetTempFileName(), decrypted = Path.GetTempFileName(), kurz = Path.GetTempFileName()
        File.WriteAllText(kurz, "kurz")
        Run(form.btnEncrypt, original, encrypted, "pw")
        ' Both targets now hold longer content: encrypted from the first run, decrypted from this
        ' copy.
        File.Copy(original, decrypted, True)
        Run(form.btnEncrypt, kurz, encrypted, "pw")
        Run(form.btnDecrypt, encrypted, decrypted, "pw")
        ' If either write kept the old length, leftover bytes would follow "kurz" and this
        ' comparison would fail.
        Assert.Equal("kurz", File.ReadAllText(decrypted))
    End Sub

    <Fact>
    Public Sub AboutShowsVersion()
        ' Assert.Single fails unless exactly one window opened, and it returns that window's
        ' "caption: text".
        Dim about = Assert.Single(Shown(form.btnAbout))
        Assert.EndsWith("Crypt" & vbCrLf & vbCrLf & "Version 1.0" & vbCrLf & vbCrLf & "Copyright © by Max Mustermann", about)
    End Sub
End Class
