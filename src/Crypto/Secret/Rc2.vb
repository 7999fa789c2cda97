Option Compare Text

Imports System.Security.Cryptography

Namespace Crypto.Secret
  ''' <summary>
  ''' Ver- und Entschlüsselung von Dateien mit RC2.
  ''' </summary>
  Public Class Rc2
    Inherits _BaseEncryption
#Region "   Constructors & Destructors"

    ''' <summary>
    ''' Created once and reused for the life of the shared instance. Transforms are always taken
    ''' with an explicit key and IV, so the Key and IV the object generates for itself play no part.
    ''' </summary>
    Private mRc2 As System.Security.Cryptography.RC2

    ''' <summary>
    ''' Instanziert den <see cref="System.Security.Cryptography.RC2"></see>.
    ''' </summary>
    Private Sub New()
      MyBase.New()
      mRc2 = System.Security.Cryptography.RC2.Create
    End Sub

    ''' <summary>
    ''' Nothing until Create first runs; afterwards it holds the single Rc2 object.
    ''' </summary>
    Private Shared mInstance As Rc2 = Nothing

    ''' <summary>
    ''' Creates the object lazily on the first call and returns it on every later call. Because the
    ''' constructor is private, every caller shares this one object and whatever state is set on it.
    ''' </summary>
    Public Shared Function Create() As Rc2
      If mInstance Is Nothing Then mInstance = New Rc2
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
      'Hole Daten aus der RC2
      Dim myK As Byte() = GetKey()
      ' Both values are fetched again on each call. Passwort must therefore hold the same value at
      ' decryption as at encryption, or a different key is used.
      Dim myIV As Byte() = GetIV()
      'Hole Verschlüsselungs-Objekt
      Dim rc2e As ICryptoTransform = mRc2.CreateEncryptor(myK, myIV)

      'Rufe Aktion auf
      MyBase.PerformEncryption(rc2e, inputFilePath, outputFilePath)
    End Sub

#End Region
#Region "   Decrypt"

    ''' <summary>
    ''' Entschlüsselt die Datei.
    ''' </summary>
    ''' <param name="inputFilePath">Datei die Entschlüsselt werden soll.</param>
    ''' <param name="outputFilePath">Entschlüsselte Datei.</param>
    Public Overrides Sub Decrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
      'Hole Daten aus der RC2
      Dim myK As Byte() = GetKey()
      Dim myIV As Byte() = GetIV()
      'Hole Verschlüsselungs-Objekt
      Dim rc2d As ICryptoTransform = mRc2.CreateDecryptor(myK, myIV)

      'Rufe Aktion auf
      MyBase.PerformDecryption(rc2d, inputFilePath, outputFilePath)
    End Sub

#End Region
#Region "   Description"

    Public Overrides ReadOnly Property Description() As String
      Get
        Dim sHelp As String = String.Empty
        sHelp = "Rivest Cipher 2" & vbNewLine & _
                "RC2 ist wie RC4, RC5, DES und IDEA eine symmetrische Verschlüsselung für " & _
                "die Datenübertragung in öffentlichen Netzen. Dieses Verfahren mit " & _
                "Blockchiffre kann einen Datenblock mit fester Länge verschlüsseln, wobei " & _
                "die variable Schlüssellänge 1 bis zu 1024 Bit betragen kann. Die Blocklänge " & _
                "beträgt 64 Bit und es der Algoritmus wird 18 mal durchlaufen. Der Schlüssel " & _
                "wird von einem Zufallsgenerator erzeugt. Das Verfahren wurde von Ronald L. " & _
                "Rivest entwickelt und ist in RFC 2268 beschrieben."

        Return sHelp
      End Get
    End Property

#End Region
#Region "   Properties"

    ''' <summary>
    ''' Returns a 16-byte, 128-bit RC2 key. It is either the built-in bytes or, when Passwort is not
    ''' empty, the whole MD5 hash of the password's UTF-8 bytes.
    ''' </summary>
    Private Function GetKey() As Byte()
      Dim keys(15) As Byte
      keys(0) = &H1
      keys(1) = &H23
      keys(2) = &H45
      keys(3) = &H67
      keys(4) = &H89
      keys(5) = &HAB
      keys(6) = &HCD
      keys(7) = &HEF
      keys(8) = &H1
      keys(9) = &H23
      keys(10) = &H45
      keys(11) = &H67
      keys(12) = &H89
      keys(13) = &HAB
      keys(14) = &HCD
      keys(15) = &HEF

      Dim md As New MD5CryptoServiceProvider

      '...wenn der Benutzer etwas eingibt.
      If Not Passwort = vbNullString Then
        Dim passwortHex As Byte()
        ' MD5 always yields 16 bytes, so the key is 128 bits whatever the password length. For
        ' example, "a" and a forty-character phrase both give 16-byte keys.
        passwortHex = md.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passwort))

        Return passwortHex
      End If

      ' Reached only when Passwort is Nothing or "". VB string equality treats those two values as
      ' equal, so both fall through to the default key.
      Return keys
    End Function

    ''' <summary>
    ''' Allocates a 16-element array but assigns only indices 0 to 7. The remaining eight elements
    ''' keep the default Byte value, and the same vector is returned on every call.
    ''' </summary>
    Private Function GetIV() As Byte()
      Dim vector(15) As Byte
      vector(0) = &H28
      vector(1) = &H1B
      vector(2) = &H5B
      vector(3) = &HE
      vector(4) = &HF5
      vector(5) = &H97
      vector(6) = &HB3
      vector(7) = &H38
      Return vector
    End Function

#End Region
  End Class
End Namespace
