Option Compare Text

Imports System.Security.Cryptography

Namespace Crypto.Secret
  '---------------------------------------------------------------------------------------
  ' DES
  '
  ' (Data Encryption Standard)
  '---------------------------------------------------------------------------------------
  Public Class DES
    Inherits _BaseEncryption
#Region "   Declarations"

    ''' <summary>
    ''' The algorithm object is created once in the constructor and kept for the life of the shared
    ''' instance. Encrypt and Decrypt only ask it for transforms, always passing an explicit key and
    ''' IV, so the Key and IV it generates for itself are never used.
    ''' </summary>
    Private mDes As System.Security.Cryptography.DES

#End Region
#Region "   Constructors & Destructors"

    ''' <summary>
    ''' Instanziert den <see cref="System.Security.Cryptography.DES"></see>.
    ''' </summary>
    Private Sub New()
      MyBase.New()
      mDes = System.Security.Cryptography.DES.Create
    End Sub

    ''' <summary>
    ''' Stays Nothing until the first call to Create and then holds the only DES object this class
    ''' hands out.
    ''' </summary>
    Private Shared mInstance As DES = Nothing

    ''' <summary>
    ''' Builds the object on the first call and returns that same object on every later call. The
    ''' constructor is private, so this is the only way to get an instance, and any state set on it
    ''' is seen by every caller.
    ''' </summary>
    Public Shared Function Create() As DES
      If mInstance Is Nothing Then mInstance = New DES
      Return mInstance
    End Function

#End Region
#Region "   Encrypt"

    Public Overrides Sub Encrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
      'Hole Daten aus der DES
      Dim myK As Byte() = GetKey()
      ' Key and IV are rebuilt from the current Passwort on every call. A file therefore decrypts
      ' correctly only when Passwort has the same value it had when the file was encrypted.
      Dim myIV As Byte() = GetIV()

      'Hole Verschlüsselungs-Objekt
      Dim enc As ICryptoTransform = mDes.CreateEncryptor(myK, myIV)

      'Rufe Aktion auf.
      MyBase.PerformEncryption(enc, inputFilePath, outputFilePath)
    End Sub

#End Region
#Region "   Decrypt"

    Public Overrides Sub Decrypt(ByVal inputFilePath As String, ByVal outputFilePath As String)
      'Hole Daten aus der DES
      Dim myK As Byte() = GetKey()
      ' Because GetIV never varies, the same password and the same input file always produce
      ' identical output.
      Dim myIV As Byte() = GetIV()

      'Hole Verschlüsselungs-Objekt
      Dim desd As ICryptoTransform = mDes.CreateDecryptor(myK, myIV)

      'Rufe Aktion auf
      MyBase.PerformDecryption(desd, inputFilePath, outputFilePath)
    End Sub

#End Region
#Region "   Help-Text"

    Public Overrides ReadOnly Property Description() As String
      Get
        Dim sHelp As String = String.Empty
        sHelp = "Data-Encryption-Standard" & vbNewLine & _
                "Der DES ist ein vom amerikanischen National Bureau of Standards " & _
                "(NBS) entwickelter kryptografischer Algorithmus d.h. ein abgeschlossener " & _
                "Verschlüsselungsrechenvorgang mit einer sich zyklisch wiederholenden " & _
                "Gesetzmäßigkeit für die Verschlüsselung und Entschlüsselung von Daten. " & _
                "Der DES-Algorithmus wurde in den 70er-Jahren von IBM für das National " & _
                "Bureau of Standard entwickelt und benutzt einen 64-Bit-Schlüssel, der " & _
                "Kombinationen von Substitutionschiffre, Transpositionschiffre und " & _
                "Exklusiv-Oder-Funktionen (XOR) ermöglicht. Der 64-Bit-Datensatz besteht " & _
                "aus einer effektiven Schlüssellänge von 56 Bits und 8 Parity-Bits, das " & _
                "zugrunde liegende Verschlüsselungsverfahren heißt Lucifer. Dieses " & _
                "Verfahren gilt z. Zt. als sehr unsicher!"

        Return sHelp
      End Get
    End Property

#End Region
#Region "   Properties"

    ''' <summary>
    ''' Returns an 8-byte DES key. When Passwort is empty it is the built-in bytes; otherwise it is
    ''' the first 8 of the 16 bytes of the MD5 hash of the password's UTF-8 encoding.
    ''' </summary>
    Private Function GetKey() As Byte()
      Dim keys(7) As Byte
      keys(0) = &H1
      keys(1) = &H23
      keys(2) = &H45
      keys(3) = &H67
      keys(4) = &H89
      keys(5) = &HAB
      keys(6) = &HCD
      keys(7) = &HEF

      '...wenn der Benutzer etwas eingibt: die ersten 8 Byte des md5-Hashs.
      If Not Passwort = vbNullString Then
        Dim md As New MD5CryptoServiceProvider
        ' A copy length of 8 overwrites all eight default bytes, so no part of the built-in key
        ' survives once a password is given.
        Array.Copy(md.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passwort)), keys, 8)
      End If
      Return keys
    End Function

    ''' <summary>
    ''' Eight bytes, matching the 64-bit DES block. It is the same for every call and every
    ''' password.
    ''' </summary>
    Private Function GetIV() As Byte()
      Dim vector(7) As Byte
      vector(0) = &H70
      vector(1) = &H8D
      vector(2) = &HA0
      vector(3) = &HF
      vector(4) = &H5E
      vector(5) = &HD6
      vector(6) = &HB6
      vector(7) = &H6E
      Return vector
    End Function

#End Region
  End Class
End Namespace
