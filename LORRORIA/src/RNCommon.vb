Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' The message security RNBase applies to each document it sends: the sender signs the payload with
''' the private key of their certificate, then it is enveloped (encrypted) for the recipient's public
''' key, both as PKCS#7 (CMS) messages.
''' </summary>
Public Class RNCommon

    ''' <summary>
    ''' Returns the encoded signed message, which carries the payload and the signer's certificate.
    ''' </summary>
    Public Shared Function SignMsg(ByVal msg() As Byte, ByVal signerCert As X509Certificate2) As Byte()
        Dim signedCms As New SignedCms(New ContentInfo(msg), False)
        signedCms.ComputeSignature(New CmsSigner(signerCert))
        Return signedCms.Encode()
    End Function

    ''' <summary>
    ''' Returns the encoded enveloped message, which only the holder of the recipient's private key
    ''' can open.
    ''' </summary>
    Public Shared Function EncryptMsg(ByVal msg() As Byte, ByVal recipientCert As X509Certificate2) As Byte()
        Dim envelopedCms As New EnvelopedCms(New ContentInfo(msg))
        envelopedCms.Encrypt(New CmsRecipient(recipientCert))
        Return envelopedCms.Encode()
    End Function

End Class
