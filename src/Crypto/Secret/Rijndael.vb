Option Compare Text

Imports System.Security.Cryptography

Namespace Crypto.Secret
  ''' <summary>
  ''' Ver- und Entschlüsselung von Dateien mit Rijndael.
  ''' </summary>
  Public Class Rijndael
    Inherits _BaseEncryption
#Region "   Declarations"

    ''' <summary>
    ''' Created once in the constructor and reused. Each transform receives an explicit key and IV,
    ''' so the random Key and IV this object produces on creation are ignored.
    ''' </summary>
    Private mRijndael As System.Security.Cryptography.Rijndael

#End Region
#Region "   Constructors & Destructors"

    ''' <summary>
    ''' Instanziert den <see cref="System.Security.Cryptography.Rijndael"></see>.
    ''' </summary>
    Private Sub New()
      MyBase.New()
      mRijndael = System.Security.Cryptography.Rijndael.Create
    End Sub

    ''' <summary>
    ''' Remains Nothing until Create is first called; after that it holds the single instance.
    ''' </summary>
    Private Shared mInstance As Rijndael = Nothing

    ''' <summary>
    ''' Lazily builds the instance on the first call and returns that same object afterwards. The
    ''' private constructor makes this the only entry point, so all callers share one object.
    ''' </summary>
    Public Shared Function Create() As Rijndael
      If mInstance Is Nothing Then mInstance = New Rijndael
      Return mInstance
    End Function

#End Region
#Region "   Encrypt"

    ''' <summary>
    ''' Verschlüsselt die Quelldatei.
    ''' </summary>
    ''' <param name="inputFilePath">Datei die Verschlüsselt werden soll.</param>
    ''' <param name="outputFilePath">Verschlüsselte Datei.</param>
    Public Overrides Sub Encrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
      'Hole Daten aus der Rijndael
      Dim myK As Byte() = GetKey()
      ' Key and IV are recalculated from Passwort on each call. Decryption succeeds only if
      ' Passwort matches its value at encryption time, because that value alone selects the key.
      Dim myIV As Byte() = GetIV()

      'Hole Verschlüsselungs-Objekt
      Dim encryptor As ICryptoTransform = mRijndael.CreateEncryptor(myK, myIV)
      'Rufe Aktion auf
      MyBase.PerformEncryption(encryptor, inputFilePath, outputFilePath)
    End Sub

#End Region
#Region "   Decrypt"

    ''' <summary>
    ''' Entschlüsselt die Datei.
    ''' </summary>
    ''' <param name="inputFilePath">Datei die Entschlüsselt werden soll.</param>
    ''' <param name="outputFilePath">Entschlüsselte Datei.</param>
    Public Overrides Sub Decrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
      'Hole Daten aus der Rijndael
      Dim myK As Byte() = GetKey()
      Dim myIV As Byte() = GetIV()

      'Hole Verschlüsselungs-Objekt
      Dim decryptor As ICryptoTransform = mRijndael.CreateDecryptor(myK, myIV)
      'Rufe Aktion auf
      MyBase.PerformDecryption(decryptor, inputFilePath, outputFilePath)
    End Sub

#End Region
#Region "   Description"

    ''' <summary>
    ''' Read-only help text for this algorithm. It is rebuilt on every read, and the initial
    ''' String.Empty is always replaced before it is returned.
    ''' </summary>
    Public Overrides ReadOnly Property Description() As String
      Get
        Dim sHelp As String = String.Empty
        sHelp = "Rijndael" & vbNewLine & _
                "Der Name Rijndael leitet sich aus den Namen der belgischen Kryptologen und " & _
                "Urheber dieses Verschlüsselungsverfahrens Joan Daemen und Vincent Rijmen ab. " & _
                "Bei Rijndael erfolgt die Verschlüsselung mit einem Schlüssel , der 128, 192 " & _
                "oder 256 Bit groß ist, somit ist eine erhöhte Sicherheit gegenüber Brute-Force " & _
                "Angriffen gewährleistet. Außerdem arbeitet dieses Verschlüsselungsverfahren " & _
                "dreimal schneller als DES in Software. Dieses Verfahren ist sowohl für den " & _
                "sicheren Austausch von Schlüsseln als auch für die Übertragung von Daten mit " & _
                "einer Länge von 128 oder 256 Bit einsetzbar."

        Return sHelp
      End Get
    End Property

#End Region
#Region "   Properties"

    ''' <summary>
    ''' The key length depends on whether a password is set. With no password it returns the 32-byte
    ''' default, a 256-bit key. With a password it returns the 16-byte MD5 hash, a 128-bit key. The
    ''' same password therefore always gives the same key size.
    ''' </summary>
    Private Function GetKey() As Byte()
      'Key
      Dim key(31) As Byte
      key(0) = &H1
      key(1) = &H23
      key(2) = &H45
      key(3) = &H67
      key(4) = &H89
      key(5) = &HAB
      key(6) = &HCD
      key(7) = &HEF
      key(8) = &H1
      key(9) = &H23
      key(10) = &H45
      key(11) = &H67
      key(12) = &H89
      key(13) = &HAB
      key(14) = &HCD
      key(15) = &HEF
      key(16) = &H1
      key(17) = &H23
      key(18) = &H45
      key(19) = &H67
      key(20) = &H89
      key(21) = &HAB
      key(22) = &HCD
      key(23) = &HEF
      key(24) = &H1
      key(25) = &H23
      key(26) = &H45
      key(27) = &H67
      key(28) = &H89
      key(29) = &HAB
      key(30) = &HCD
      key(31) = &HEF

      'md5 hash with provided key password
      Dim md As New MD5CryptoServiceProvider


      '...wenn der Benutzer etwas eingibt.
      If Not Passwort = vbNullString Then
        Dim passwortHex As Byte()
        ' The password is encoded as UTF-8 before hashing, so non-ASCII characters contribute
        ' their multi-byte encodings to the hash.
        passwortHex = md.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passwort))

        ' Returns the 16-byte hash directly, without padding or copying it into the 32-byte array.
        Return passwortHex
      End If

      ' Reached when Passwort is Nothing or "", which VB string equality treats as the same value.
      Return key
    End Function


    ''' <summary>
    ''' Sixteen bytes, matching Rijndael's default 128-bit block size in .NET. The vector is fixed,
    ''' so identical password and input give identical output.
    ''' </summary>
    Private Function GetIV() As Byte()
      'Initialization Vector
      Dim iv(15) As Byte
      iv(0) = &H66
      iv(1) = &HE2
      iv(2) = &H4F
      iv(3) = &HAF
      iv(4) = &HE6
      iv(5) = &H6A
      iv(6) = &H2
      iv(7) = &H37
      iv(8) = &H57
      iv(9) = &HEB
      iv(10) = &H91
      iv(11) = &H3B
      iv(12) = &H87
      iv(13) = &H98
      iv(14) = &HD1
      iv(15) = &H15

      Return iv
    End Function

#End Region
  End Class
End Namespace
