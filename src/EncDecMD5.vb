Imports System.Security.Cryptography
''' <summary>
''' Both methods pass their input and the same fixed key to claseEncryptDecrypt, and both turn any
''' exception into an empty result.
''' </summary>
Public Class EncDecMD5
    ''' <summary>
    ''' If the helper throws, the empty string set beforehand is returned instead of an error.
    ''' </summary>
    Function EncryptPassword(ByVal Password As String) As String
        Dim strCadena, strLlave As String

        strCadena = ""
        strLlave = "CLAVE_CIFRADO"

        Try
            strCadena = claseEncryptDecrypt.EncryptPasswordMD5(Password, strLlave)
        Catch ex As Exception
            Return strCadena
        End Try

        Return strCadena

    End Function
    ''' <summary>
    ''' Reverses EncryptPassword using the same key, so only text encrypted with that key can be
    ''' read back.
    ''' </summary>
    Function DecryptPassword(ByVal Password As String) As String
        Dim strCadena, strLlave As String

        strCadena = ""
        strLlave = "CLAVE_CIFRADO"

        Try
            strCadena = claseEncryptDecrypt.DecryptPasswordMD5(Password, strLlave)
        Catch ex As Exception
            Return strCadena
        End Try

        Return strCadena

    End Function
End Class
