Imports System.Security.Cryptography
Imports System.IO

Namespace Crypto.Secret
''' <summary>
''' Subclasses build an ICryptoTransform; the streaming is done here.
''' </summary>
Public MustInherit Class _BaseEncryption
    ''' <summary>
    ''' Shared by every subclass; AES reads it when deriving its key.
    ''' </summary>
    Public Shared Passwort As String
    ''' <summary>
    ''' Set by PerformDecryption: False on success, True after any exception, for callers to check
    ''' after Decrypt.
    ''' </summary>
    Public Shared FalschesPasswort As Boolean
    Public MustOverride Sub Encrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
    Public MustOverride Sub Decrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
    Public MustOverride ReadOnly Property Description() As String

    Protected Sub PerformEncryption(ByVal encryptor As ICryptoTransform, ByVal inputFilePath As String, ByVal outputFilePath As String)
        Dim fsIn As New FileStream(inputFilePath, FileMode.Open, FileAccess.Read)
        Dim fsOut As New FileStream(outputFilePath, FileMode.Create, FileAccess.Write)
        Dim csEncrypt As New CryptoStream(fsOut, encryptor, CryptoStreamMode.Write)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer = 0

        Dim i As Long = 0
        ' Reads up to 1024 bytes per pass until the input length is reached, e.g. 2500 bytes as
        ' 1024, 1024, 452.
        While i < fsIn.Length
            bytesRead = fsIn.Read(buffer, 0, buffer.Length)
            csEncrypt.Write(buffer, 0, bytesRead)
            i += bytesRead
        End While

        ' Closing the CryptoStream first writes the final padded block into fsOut; with AES's
        ' default PKCS7 padding a 2500-byte input becomes 2512 bytes and an empty one 16.
        csEncrypt.Close()
        csEncrypt.Dispose()
        fsIn.Close()
        fsIn.Dispose()
        fsOut.Close()
        fsOut.Dispose()
    End Sub

    Protected Sub PerformDecryption(ByVal decryptor As ICryptoTransform, ByVal inputFilePath As String, ByVal outputFilePath As String)
        Dim fsIn As New FileStream(inputFilePath, FileMode.Open, FileAccess.Read)
        Dim fsOut As New FileStream(outputFilePath, FileMode.Create, FileAccess.Write)
        Dim csDecrypt As New CryptoStream(fsOut, decryptor, CryptoStreamMode.Write)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer = 0

        Dim i As Long = 0
        ' Cleared before each attempt so a previous failure does not linger.
        FalschesPasswort = False
        Try
            While i < fsIn.Length
                bytesRead = fsIn.Read(buffer, 0, buffer.Length)
                csDecrypt.Write(buffer, 0, bytesRead)
                i += bytesRead
            End While
            csDecrypt.Close()
            csDecrypt.Dispose()
            fsIn.Close()
            fsIn.Dispose()
            fsOut.Close()
            fsOut.Dispose()
        Catch ex As Exception
            fsIn.Close()
            fsOut.Close()
            FalschesPasswort = True
            MessageBox.Show("Falsches Passwort", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
End Class
End Namespace
