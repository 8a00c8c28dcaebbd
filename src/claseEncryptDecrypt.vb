Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Reversible text encryption used by EncDecMD5: TripleDES (ECB) keyed by the MD5 hash of the key,
''' Base64 text out. The key files, ss.dat and vSft.dat are written in this format.
''' </summary>
Public Class claseEncryptDecrypt
    Private Shared Function Crear_TripleDes(ByVal strLlave As String) As TripleDESCryptoServiceProvider
        Dim objDes As New TripleDESCryptoServiceProvider
        objDes.Key = New MD5CryptoServiceProvider().ComputeHash(Encoding.UTF8.GetBytes(strLlave))
        objDes.Mode = CipherMode.ECB
        Return objDes
    End Function

    Public Shared Function EncryptPasswordMD5(ByVal strTexto As String, ByVal strLlave As String) As String
        Dim bytTexto As Byte() = Encoding.UTF8.GetBytes(strTexto)
        Return Convert.ToBase64String(Crear_TripleDes(strLlave).CreateEncryptor().TransformFinalBlock(bytTexto, 0, bytTexto.Length))
    End Function

    Public Shared Function DecryptPasswordMD5(ByVal strTexto As String, ByVal strLlave As String) As String
        Dim bytTexto As Byte() = Convert.FromBase64String(strTexto)
        Return Encoding.UTF8.GetString(Crear_TripleDes(strLlave).CreateDecryptor().TransformFinalBlock(bytTexto, 0, bytTexto.Length))
    End Function
End Class
