Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Encrypts text into Base64 strings and decrypts it back with Rijndael, using a key and IV built
''' from the class constants. The constructor calls SymmCrypto, which creates the algorithm object,
''' loads passPhrase and initVector, and sets IsCorrectUser by comparing the given password with
''' passPhrase. EncryptString and DecryptString each rebuild the same key through GetLegalKey and
''' set the same IV before each transform. As a result, any instance can decrypt what another
''' produced.
''' </summary>
Public Class EncDec
    Dim initVector As String
    Dim mobjCryptoService As SymmetricAlgorithm
    Dim IsCorrectUser As Boolean = False
    Dim passPhrase As String
    Const RijndaelKey As String = "YOUR_RIJNDAEL_KEY_32_CHARACTERS_"
    Const RijndaelIV As String = "YOUR_RIJNDAEL_IV"
    Const cVFUserPassword As String = "YOUR_USER_PASSWORD"
    Sub New()
        MyBase.New()
        SymmCrypto(cVFUserPassword)
    End Sub
    ''' <summary>
    ''' Must run before EncryptString or DecryptString, because it creates mobjCryptoService, which
    ''' both of them use.
    ''' </summary>
    Public Sub SymmCrypto(ByVal PassWord As String)
        Try
            mobjCryptoService = New RijndaelManaged
            passPhrase = RijndaelKey
            initVector = RijndaelIV
            Init(PassWord)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub Init(ByVal PassWord As String)
        Try
            If PassWord = passPhrase Then
                IsCorrectUser = True
            Else
                IsCorrectUser = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Pads the key with spaces up to the next legal key size, stepping from MinSize by SkipSize,
    ''' and returns its ASCII bytes.
    ''' </summary>
    Private Function GetLegalKey(ByVal Key As String) As Byte()
        Dim sTemp As String
        Try
            If mobjCryptoService.LegalKeySizes.Length > 0 Then
                Dim lessSize As Integer = 0, moreSize As Integer = mobjCryptoService.LegalKeySizes(0).MinSize
                ' For Rijndael (MinSize 128, SkipSize 64), a 20-character key is 160 bits, which
                ' exceeds 128, so moreSize steps to 192. The loop then stops, and the key is
                ' padded to 24 characters.
                Do While (Key.Length * 8) > moreSize
                    lessSize = moreSize
                    moreSize += mobjCryptoService.LegalKeySizes(0).SkipSize
                Loop
                sTemp = Key.PadRight(CInt(moreSize / 8), " "c)
            Else
                sTemp = Key
            End If
            Return System.Text.ASCIIEncoding.ASCII.GetBytes(sTemp)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function EncryptString(ByVal plainText As String) As String
        Try
            Dim memStream As New MemoryStream
            Dim initVectorBytes As Byte()
            Dim plainTextBytes As Byte()
            Dim legalKey As Byte()
            ' The IV length must match the block size, which is 16 bytes by default. Setting a
            ' different length throws.
            initVectorBytes = System.Text.ASCIIEncoding.ASCII.GetBytes(initVector)
            plainTextBytes = System.Text.UTF8Encoding.UTF8.GetBytes(plainText)
            legalKey = GetLegalKey(passPhrase)
            mobjCryptoService.Key = legalKey
            mobjCryptoService.IV = initVectorBytes
            Dim cryptoTransform As ICryptoTransform = mobjCryptoService.CreateEncryptor()
            Dim cryptoStream As New CryptoStream(memStream, cryptoTransform, CryptoStreamMode.Write)
            cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
            ' Writes the final padded block. Without it, the last partial block would be missing
            ' from memStream.
            cryptoStream.FlushFinalBlock()
            Dim cipherTextBytes As Byte()
            cipherTextBytes = memStream.ToArray()
            memStream.Close()
            cryptoStream.Close()
            Return Convert.ToBase64String(cipherTextBytes, 0, cipherTextBytes.Length)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function DecryptString(ByVal cipherText As String) As String
        Try
            Dim initVectorBytes As Byte()
            Dim cipherTextBytes As Byte()
            Dim legalKey As Byte()
            Dim StrReader As StreamReader
            initVectorBytes = System.Text.ASCIIEncoding.ASCII.GetBytes(initVector)
            ' Throws a FormatException if the input is not valid Base64.
            cipherTextBytes = System.Convert.FromBase64String(cipherText)
            legalKey = GetLegalKey(passPhrase)
            mobjCryptoService.Key = legalKey
            mobjCryptoService.IV = initVectorBytes
            Dim memStream As MemoryStream
            memStream = New MemoryStream(cipherTextBytes, 0, cipherTextBytes.Length)
            Dim cryptoTransform As ICryptoTransform = mobjCryptoService.CreateDecryptor()
            Dim cryptoStream As CryptoStream
            cryptoStream = New CryptoStream(memStream, cryptoTransform, CryptoStreamMode.Read)
            ' The reader's default UTF-8 decoding matches the UTF-8 encoding that EncryptString
            ' applied to the plaintext.
            StrReader = New StreamReader(cryptoStream)
            Return StrReader.ReadToEnd
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
