Option Compare Text
Imports System.Security.Cryptography

Namespace Crypto.Secret
''' <summary>
''' Encrypts and decrypts whole files with AES; the key comes from the shared Passwort and the IV is
''' fixed, so Decrypt restores only files encrypted under the same Passwort.
''' </summary>
Public Class AES
    Inherits _BaseEncryption

    Private mAes As System.Security.Cryptography.Aes
    ''' <summary>
    ''' Single shared instance returned by Create; the constructor is private.
    ''' </summary>
    Private Shared mInstance As AES = Nothing

    Private Sub New()
        mAes = System.Security.Cryptography.Aes.Create()
    End Sub

    ''' <summary>
    ''' Builds the instance on first call and returns that same object afterwards, so every caller
    ''' shares one Aes object.
    ''' </summary>
    Public Shared Function Create() As AES
        If mInstance Is Nothing Then
            mInstance = New AES
        End If
        Return mInstance
    End Function

    ''' <summary>
    ''' Key and IV are derived again on each call, so Passwort must be assigned before calling.
    ''' </summary>
    Public Overrides Sub Encrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
        Dim key As Byte() = GetKey()
        Dim IV As Byte() = GetIV()
        Dim encryptor As ICryptoTransform = mAes.CreateEncryptor(key, IV)
        PerformEncryption(encryptor, inputFilePath, outputFilePath)
    End Sub

    ''' <summary>
    ''' Mirrors Encrypt; with a different Passwort the decryptor fails and PerformDecryption sets
    ''' FalschesPasswort.
    ''' </summary>
    Public Overrides Sub Decrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
        Dim key As Byte() = GetKey()
        Dim IV As Byte() = GetIV()
        Dim decryptor As ICryptoTransform = mAes.CreateDecryptor(key, IV)
        PerformDecryption(decryptor, inputFilePath, outputFilePath)
    End Sub

    Public Overrides ReadOnly Property Description() As String
        Get
            Dim str As String = String.Empty
            ' Returns a fixed German text: a title line, then two paragraphs joined by vbNewLine.
            str = "Advanced Encryption Standard" & vbNewLine & _
            "Bisher war der Data Encryption Standard (DES) der am häufigsten genutzte symmetrische Algorithmus zum Verschlüsseln von Daten. Trotzdem wurde er oft stark kritisiert. Da er lange Zeit nicht vollständig veröffentlicht war, wurden sogar Hintertüren der NSA vermutet, die allerdings nie gefunden wurden. Zweifel an der Sicherheit von DES waren jedoch begründet (schließlich benutzt DES nur einen 56 Bit langen Schlüssel) und wurden durch die Electronic Frontier Foundation bestätigt, die 1998 eine Maschine zur Dechiffrierung von DES mittels Brute-Force-Verfahren bauten. 3DES bot sich als eine vorübergehende Lösung an, ist jedoch recht langsam und die verwendete Blocklänge von 64 Bit ist ein potenzielles Sicherheitsrisiko. Es musste also ein neuer Verschlüsselungsstandard entwickelt werden, der nicht die Fehler seiner Vorgänger besitzt." & vbNewLine & _
            "AES ist in den USA für staatliche Dokumente mit höchster Geheimhaltungsstufe zugelassen."
            Return str
        End Get
    End Property

    ''' <summary>
    ''' Starts from a 32-byte array; when Passwort is set it is replaced by its 16-byte MD5 hash, so
    ''' AES runs with a 128-bit key in that case and a 256-bit key otherwise.
    ''' </summary>
    Private Function GetKey() As Byte()
        Dim Key(31) As Byte
        Key(0) = 0
        Key(1) = 0
        Key(2) = 0
        Key(3) = 0
        Key(4) = 0
        Key(5) = 0
        Key(6) = 0
        Key(7) = 0
        Key(8) = 0
        Key(9) = 0
        Key(10) = 0
        Key(11) = 0
        Key(12) = 0
        Key(13) = 0
        Key(14) = 0
        Key(15) = 0
        Key(16) = 0
        Key(17) = 0
        Key(18) = 0
        Key(19) = 0
        Key(20) = 0
        Key(21) = 0
        Key(22) = 0
        Key(23) = 0
        Key(24) = 0
        Key(25) = 0
        Key(26) = 0
        Key(27) = 0
        Key(28) = 0
        Key(29) = 0
        Key(30) = 0
        Key(31) = 0

        Dim md5 As New MD5CryptoServiceProvider
        If Passwort <> Nothing Then
            ' Encoding as UTF-8 before hashing makes the key depend only on the password's
            ' characters.
            Dim pwd As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passwort))
            Key = pwd
        End If

        Return Key
    End Function

    ''' <summary>
    ''' Returns the same 16 bytes on every call, one AES block; Decrypt depends on getting exactly
    ''' the bytes Encrypt used.
    ''' </summary>
    Private Function GetIV() As Byte()
        Dim iv(15) As Byte
        iv(0) = 30
        iv(1) = 185
        iv(2) = 3
        iv(3) = 73
        iv(4) = 26
        iv(5) = 247
        iv(6) = 160
        iv(7) = 124
        iv(8) = 211
        iv(9) = 112
        iv(10) = 251
        iv(11) = 250
        iv(12) = 69
        iv(13) = 25
        iv(14) = 132
        iv(15) = 1
        Return iv
    End Function

End Class
End Namespace
