''' <summary>
''' Rewrites the encrypted connection file WinLic\LicSvr.key on the drive of the current directory;
''' for example, CurDir "C:\Apps" gives "C:\WinLic\LicSvr.key". Grabar_AccBD reads and decrypts the
''' file's first line, then splits it by fixed position: characters 1-50 go to modSvrSql, 51-58 to
''' modPswSql and 59-64 to modAccBD. It then reconciles modAccBD with modAccBD2: "010010" forces
''' modAccBD to "010010", "010110" turns "011010" into "010010", and any other value leaves it
''' unchanged. Next it pads the server name to 50 and the password to 8 characters, appends modAccBD
''' and modAccBD2, encrypts the line and overwrites the file with it. A read failure shows a message
''' box, but the write still runs with the module values held at that point; a write failure is
''' silently ignored.
''' </summary>
Public Class claseGrabarCnxLicSvr

    Dim strPathLicSvr As String = Mid(CurDir(), 1, 2) & "\WinLic\LicSvr.key"
    Dim strRegistro As String
    Dim strRegPrm As RegistroParametro
    Dim FuncCls As New EncDecMD5
    Dim strLinea As String
    Dim objStreamReader As IO.StreamReader
    Dim objDesencriptado As Object
    Dim objStreamWriter As IO.StreamWriter
    Dim objEncriptado As Object

    Sub Grabar_AccBD()
        '//////////////////////////////////////////////////////////
        '///  LEER ARCHIVO DE CONEXION SOLAMENTE PARA TOMAR EL
        '///  CONTENIDO DEL CONECCION A SERVIDOR SQL
        '//////////////////////////////////////////////////////////

        Try
            objStreamReader = New IO.StreamReader(strPathLicSvr)
            strLinea = objStreamReader.ReadLine
            '///////////////////////////////////////
            '/// DESENCRIPTAR contenido del archivo
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            modSvrSql = Mid(strLinea, 1, 50).Trim
            modPswSql = Mid(strLinea, 51, 8).Trim
            modAccBD = Mid(strLinea, 59, 6).Trim
            '///////////////////////
            objStreamReader.Close()
            Select Case modAccBD2
                Case "010010" : modAccBD = "010010"
                Case "010110" : If modAccBD = "011010" Then modAccBD = "010010"
                Case "011010"
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        '*******************************************************
        Try
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicSvr, False)

            modSvrSql = modSvrSql & StrDup(50 - Len(modSvrSql), " ")
            modPswSql = modPswSql & StrDup(8 - Len(modPswSql), " ")

            strLinea = ""
            strLinea = strLinea & modSvrSql
            strLinea = strLinea & modPswSql
            strLinea = strLinea & modAccBD
            strLinea = strLinea & modAccBD2

            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch ex As Exception
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
        End Try

    End Sub

End Class
