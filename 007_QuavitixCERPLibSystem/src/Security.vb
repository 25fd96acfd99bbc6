Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Encrypts and decrypts text with DES, keyed by the first eight characters of basedata; text from
''' EncryptString reads back only through DecryptString with the same basedata.
''' </summary>
Public Class Security

    Protected basedata As String = "CHANGE_ME_ENCRYPTION_KEY"

    Public Sub New()

    End Sub

    Public Function EncryptString(ByVal strtext As String) As String

        Return Encrypt(strtext, basedata)

    End Function

    Public Function DecryptString(ByVal strtext As String) As String
        Return Decrypt(strtext, basedata)
    End Function

    Private Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        ' Decrypt uses the same fixed IV, and the two must stay identical.
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        ' Empty text maps to empty text in both directions without touching the cipher.
        If strText = "" Then Return ""

        Try
            ' DES needs an 8-byte key, so a key shorter than eight characters or holding
            ' multi-byte UTF-8 characters has the wrong length, and CreateEncryptor throws into
            ' the Catch.
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(strEncrKey, 8))

            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(strText)

            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock writes the padded last block; without it the output lacks its final
            ' bytes.
            cs.FlushFinalBlock()

            Return Convert.ToBase64String(ms.ToArray())

        Catch ex As Exception
            ' On failure the exception message is returned in place of ciphertext.
            Return ex.Message
        End Try

    End Function

    Private Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray() As Byte = {}

        If strText = "" Then Return ""

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()

            ' Input must be Base64 text from Encrypt; anything else throws and returns Nothing.
            inputByteArray = Convert.FromBase64String(strText)

            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()

            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Return encoding.GetString(ms.ToArray())

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class

''' <summary>
''' Rijndael in ECB mode with a 256-bit key built from an MD5 hash of the password given on each
''' call; Encrypt and Decrypt must build the key the same way.
''' </summary>
Public Class SimpleAES

    Public Sub New()

    End Sub

    Public Function Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim aes As New RijndaelManaged()
        Dim md5 As New MD5CryptoServiceProvider()

        Try
            Dim keyBytes(31) As Byte
            ' ASCII encoding turns non-ASCII password characters into "?", so such passwords can
            ' share a key.
            Dim passHash() As Byte = md5.ComputeHash(Encoding.ASCII.GetBytes(pass))
            Array.Copy(passHash, 0, keyBytes, 0, 16)
            ' The second copy starts at index 15 and overwrites the first copy's last byte; byte
            ' 31 keeps its initial value.
            Array.Copy(passHash, 0, keyBytes, 15, 16)
            aes.Key = keyBytes
            aes.Mode = CipherMode.ECB

            Dim encryptor As ICryptoTransform = aes.CreateEncryptor()
            Dim inputBytes() As Byte = Encoding.UTF8.GetBytes(input)
            Return Convert.ToBase64String(encryptor.TransformFinalBlock(inputBytes, 0, inputBytes.Length))

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim aes As New RijndaelManaged()
        Dim md5 As New MD5CryptoServiceProvider()

        Try
            Dim keyBytes(31) As Byte
            Dim passHash() As Byte = md5.ComputeHash(Encoding.ASCII.GetBytes(pass))
            Array.Copy(passHash, 0, keyBytes, 0, 16)
            Array.Copy(passHash, 0, keyBytes, 15, 16)
            aes.Key = keyBytes
            aes.Mode = CipherMode.ECB

            Dim decryptor As ICryptoTransform = aes.CreateDecryptor()
            ' Malformed Base64, a wrong password or damaged data throws and returns Nothing.
            Dim inputBytes() As Byte = Convert.FromBase64String(input)
            Return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(inputBytes, 0, inputBytes.Length))

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
