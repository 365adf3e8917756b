Imports System.Security.Cryptography
Imports System.Text
Public Class CryptorEngine

    ''' <summary>
    ''' Encrypts a given text
    ''' </summary>
    ''' <param name="toEncrypt">The text to encrypt</param>
    ''' <param name="useHashing">Should a hashing algorithm be used prior to encrypting</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Encrypt(ByVal toEncrypt As String, ByVal useHashing As Boolean) As String


        Dim keyArray As Byte()
        Dim toEncryptArray As Byte() = UTF8Encoding.UTF8.GetBytes(toEncrypt)


        Dim secretKey As String = My.Resources.sk

        'If hashing use get hashcode regards to your key
        If useHashing Then
            'Always release the resources and flush data
            ' of the Cryptographic service provide
            Dim hashmd5 As New MD5CryptoServiceProvider
            keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(secretKey))
            hashmd5.Clear()
        Else
            'If not hashing then get the character array of the key
            keyArray = UTF8Encoding.UTF8.GetBytes(secretKey)
        End If
        Dim tdes As New TripleDESCryptoServiceProvider
        'set the secret key for the tripleDES algorithm
        tdes.Key = keyArray
        tdes.Mode = CipherMode.ECB
        tdes.Padding = PaddingMode.PKCS7
        Dim cTransform As ICryptoTransform = tdes.CreateEncryptor
        Dim resultArray As Byte() = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)
        tdes.Clear()
        Return Convert.ToBase64String(resultArray, 0, resultArray.Length)
    End Function
    ''' <summary>
    ''' Decrypts a given text
    ''' </summary>
    ''' <param name="cipherString">The text to decrypt</param>
    ''' <param name="useHashing">Should a hashing algorithm be used prior to encrypting</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Decrypt(ByVal cipherString As String, ByVal useHashing As Boolean) As String
        Dim keyArray As Byte()
        'get the byte code of the string
        Dim toEncryptArray As Byte() = Convert.FromBase64String(cipherString)
        Dim secretKey As String = My.Resources.sk

        If useHashing Then
            'if hashing was used get the hash code with regards to your key
            Dim hashmd5 As New MD5CryptoServiceProvider
            keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(secretKey))
            'release any resource held by the MD5CryptoServiceProvider
            hashmd5.Clear()
        Else
            'if hashing was not implemented get the byte code of the key
            keyArray = UTF8Encoding.UTF8.GetBytes(secretKey)
        End If

        Dim tdes As New TripleDESCryptoServiceProvider
        'set the secret key for the tripleDES algorithm
        tdes.Key = keyArray
        tdes.Mode = CipherMode.ECB
        tdes.Padding = PaddingMode.PKCS7
        Dim cTransform As ICryptoTransform = tdes.CreateDecryptor
        Dim resultArray As Byte() = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)
        'Release resources held by TripleDes Encryptor                
        tdes.Clear()
        'return the Clear decrypted TEXT
        Return UTF8Encoding.UTF8.GetString(resultArray)
    End Function
End Class
