Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports System.ServiceProcess
Public Class claseInstalarUtiKey
	
	Dim cnnBDAut As New SqlConnection
	Dim strCnnBDAut As String
	Dim strSvrSqlCnx As String
	''' <summary>
	''' Uses the drive of the current directory: a CurDir of C:\Apps gives C:\JalsanixDocs, where
	''' the downloads are written.
	''' </summary>
	Dim strPathDocs As String = Mid(CurDir, 1, 2) & "\JalsanixDocs"
	Dim strVsft As String = "vSft.dat"
	
	Dim strFue As String
	Dim strDes As String
	Dim strLinea As String
	Dim strPrg As String
	Dim strPF As String
	Dim strPath As String
	Dim strVerSft As String
	Dim strVerNumSs As String
	Dim strVerNumPc As String
	''' <summary>
	''' Each URL segment, with spaces written as %20, is appended to mPathUrl and paired with the
	''' Program Files folder on the next line. intSel chooses the utilities pair (1) or the
	''' Autorizar Licencia pair (2).
	''' </summary>
	Dim strPathUtiSs As String = "/JalsanixUtilerias/Utilerias%20de%20Base%20de%20Datos%20SQL/"
	Dim strPathUtiPc As String = "\Utilerias Jalsanix\Utilerias de Base de Datos SQL\"
	Dim strPathKeySs As String = "/JalsanixUtilerias/Autorizar%20Licencia/"
	Dim strPathKeyPc As String = "\Utilerias Jalsanix\Autorizar Licencia\"
	Dim strSftMsi As String = "Instalar.msi"
	Dim strSisUti As String = "SieIbd.exe"
	Dim strSisKey As String = "SieKey.exe"
	Dim bolError As Boolean
	Dim bolErrTransf As Boolean
	Dim proProc As New System.Diagnostics.Process()
	Dim intSel As Integer
	Dim FuncCls As New EncDecMD5
	Dim objStreamReader As System.IO.StreamReader
	Dim objDesencriptado As Object
	Dim objStreamWriter As System.IO.StreamWriter
	Dim objEncriptado As Object
	Private bolBan As Boolean = True
	Private strServicio As String = "Servicio Jalsanix"
	Private controller As New ServiceController
	Dim strSqlServer As String

	''' <summary>
	''' Updates two tools in turn. It first checks that BDAut is reachable, then for intSel 1 and 2
	''' compares the server's version file with the installed exe and reinstalls from the MSI if
	''' they differ. Only the first pass stops Servicio Jalsanix before installing and starts it
	''' again afterwards.
	''' </summary>
	Public Sub Instalar_UtiKey()
		strPF = Environment.GetEnvironmentVariable("processor_architecture")
		If strPF = "AMD64" Then
			strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
		Else
			strPF = Environment.GetEnvironmentVariable("programfiles")
		End If
        ' The server name is the first line of SqlServer.txt, trimmed. If that line can't be read
        ' the name is empty, and if the file is missing the default host is used.
        strSqlServer = Mid(CurDir, 1, 2) & "\JalsanixDocs\SqlServer.txt"
        If File.Exists(strSqlServer) Then
            FileOpen(1, strSqlServer, OpenMode.Input)
            Try
                strLinea = LineInput(1)
                mSvr = strLinea.Trim
            Catch ex As Exception
                mSvr = ""
            End Try
            FileClose(1)
        Else
            mSvr = "servidor-bd.example"
        End If
		' With a comma before the port, srv1 becomes srv1,1433.
		strSvrSqlCnx = mSvr & ",1433"
		strCnnBDAut = "Data Source=" & strSvrSqlCnx & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=BDAut"
		' An empty string means the connection opened. Any message stops the update.
		If PruebaConexion_BDAut = "" Then
			Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			intSel = 1
			Verificar_Version()
			' Any difference between the two text values triggers a reinstall, not only a newer
			' server version.
			If strVerNumPc <> strVerNumSs Then
				Select Case VerificarServicioEnEjecucion(strServicio)
					Case 1
					Case 2
						DetenerServicio(strServicio)
					Case 3
					Case Else
				End Select
				Actualizar_Software()
				Select Case VerificarServicioEnEjecucion(strServicio)
					Case 1
						IniciarServicio(strServicio)
					Case 2
					Case 3
					Case Else
				End Select
			End If
			intSel = 2
			Verificar_Version()
			If strVerNumPc <> strVerNumSs Then
				Actualizar_Software()
			End If
			Cursor.Current = System.Windows.Forms.Cursors.Default
		End If
	End Sub
	
	''' <summary>
	''' Deletes any old vSft.dat, downloads it again for the current intSel, reads both versions and
	''' deletes the file. If the download fails, both version fields keep their previous values.
	''' </summary>
	Private Sub Verificar_Version()
		ChDir(strPathDocs)
		Try
			Kill(strVsft)
		Catch excepcion As Exception
		End Try

		Select Case intSel
			Case 1
				strFue = mPathUrl & strPathUtiSs & strVsft
			Case 2
				strFue = mPathUrl & strPathKeySs & strVsft
		End Select
		strDes = strPathDocs & "\" & strVsft
		Try
			My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswUti, False, 5000, True, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
			bolError = False
		Catch excepcion As Exception
			MessageBox.Show(excepcion.Message.ToString)
			bolError = True
		End Try
		If Not bolError Then
			Leer_Vsft()
			Leer_VersionPc()
		End If
		Try
			Kill(strDes)
		Catch excepcion As Exception
		End Try
	End Sub
	
	''' <summary>
	''' After DecryptPassword, the server version is characters 11 to 30 of the file's single line,
	''' trimmed.
	''' </summary>
	Private Sub Leer_Vsft()
		strVerSft = strPathDocs & "\" & strVsft
		Try
			objStreamReader = New System.IO.StreamReader(strVerSft)
			strLinea = objStreamReader.ReadLine
			objDesencriptado = FuncCls.DecryptPassword(strLinea)
			strLinea = objDesencriptado.ToString
			strVerNumSs = Mid(strLinea, 11, 20).Trim
            objStreamReader.Close()
		Catch excepcion As Exception
			objStreamReader.Close()
		End Try
	End Sub
	
	''' <summary>
	''' The local version is the file version of SieIbd.exe (intSel 1) or SieKey.exe (intSel 2),
	''' read through Scripting.FileSystemObject.
	''' </summary>
	Private Sub Leer_VersionPc()
		Select Case intSel
			Case 1
				strPrg = strPF & strPathUtiPc & strSisUti
			Case 2
				strPrg = strPF & strPathKeyPc & strSisKey
		End Select
		Try
			Dim objFso As Object
			objFso = CreateObject("Scripting.FileSystemObject")
			strVerNumPc = objFso.GetFileVersion(strPrg)
		Catch excepcion As Exception
			strVerNumPc = ""
			MessageBox.Show(excepcion.Message.ToString)
		End Try
	End Sub
	
	''' <summary>
	''' Relies on Traer_Sft having set strDes to the MSI path. The file is installed only if it
	''' exists, and it is deleted afterwards in either case.
	''' </summary>
	Private Sub Actualizar_Software()
		ChDir(strPathDocs)
		Traer_Sft()
		If File.Exists(strDes) Then
			Instalar_Msi()
		End If
		Try
			Kill(strDes)
		Catch excepcion As Exception
		End Try
	End Sub
	
	Private Sub Instalar_Msi()
		ChDir(strPathDocs)
		Try
			' The .msi is started through its file association with /passive, so setup shows its
			' progress but asks for no input. WaitForExit holds the caller until setup ends.
			proProc = New System.Diagnostics.Process()
			proProc.StartInfo.FileName = strPathDocs & "\" & strSftMsi
			proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
			proProc.StartInfo.Arguments = "/passive"
			proProc.Start()
			proProc.WaitForExit()
			proProc.Close()
		Catch excepcion As Exception
			MessageBox.Show(excepcion.Message.ToString)
		End Try
	End Sub
	
	Private Sub Traer_Sft()
		Select Case intSel
			Case 1
				strFue = mPathUrl & strPathUtiSs & strSftMsi
			Case 2
				strFue = mPathUrl & strPathKeySs & strSftMsi
		End Select
		strDes = strPathDocs & "\" & strSftMsi
		Try
			' This download shows a progress UI. If it fails, the partial file is deleted, so
			' Actualizar_Software installs nothing.
			My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswUti, True, 5000, True, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
			bolErrTransf = False
		Catch excepcion As Exception
			bolErrTransf = True
		End Try
		If bolErrTransf Then
			Try
				Kill(strDes)
			Catch excepcion As Exception
			End Try
		End If
	End Sub
	
	''' <summary>
	''' Opens the connection only to test it. Finally closes and disposes it after either Return, so
	''' the result is an empty string on success or the exception message.
	''' </summary>
	Public Function PruebaConexion_BDAut(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
		If cnnBDAut.State <> ConnectionState.Open Then
			Try
				cnnBDAut.ConnectionString = strCnnBDAut
				cnnBDAut.Open()
				Return ""
			Catch excepcion As Exception
				Return excepcion.Message
			Finally
				cnnBDAut.Close()
				cnnBDAut.Dispose()
			End Try
		End If
		Return ""
	End Function

	Public Function VerificarServicioEnEjecucion(ByVal serviceName As String) As Integer
		Try
			Dim objservicecontroller As New ServiceController(serviceName)
			If objservicecontroller.Status = ServiceControllerStatus.Stopped Then
				Return 1
			Else
				If objservicecontroller.Status = ServiceControllerStatus.Running Then
					Return 2
				End If
			End If
		Catch ex As Exception
			bolBan = False
			Return 3
		End Try
	End Function

	Public Sub IniciarServicio(ByVal serv As String)
		Dim strEstado As String
		controller.MachineName = "."
		controller.ServiceName = serv
		Try
			strEstado = controller.Status.ToString
			controller.Start()
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Stop only requests the stop and does not wait for it. Errors are swallowed.
	''' </summary>
	Public Sub DetenerServicio(ByVal serv As String)
		Dim strEstado As String
		controller.MachineName = "."
		controller.ServiceName = serv
		Try
			strEstado = controller.Status.ToString
			controller.Stop()
		Catch ex As Exception
		End Try
	End Sub

End Class
