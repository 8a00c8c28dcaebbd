Imports System.IO
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports Microsoft.Win32
Public Class claseInstalarSieVer

    Dim bolErrTransf, bolErrorLeerSvr, bolError As Boolean
    Dim Fec1, Fec2 As Date
    Dim intMax, intDias, intSis As Integer

    Dim FuncCls As New EncDecMD5
    Dim objDesencriptado As Object
    Dim objStreamReader As IO.StreamReader
    Dim proProc As New Process
    Dim strFue, strDes, strLinea, strSftSs, strMensaje, strSistema, strSistema2 As String
    Dim strPath, strTem, strActSft As String
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) & "\CumbreDocs"
    Dim strVsft As String = "vSft.dat"
    Dim strSftMsi As String = "Instalar.msi"
    Dim strPF, strVerFecSs, strVerFecPc As String
    Dim strPrg, strVerNumPc, strVerNumSs As String
    Dim strAutSs, strVerSft As String

    Sub Instalar_SieVer()

        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If

        strPrg = strPF & "\Cumbre Soft\Actualizar Software Cumbre Net\SieVer.exe"

        '////////////////////////////////
        '// Verificar Versión de SieVer
        '////////////////////////////////
        Verificar_VersionSieVer()

        '///////////////////////////////////////////////////////////////////
        '/// Verificar SI la versión en el cliente es menor a la del servidor
        '/// Realizar proceso de Actualización
        '/////////////////////////////////////////////////////////////
        If strVerNumPc <> strVerNumSs Then
            Proceso_ActualizacionSieVer()
        End If

    End Sub

    Private Sub Verificar_VersionSieVer()

        '//////////////////////////////////////////////
        '/// CARPETA DE DOCUMENTOS
        '//////////////////////////////////////////////
        ChDir(strPathDocs)
        Try
            Kill(strVsft)
        Catch ex As Exception
        End Try

        strFue = mPathUrl & "/CumbreSoftware/Actualizar%20Software%20Cumbre%20Net/" & strVsft
        strDes = strPathDocs & "\" & strVsft

        Try
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswSft, False, 5000, True, FileIO.UICancelOption.ThrowException)
            bolError = False
        Catch ex As Exception
            bolError = True
        End Try

        If bolError Then
            Try
                Kill(strDes)
            Catch ex As Exception
            End Try
        End If

        If Not bolError Then
            Leer_Vsft()
            Leer_VersionPcSieVer()
            Leer_Dias()
        Else
            strVerFecSs = ""
        End If

    End Sub

    Private Sub Leer_VersionPcSieVer()
        '/////////////////////////////////////////////////////
        '/// LEER LA FECHA Y LA VERSION DE SieVer que está en this PC
        '/////////////////////////////////////////////////////////
        Dim n As New IO.FileInfo(strPrg)
        strVerFecPc = n.LastWriteTime.ToShortDateString()
        Try
            strVerNumPc = FileVersionInfo.GetVersionInfo(strPrg).FileVersion
        Catch ex As Exception
            strVerNumPc = ""
        End Try

    End Sub

    Private Sub Proceso_ActualizacionSieVer()

        strPath = strPF & "\Cumbre Soft\Actualizar Software Cumbre Net"
        ' On a first install the folder does not exist yet.
        Directory.CreateDirectory(strPath)
        ChDir(strPath)

        '////////////////////////////////////////
        '/// Aquí se va a respaldar si existe el archivo SieVer.EXE
        '/// lo va a respadar antes de borrar el archivo original
        '////////////////////////////////////////
        Try
            strFue = "SieVer.exe"
            strDes = "SieVer.bak"
            FileCopy(strFue, strDes)
        Catch ex As Exception
        End Try

        Try
            Kill(strFue)
        Catch ex As Exception
        End Try

        '*************************************************************
        '*************************************************************
        '* Baja el archivo de instalación del software
        '* llamado Instalar.msi
        '* si está OK, entonces realiza los siguientes procesos
        '*************************************************************

        '///////////////////////////////////////////////////////
        '/// AQUI TRAE EL ARCHIVO consolidado e instalado el software SieVer
        '///////////////////////////////////////////////////
        Traer_SftSieVer()

        If Not File.Exists(strDes) Then
            bolErrTransf = True

        Else
            '/// Procede a instalar el archivo que ya trajo SieVer
            Instalar_Msi()
            Try
                Kill(strDes)
            Catch ex As Exception
            End Try

            strFue = "SieVer.exe"

            If Not File.Exists(strPath & "\" & strFue) Then
                bolErrTransf = True
            Else

                '/////////////////////////////////////////////
                '/// SI YA EXISTE EL ARCHIVO NUEVO DE SIEVER ENTONCES
                '///  DESPUES DE ACTUALIZAR VOLVER A VERIFICAR LA
                '///  VERSION SI AÚN FUERA MENOR
                '/////////////////////////////////////////////
                Leer_VersionPcSieVer()
                Leer_Dias()
                bolErrTransf = False
            End If
        End If


        '/////////////////////////////////////////////
        '/// Se verifica si hubo error, para poder restaurarlo del nuevo archivo SieVer.EXE
        '/// recuperarlo del backup antes de borrarlo original
        '/////////////////////////////////////////////
        If bolErrTransf Then
            strPath = strPF & "\Cumbre Soft\Actualizar Software Cumbre Net"
            ChDir(strPath)
            '////////////////////////////////////////
            '/// Aquí se va a reestaurar si existe el archivo SieVer.bak
            '////////////////////////////////////////
            Try
                FileCopy("SieVer.bak", "SieVer.exe")
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub Traer_SftSieVer()

        '/////////////////////////////////////////////////////////////
        '/// MOVER EL ARCHIVO Instalar.MSI
        '/////////////////////////////////////////////////////////////
        strFue = mPathUrl & "/CumbreSoftware/Actualizar%20Software%20Cumbre%20Net/" & strSftMsi
        strDes = strPathDocs & "\" & strSftMsi

        Try
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswSft, True, 5000, True, FileIO.UICancelOption.ThrowException)
            bolErrTransf = False
        Catch ex As Exception
            bolErrTransf = True
        End Try

    End Sub
    Private Sub Leer_Dias()
        If strVerFecSs = "" Or strVerFecPc = "" Then
            intDias = 0
        Else
            Try
                Fec1 = CDate(strVerFecPc)
            Catch ex As Exception
                Fec1 = Nothing
            End Try
            Try
                Fec2 = CDate(strVerFecSs)
            Catch ex As Exception
                Fec2 = Nothing
            End Try

            Try
                intDias = DateDiff(DateInterval.Day, Fec1, Fec2, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            Catch ex As Exception
                intDias = 0
            End Try
        End If
    End Sub
    Private Sub Instalar_Msi()
        Try
            proProc = New Process
            proProc.StartInfo.FileName = strPathDocs & "\" & strSftMsi
            proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proProc.StartInfo.Arguments = "/passive"
            proProc.Start()
            proProc.WaitForExit()
            proProc.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString & Chr(13) & strMensaje, "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Leer_Vsft()
        strVerSft = strPathDocs & "\" & strVsft
        Try
            objStreamReader = New IO.StreamReader(strVerSft)
            strLinea = objStreamReader.ReadLine
            '///////////////////////////////////////
            '/// DESENCRIPTAR contenido del archivo
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            strVerFecSs = Mid(strLinea, 1, 10).Trim
            strVerNumSs = Mid(strLinea, 11, 20).Trim
            objStreamReader.Close()
        Catch ex As Exception
            objStreamReader.Close()
        End Try
    End Sub

End Class
