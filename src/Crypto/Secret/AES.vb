Option Compare Text
Imports System.Security.Cryptography

Namespace Crypto.Secret
Public Class AES
    Inherits _BaseEncryption

    Private mAes As System.Security.Cryptography.Aes
    Private Shared mInstance As AES = Nothing

    Private Sub New()
        mAes = System.Security.Cryptography.Aes.Create()
    End Sub

    Public Shared Function Create() As AES
        If mInstance Is Nothing Then
            mInstance = New AES
        End If
        Return mInstance
    End Function

    Public Overrides Sub Encrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
        Dim key As Byte() = GetKey()
        Dim IV As Byte() = GetIV()
        Dim encryptor As ICryptoTransform = mAes.CreateEncryptor(GetKey(), GetIV())
        PerformEncryption(encryptor, inputFilePath, outputFilePath)
    End Sub

    Public Overrides Sub Decrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
        Dim key As Byte() = GetKey()
        Dim IV As Byte() = GetIV()
        Dim decryptor As ICryptoTransform = mAes.CreateDecryptor(key, IV)
        PerformDecryption(decryptor, inputFilePath, outputFilePath)
    End Sub

    Public Overrides ReadOnly Property Description() As String
        Get
            Dim str As String = String.Empty
            str = "Advanced Encryption Standard" & vbNewLine & _
            "Bisher war der Data Encryption Standard (DES) der am häufigsten genutzte symmetrische Algorithmus zum Verschlüsseln von Daten. Trotzdem wurde er oft stark kritisiert. Da er lange Zeit nicht vollständig veröffentlicht war, wurden sogar Hintertüren der NSA vermutet, die allerdings nie gefunden wurden. Zweifel an der Sicherheit von DES waren jedoch begründet (schließlich benutzt DES nur einen 56 Bit langen Schlüssel) und wurden durch die Electronic Frontier Foundation bestätigt, die 1998 eine Maschine zur Dechiffrierung von DES mittels Brute-Force-Verfahren bauten. 3DES bot sich als eine vorübergehende Lösung an, ist jedoch recht langsam und die verwendete Blocklänge von 64 Bit ist ein potenzielles Sicherheitsrisiko. Es musste also ein neuer Verschlüsselungsstandard entwickelt werden, der nicht die Fehler seiner Vorgänger besitzt." & vbNewLine & _
            "AES ist in den USA für staatliche Dokumente mit höchster Geheimhaltungsstufe zugelassen."
            Return str
        End Get
    End Property

    Private Function GetKey() As Byte()
        Dim Key(31) As Byte
        Key(0) = CByte(0)
        Key(1) = CByte(0)
        Key(2) = CByte(0)
        Key(3) = CByte(0)
        Key(4) = CByte(0)
        Key(5) = CByte(0)
        Key(6) = CByte(0)
        Key(7) = CByte(0)
        Key(8) = CByte(0)
        Key(9) = CByte(0)
        Key(10) = CByte(0)
        Key(11) = CByte(0)
        Key(12) = CByte(0)
        Key(13) = CByte(0)
        Key(14) = CByte(0)
        Key(15) = CByte(0)
        Key(16) = CByte(0)
        Key(17) = CByte(0)
        Key(18) = CByte(0)
        Key(19) = CByte(0)
        Key(20) = CByte(0)
        Key(21) = CByte(0)
        Key(22) = CByte(0)
        Key(23) = CByte(0)
        Key(24) = CByte(0)
        Key(25) = CByte(0)
        Key(26) = CByte(0)
        Key(27) = CByte(0)
        Key(28) = CByte(0)
        Key(29) = CByte(0)
        Key(30) = CByte(0)
        Key(31) = CByte(0)

        Dim md5 As New MD5CryptoServiceProvider
        If Passwort <> Nothing Then
            Dim pwd As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passwort))
            Key = pwd
        End If

        Return Key
    End Function

    Private Function GetIV() As Byte()
        Dim a(15) As Byte
        a(0) = CType(30, Byte)
        a(1) = CType(185, Byte)
        a(2) = CType(3, Byte)
        a(3) = CType(73, Byte)
        a(4) = CType(26, Byte)
        a(5) = CType(247, Byte)
        a(6) = CType(160, Byte)
        a(7) = CType(124, Byte)
        a(8) = CType(211, Byte)
        a(9) = CType(112, Byte)
        a(10) = CType(251, Byte)
        a(11) = CType(250, Byte)
        a(12) = CType(69, Byte)
        a(13) = CType(25, Byte)
        a(14) = CType(132, Byte)
        a(15) = CType(1, Byte)
        Return a
    End Function

End Class
End Namespace
