Option Compare Text

Imports System.Security.Cryptography

Namespace Crypto.Secret
  ''' <summary>
  ''' Ver- und Entschlüsselung von Dateien mit Triple-DES.
  ''' </summary>
  Public Class TripleDes
    Inherits _BaseEncryption
#Region "   Declarations"
    ''' <summary>
    ''' Created once and reused for every Encrypt and Decrypt call. Only transforms built with an
    ''' explicit key and IV are taken from it, so its own generated Key and IV go unused.
    ''' </summary>
    Private mTripleDes As System.Security.Cryptography.TripleDES

#End Region
#Region "   Constructors & Destructors"

    ''' <summary>
    ''' Instanziert den <see cref="System.Security.Cryptography.TripleDES"></see>.
    ''' </summary>
    Private Sub New()
      MyBase.New()
      mTripleDes = System.Security.Cryptography.TripleDES.Create
    End Sub

    ''' <summary>
    ''' Nothing until the first call to Create; afterwards it holds the only TripleDes object.
    ''' </summary>
    Private Shared mInstance As TripleDes = Nothing

    ''' <summary>
    ''' Creates the object on the first call and returns it on every later call. Because the
    ''' constructor is private, all callers share this one object and its state.
    ''' </summary>
    Public Shared Function Create() As TripleDes
      If mInstance Is Nothing Then mInstance = New TripleDes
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
      'Hole Daten aus der TripleDES
      Dim myK As Byte() = GetKey()
      ' Both values come from Passwort as it stands at this moment. The same password must
      ' therefore be set again before decrypting a file encrypted with it.
      Dim myIV As Byte() = GetIV()

      'Hole Verschlüsselungs-Objekt
      Dim tde As ICryptoTransform = mTripleDes.CreateEncryptor(myK, myIV)
      'Rufe Aktion auf
      MyBase.PerformEncryption(tde, inputFilePath, outputFilePath)
    End Sub

#End Region
#Region "   Decrypt"

    ''' <summary>
    ''' Entschlüsselt die Datei.
    ''' </summary>
    ''' <param name="inputFilePath">Datei die Entschlüsselt werden soll.</param>
    ''' <param name="outputFilePath">Entschlüsselte Datei.</param>
    Public Overrides Sub Decrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
      'Hole Daten aus der TripleDES
      Dim myK As Byte() = GetKey()
      Dim myIV As Byte() = GetIV()

      ' Uses the same GetKey and GetIV as Encrypt, so the transform only undoes files encrypted
      ' under an identical Passwort.
      Dim tdd As ICryptoTransform = mTripleDes.CreateDecryptor(myK, myIV)

      'Rufe Aktion auf
      MyBase.PerformDecryption(tdd, inputFilePath, outputFilePath)
    End Sub

#End Region
#Region "   Description"

    Public Overrides ReadOnly Property Description() As String
      Get
        Dim sHelp As String = String.Empty
        sHelp = "Triple Data Encryption Standard  (dreifach DES)" & vbNewLine & _
                "Symmetrisches Verschlüsselungsverfahren, das auf dem klassischen DES basiert, " & _
                "jedoch mit der doppelten Schlüsselänge arbeitet (112 Bit). Die zu verschlüsselnden " & _
                "Daten werden mit einer dreifachen Kombination des klassischen DES verschlüsselt. " & _
                "Aufgrund der Schlüssellänge gilt Triple-DES derzeit noch als sicheres Verfahren im " & _
                "Gegensatz zum einfachen DES, der durch Brute-Force-Attacken (bloßes Probieren von " & _
                "Schlüsseln) angreifbar ist."

        Return sHelp
      End Get
    End Property

#End Region
#Region "   Properties"

    ''' <summary>
    ''' With no password it returns the 24-byte default, three 8-byte DES keys in the three-key
    ''' form. With a password it returns the 16-byte MD5 hash, which TripleDES takes as the two-key
    ''' form, where the third key equals the first.
    ''' </summary>
    Private Function GetKey() As Byte()
      'Key
      Dim myK(23) As Byte
      myK(0) = &H1
      myK(1) = &H23
      myK(2) = &H45
      myK(3) = &H67
      myK(4) = &H89
      myK(5) = &HAB
      myK(6) = &HCD
      myK(7) = &HEF
      myK(8) = &H23
      myK(9) = &H45
      myK(10) = &H67
      myK(11) = &H89
      myK(12) = &HAB
      myK(13) = &HCD
      myK(14) = &HEF
      myK(15) = &H1
      myK(16) = &H45
      myK(17) = &H67
      myK(18) = &H89
      myK(19) = &HAB
      myK(20) = &HCD
      myK(21) = &HEF
      myK(22) = &H1
      myK(23) = &H23

      'md5 hash with provided key password
      Dim md As New MD5CryptoServiceProvider

      '...wenn der Benutzer etwas eingibt.
      If Not Passwort = vbNullString Then
        Dim passwortHex As Byte()
        ' UTF-8 bytes of the password are hashed; MD5 always yields 16 bytes regardless of the
        ' password length.
        passwortHex = md.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passwort))

        Return passwortHex
      End If

      ' Reached when Passwort is Nothing or "", because VB string equality treats both as equal.
      Return myK
    End Function

    ''' <summary>
    ''' Eight bytes, matching the 64-bit block that Triple-DES inherits from DES. It is the same for
    ''' every call.
    ''' </summary>
    Private Function GetIV() As Byte()
      'Initialization Vector
      Dim myIV(7) As Byte
      myIV(0) = &H4D
      myIV(1) = &H8C
      myIV(2) = &HEB
      myIV(3) = &HC7
      myIV(4) = &H5
      myIV(5) = &H6B
      myIV(6) = &H94
      myIV(7) = &H22

      Return myIV
    End Function

#End Region
  End Class
End Namespace
