Option Strict Off
Option Explicit On
Public Class claseLeerSSkey
	
	Dim strClaveLicencia As String
	Dim strLicencia As String
	Dim strValid As String
	
	Dim strRegistroLicencia As RegistroLicencia
	
	Dim FuncCls As New EncDecMD5
	Dim objStreamReader As System.IO.StreamReader
	Dim strLinea As String
	Dim objDesencriptado As Object
	Public Sub LeerSSkey()
		' The key file holds one encrypted line. Fields are fixed positions in the decrypted text,
		' for example the company name in characters 7 to 86 and mCod in 87 to 94.
		strLicencia = modPathLics & "\SS" & modClaveLicencia & ".key"
		Try
			objStreamReader = New System.IO.StreamReader(strLicencia)
			strLinea = objStreamReader.ReadLine
			objDesencriptado = FuncCls.DecryptPassword(strLinea)
			strLinea = objDesencriptado.ToString
			modAutorizaciones = Mid(strLinea, 103, 50).Trim
			modNombreEmpresa = Mid(strLinea, 7, 80).Trim
			modAutorizacionesDemo = Mid(strLinea, 153, 50).Trim
			modCnr = Mid(strLinea, 707, 3).Trim
			modLicPc = Mid(strLinea, 710, 6).Trim
            ' Kept untrimmed. Leer_LicenciaMac compares this value with 0, 1 and 2.
            modCnx = Mid(strLinea, 810, 6)
            mCod = Mid(strLinea, 87, 8).Trim
            mCve = Mid(strLinea, 95, 8).Trim
            objStreamReader.Close()
		Catch excepcion As Exception
			' muestra un message box con el error
			MessageBox.Show(excepcion.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			' Fields assigned before the error keep their new values, and the rest keep their old
			' ones.
			Exit Sub
		End Try
	End Sub
End Class
