' Runs the main menu form: loading it makes a chain of start-up checks, then builds the menu, and
' its buttons either launch a module or show that module's presentation. Load enforces a single
' running copy and reads the server name from a text file. It then runs the key, service, ss.dat,
' clock, database, licence and authorization checks in order, and any of them can close the form
' before the menu is built. Launch buttons only store an index in intSis and call
' Ejecutar_proceso, which turns that index into an executable path through strPathSis and hands
' off to Ejecutar_sistema. Info buttons set strSistema, strMensaje and strPathDoc, then call
' Proc_ExhibirDocumento. Fields such as strSistema, strPath, strFue and strDes are shared scratch
' values: one method writes them and the next call reads them, so the call order matters.
Imports System.Diagnostics
Imports System.Data.SqlClient
Imports System.IO.Directory
Imports System.IO
Imports System.ServiceProcess
Imports ComponentAce.Compression.ZipForge
Imports System.Data.OleDb
Imports MineLio.datos

Partial Public Class frmSS_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents chkConVer As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents picLogoM As System.Windows.Forms.PictureBox
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents lblAut As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Holds the server name and port in SQL Server's "host,port" form, built during Load and used
    ''' only in the BDAut connection string.
    ''' </summary>
    Private strSvrSqlCnx As String
    ''' <summary>
    ''' These helper objects are called as instances during Load without being created there, so
    ''' they must already be assigned when the Load event fires.
    ''' </summary>
    Private claGraCnxLicSvr As claseGrabarCnxLicSvr
    Private ActualizaSsDat As claseInstalarSS
    Dim strMensaje As String
    Dim strSistema As String

    Dim strCnnBDAut As String
    Dim strPathDocs As String
    Dim strCarpFtp As String
    Dim strDirSie As String

    Dim strPathDoc As String

    Dim strPathPreSftVta As String
    Dim strPathPreSftOpe As String
    Dim strPathPreSftAdm As String
    Dim strPathPreSftInt As String

    Dim strPathFtp As String
    Dim strPath As String
    Dim strAutorizaciones As String
    ''' <summary>
    ''' Load writes indices 1 through 100 of this array without sizing it first, so it must already
    ''' hold at least 101 elements by then.
    ''' </summary>
    Dim strInfo() As String
    Dim intI As Integer
    ''' <summary>
    ''' Ejecutar_proceso indexes this array with intSis, and the handlers below use indices up to
    ''' 49, so it needs at least 50 entries once Cargar_PathSistemas has run.
    ''' </summary>
    Dim strPathSis() As String
    ''' <summary>
    ''' Holds the Program Files folder that every installed path in this form is built on; on an
    ''' AMD64 processor it is the x86 folder instead.
    ''' </summary>
    Dim strPF As String
    ''' <summary>
    ''' Set by each launch button just before Ejecutar_proceso runs; the values are not contiguous,
    ''' since 33, 45, 46, 47 and 49 follow 30.
    ''' </summary>
    Dim intSis As Integer
    ''' <summary>
    ''' strFue and strDes are scratch source and destination names reused by Load and the backup
    ''' helpers, and Borrar_strFue and Borrar_strDes delete whatever these fields last held.
    ''' </summary>
    Dim strFue As String
    Dim strDes As String
    Dim bolMineLio As Boolean
    Dim strVerSO As String
    Dim strPathSsDat As String
    Dim strSqlServer As String
    Dim strPath1 As String
    Dim strDirUti As String
    Private claValUtiKeyDoc As claseValidaUtiKeyDoc
    Private claInstServSie As claseInstServJalsanix
    Private claValAut As claseValidarAutorizaciones

    Dim strLinea As String
    Dim strSftSs As String

    ''' <summary>
    ''' Each check below can end start-up by calling Me.Close and then Exit Sub, so everything after
    ''' a failed check is skipped, including building the menu.
    ''' </summary>
    Private Sub frmSS_MenuPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A jalsanix.txt file in strPathDocs turns off the single-copy check; the same file also
        ' turns it off for the modules in Ejecutar_proceso.
        If Not File.Exists(strPathDocs & "\jalsanix.txt") Then
            ' The count includes this process itself, so a value above 1 means another copy with
            ' the same process name is already running.
            If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", "Administrador Jalsanix", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        ' The major OS version number is stored as text, for example 10 becomes "10".
        strVerSO = Environment.OSVersion.Version.Major

        ' A 32-bit process on 64-bit Windows sees "x86" in this variable and takes the Else
        ' branch, but its programfiles variable already points to the x86 folder, so both paths
        ' end up there.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' The first two characters of the current directory are taken as the drive, e.g.
        ' "D:\Jalsanix\Bin" gives "D:". This assumes the current directory starts with a drive
        ' letter.
        strSqlServer = Mid(CurDir(), 1, 2) & "\JalsanixDocs\SqlServer.txt"
        If File.Exists(strSqlServer) Then
            ' File number 1 is a legacy VB file handle; the Try keeps a bad read from skipping
            ' FileClose, which would otherwise leave handle 1 open.
            FileOpen(1, strSqlServer, OpenMode.Input)
            ' If the file is empty or the line cannot be trimmed, mSvr is left empty instead of the
            ' load stopping.
            Try
                strLinea = LineInput(1)
                mSvr = strLinea.Trim
            Catch ex As Exception
                mSvr = ""
            End Try
            FileClose(1)
        Else
            ' If the text file is absent, a built-in host name is used instead.
            mSvr = "licserver.example"
        End If
        ' For example, a server line "SRV01" gives "SRV01,1433", which points the SQL client at
        ' port 1433 on that host.
        strSvrSqlCnx = mSvr & ",1433"

        ' ValidarUtiKeyDoc reports its result through mBolValUtiKeyDoc, and True means start-up
        ' must stop.
        claValUtiKeyDoc.ValidarUtiKeyDoc()
        If mBolValUtiKeyDoc Then
            Me.Close()
            Exit Sub
        End If

        claInstServSie.Instalar_ServicioJalsanix()

        ' The URL reuses the same server name as the SQL connection, so one line in the text file
        ' drives both.
        mPathUrl = "http://" & mSvr

        ' Instalar_PswSS runs before Leer_SsDat, and the existence check on ss.dat only follows
        ' the read; a missing file and a file that leaves mPswUsr empty give the same message.
        ActualizaSsDat.Instalar_PswSS()
        Me.Leer_SsDat()

        ' strDirUti is joined directly between strPF and the file name, so it must carry its own
        ' leading and trailing backslashes.
        strPathSsDat = strPF & strDirUti & "ss.dat"
        If Not File.Exists(strPathSsDat) Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & "Comuníquese a Soporte Técnico...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        If mPswUsr = "" Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & "Comuníquese a Soporte Técnico...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Dim datFecVal As Date

        Try
            ' A stored date later than today means the computer clock is behind it, so start-up
            ' stops; a value CDate cannot parse falls back to today and passes the check.
            datFecVal = CDate(mFecVal)
        Catch ex As Exception
            datFecVal = Today.Date
        End Try

        If Today.Date < datFecVal Then
            Beep()
            MessageBox.Show("La fecha de su computadora es incorrecta..." & Chr(13) & "Comuníquese a Soporte Técnico...", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' Define_conexion runs before the connection string is built, and the string is then
        ' copied into mstrCnnBDAut so code outside this form uses the same one.
        Define_conexion()
        strCnnBDAut = "Data Source=" & strSvrSqlCnx & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=BDAut"
        mstrCnnBDAut = strCnnBDAut

        Carga_ParametrosImagenes()

        ' PruebaConexion_BDSeg returns a string, and any non-empty result is treated as a failed
        ' connection.
        If PruebaConexion_BDSeg("", "", "") <> "" Then
            Me.Close()
            Exit Sub
        End If

        Me.Leer_LicenciaTemporal()


        ' The licence key is read twice: this first read supplies modClaveLicencia to build the
        ' key file paths below, and the second read at the copy step picks up the refreshed file.
        Me.Leer_Licencia_SSkey()

        If Not mExisteLic Then Me.Close() : Exit Sub

        Timer2.Enabled = True
        ' Status panels 0, 1 and 4 show the licence key, the company name and the licence PC
        ' value.
        sbaPrincipal.Panels(0).Text = modClaveLicencia
        sbaPrincipal.Panels(1).Text = modNombreEmpresa
        sbaPrincipal.Panels(4).Text = modLicPc

        ' Only when modCnx is 1 is the server's copy of the key pulled down, e.g. licence 1234
        ' gives \\server\c\JalsanixLics\SS1234.key. A failed copy is ignored and the local file
        ' is kept.
        If modCnx = 1 Then
            Try
                strFue = "\\" & modNomSvrSql & "\c\JalsanixLics\SS" & modClaveLicencia & ".key"
                strDes = Mid(CurDir(), 1, 2) & "\JalsanixLics\SS" & modClaveLicencia & ".key"
                FileCopy(strFue, strDes)
            Catch ex As Exception

            End Try
        End If

        ' The licence's key file is always copied to a fixed name in WinLic, for example
        ' SS1234.key becomes SS000000.key, so the next licence read finds it without knowing the
        ' key; a failed copy is ignored.
        Try
            strFue = Mid(CurDir(), 1, 2) & "\JalsanixLics\SS" & modClaveLicencia & ".key"
            strDes = Mid(CurDir(), 1, 2) & "\WinLic\SS000000.key"
            FileCopy(strFue, strDes)
        Catch ex As Exception

        End Try

        Me.Leer_Licencia_SSkey()
        strClave = modClaveLicencia
        Leer_Parametros()

        ''''Actualizacion de licencia
        claGraCnxLicSvr.Grabar_AccBD()

        ''''Validación de Autorizaciones

        mSta = "1"
        ' mSta is preset to "1" just before this call, so only an explicit "0" set by
        ' Validar_Autorizaciones blocks start-up.
        claValAut.Validar_Autorizaciones()

        If mSta = "0" Then
            MessageBox.Show("Su licencia no está activa." & Chr(13) & "Comuníquese a Soporte Técnico...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        strAutorizaciones = modAutorizaciones
        ' The connection mode is copied into modAccBD2 so code outside this form can read it.
        modAccBD2 = modCnx

        ' The controls are created before systems and paths are loaded and activated, and
        ' Carga_controles only runs after the strInfo loop and the FTP path are set.
        Crea_controles()
        Cargar_Sistemas()
        Cargar_PathSistemas()
        Activar_sistemas()

        intI = 1
        Do While intI <= 100
            strInfo(intI) = "0"
            intI = intI + 1
        Loop

        strPathFtp = strPF & strCarpFtp
        PictureBox7.ToString()

        Carga_controles()

        ' strPath is overwritten at the end of Load with the installer folder, and Copia_Ibd later
        ' changes directory to whatever strPath then holds.
        strPath = "\Sistemas JALSANIX\Administrador Jalsanix\"
        strSftSs = "MineLio.Exe"
        ' The version shown is that of the installed MineLio.Exe under strPF, not necessarily
        ' the running file. If that file is absent, GetVersionInfo throws and the load stops
        ' here.
        strSftSs = strPF & strPath & strSftSs

        lblVer.Text = "Versión  " & FileVersionInfo.GetVersionInfo(strSftSs).FileVersion

        ' Folder-creation errors are swallowed, so Load goes on even if the documents folder
        ' cannot be made.
        strPath1 = Mid(CurDir(), 1, 2) & "\JalsanixDocs"
        If Not Exists(strPath1) Then
            Try
                Directory.CreateDirectory(strPath1)
            Catch eX As Exception

            End Try
        End If

        ' Leer_mMult sets mMult, which Ejecutar_proceso checks before every launch to decide
        ' whether to ask for a company first.
        Me.Leer_mMult()

        strPath = Mid(CurDir(), 1, 2) & "\JalsanixDocs\Pdv\Instalador"
        If Not Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch eX As Exception

            End Try
        End If

        Dim oRsz As New claseResizeForm

        ' The form is resized to mWidth by mHeight before it is centred, so centring uses the
        ' final size.
        oRsz.ResizeForm(Me, mWidth, mHeight)
        Me.CenterToScreen()

        Dim oLgo As New claseLogoJalsanix()
        oLgo.clase_ExhibeLogo()

        ' The logo image and the icon are assigned in separate Try blocks, so a failure on one
        ' still lets the other be applied.
        Try

            Me.picLogoM.Image = oLgo.clase_picLogo2m
        Catch ex As Exception

        End Try

        Try
            Me.Icon = oLgo.clase_icon
        Catch ex As Exception

        End Try

        lblAut.Text = modClaveLicencia & "  " & modNombreEmpresa
        ' The version-check box starts unchecked, so the first button click launches a module
        ' rather than checking its version.
        chkConVer.Checked = False
        Exit Sub

    End Sub
    ''' <summary>
    ''' Both timers are stopped when the form closes, so no Tick runs against a closed form; Timer2
    ''' is the one Load turns on.
    ''' </summary>
    Private Sub frmSS_MenuPrincipal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        System.Media.SystemSounds.Exclamation.Play()
        Timer1.Enabled = False
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Each launch button follows the same pattern: store the system index, then let
    ''' Ejecutar_proceso resolve it through strPathSis.
    ''' </summary>
    Private Sub btnCNT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCNT.Click
        intSis = 1
        Ejecutar_proceso()
    End Sub

    Private Sub btnCHP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCHP.Click
        intSis = 2
        Ejecutar_proceso()
    End Sub
    Private Sub btnCXC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCXC.Click
        intSis = 3
        Ejecutar_proceso()
    End Sub
    Private Sub btnCXP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCXP.Click
        intSis = 4

        Ejecutar_proceso()
    End Sub
    Private Sub btnCBA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCBA.Click
        intSis = 5
        Ejecutar_proceso()
    End Sub
    Private Sub btnNOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNOM.Click
        intSis = 6
        Ejecutar_proceso()
    End Sub

    Private Sub btnEYS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEYS.Click
        intSis = 7
        Ejecutar_proceso()
    End Sub

    Private Sub btnACT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnACT.Click
        intSis = 8
        Ejecutar_proceso()
    End Sub

    Private Sub btnAFI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAFI.Click
        intSis = 9
        Ejecutar_proceso()
    End Sub

    Private Sub btnBra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBra.Click
        intSis = 10
        Ejecutar_proceso()
    End Sub

    Private Sub btnPRU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPRU.Click
        intSis = 11
        Ejecutar_proceso()
    End Sub

    Private Sub btnCOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOM.Click
        intSis = 12
        Ejecutar_proceso()
    End Sub

    Private Sub btnORD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnORD.Click
        intSis = 13
        Ejecutar_proceso()
    End Sub

    Private Sub btnALM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnALM.Click
        intSis = 14
        Ejecutar_proceso()
    End Sub

    Private Sub btnIAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIAR.Click
        intSis = 15
        Ejecutar_proceso()
    End Sub

    Private Sub btnPRE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPRE.Click
        intSis = 16
        Ejecutar_proceso()
    End Sub

    Private Sub btnANV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnANV.Click
        intSis = 17
        Ejecutar_proceso()
    End Sub

    Private Sub btnVIP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVIP.Click
        intSis = 18
        ' The VIP button, and the CER button below, call Grabar_Vip before the launch, unlike the
        ' other launch buttons.
        Grabar_Vip()
        Ejecutar_proceso()
    End Sub

    Private Sub btnFAC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFAC.Click
        intSis = 19
        Ejecutar_proceso()
    End Sub

    Private Sub btnRFC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRFC.Click
        intSis = 20
        Ejecutar_proceso()
    End Sub

    Private Sub btnCSD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCSD.Click
        intSis = 21
        Ejecutar_proceso()
    End Sub

    Private Sub btnPDP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPDP.Click
        intSis = 22
        Ejecutar_proceso()
    End Sub

    Private Sub btnANR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnANR.Click
        intSis = 23
        Ejecutar_proceso()
    End Sub

    Private Sub btnIDE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIDE.Click
        intSis = 24
        Ejecutar_proceso()
    End Sub

    Private Sub btnPOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPOS.Click
        intSis = 25
        Ejecutar_proceso()
    End Sub

    Private Sub btnSEG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSEG.Click
        intSis = 26
        Ejecutar_proceso()
    End Sub

    Private Sub btnCNR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCNR.Click
        intSis = 27
        Ejecutar_proceso()
    End Sub

    Private Sub btnCer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCER.Click
        intSis = 28
        Grabar_Vip()
        Ejecutar_proceso()
    End Sub

    Private Sub btnAUD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAUD.Click
        intSis = 29
        Ejecutar_proceso()
    End Sub

    Private Sub btnAvt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAvt.Click
        intSis = 30
        Ejecutar_proceso()
    End Sub

    ''' <summary>
    ''' Opens a modal dialog instead of launching through Ejecutar_proceso, so intSis is left
    ''' unchanged.
    ''' </summary>
    Private Sub btnPOL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPOL.Click

        Dim ofrm As New frmSis_OtrosSis
        ofrm.ShowDialog()

    End Sub

    Private Sub btnDot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDot.Click
        intSis = 33
        Ejecutar_proceso()
    End Sub

    Private Sub btnPdv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPdv.Click
        intSis = 45
        Ejecutar_proceso()
    End Sub

    Private Sub btnRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRec.Click
        intSis = 46
        Ejecutar_proceso()
    End Sub

    Private Sub btnLis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLis.Click
        intSis = 47
        Ejecutar_proceso()
    End Sub

    Private Sub btnCrt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCrt.Click
        intSis = 49
        Ejecutar_proceso()
    End Sub

    Private Sub btnVer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVer.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' This path is set in full here instead of coming from strPathSis(intSis), and
        ' Ejecutar_sistema then runs with strSistema as set.
        strSistema = strPF & "\Utilerias JALSANIX\Utilerias de Base de Datos SQL\SieVer.exe"
        ' If a process named SieVer is already running, the click does nothing and shows no
        ' message.
        If Process.GetProcessesByName(Path.GetFileNameWithoutExtension(strSistema)).Length > 0 Then
            Exit Sub
        End If

        ' bolMineLio is True only for the duration of this one launch.
        bolMineLio = True
        Ejecutar_sistema()
        bolMineLio = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub btnSis_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim ofrm As New frmSis_OtrosSis
        ofrm.ShowDialog()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Each info button stores a presentation file name in strSistema, a caption in strMensaje, and
    ''' one of four document folders (sales, operations, administration or the one held in
    ''' strPathPreSftInt) in strPathDoc; Proc_ExhibirDocumento then reads all three.
    ''' </summary>
    Private Sub btnInfPOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfPOS.Click
        strSistema = "Pre_VentasPos.pps"
        strMensaje = "Sistema de Ventas POS "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfANV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfANV.Click
        strSistema = "Pre_AnalisisDeVentas.pps"
        strMensaje = "Sistema Análisis de Ventas "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfVIP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfVIP.Click
        strSistema = "Pre_ClienteFrecuente.pps"
        strMensaje = "Sistema Cliente Frecuente "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfFAC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfFAC.Click
        strSistema = "Pre_Facturacion.pps"
        strMensaje = "Sistema de Facturación "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfRFC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfRFC.Click
        strSistema = "Pre_FacturacionRfc.pps"
        strMensaje = "Sistema de Facturación RFC "
        ' The RFC invoicing presentation is looked up in the sales folder, while the plain
        ' invoicing one above uses the operations folder.
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCSD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCSD.Click
        strSistema = "Pre_ClubesSocYdep.pps"
        strMensaje = "Sistema de Clubes Sociales y Deportivos "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfAJR_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        strSistema = "Pre_VentasJr.pps"
        strMensaje = "Sistema de Punto de Venta Jr "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCNR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCNR.Click
        strSistema = "Pre_ComunicacionRemota.pps"
        strMensaje = "Sistema de Comunicación Remota "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCer.Click
        strSistema = "Pre_Certificados.pps"
        strMensaje = "Sistema de Certificados "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfPRU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfPRU.Click
        strSistema = "Pre_Costos.pps"
        strMensaje = "Sistema de Costos "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCOM.Click
        strSistema = "Pre_Compras.pps"
        strMensaje = "Sistema de Compras "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfORD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfORD.Click
        strSistema = "Pre_OrdenesDeCompra.pps"
        strMensaje = "Sistema de Ordenes de Compra "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfALM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfALM.Click
        strSistema = "Pre_Inventarios.pps"
        strMensaje = "Sistema de Inventarios "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfIAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfIAR.Click
        strSistema = "Pre_InterfaseArgus.pps"
        strMensaje = "Sistema Intefase Argus "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfPDP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfPDP.Click
        strSistema = "Pre_ProgramacionDeProduccion.pps"
        strMensaje = "Sistema Programación de Programación "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfPRE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfPRE.Click
        strSistema = "Pre_Presupuestos.pps"
        strMensaje = "Sistema de Presupuestos "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfANR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfANR.Click
        strSistema = "Pre_AnalisisDeRendimiento.pps"
        strMensaje = "Sistema Análisis de Rendimiento "
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfSEG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfSEG.Click
        strSistema = "Pre_Seguridad.pps"
        strMensaje = "Sistema de Seguridad "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCNT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCNT.Click
        strSistema = "Pre_Contabilidad.pps"
        strMensaje = "Sistema de Contabilidad "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCHP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCHP.Click
        strSistema = "Pre_ChequesPoliza.pps"
        strMensaje = "Sistema de Cheques Póliza "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCXC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCXC.Click
        strSistema = "Pre_CuentasPorCobrar.pps"
        strMensaje = "Sistema de Cuentas por Cobrar "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCXP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCXP.Click
        strSistema = "Pre_CuentasPorPagar.pps"
        strMensaje = "Sistema de Cuentas por Pagar "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfCBA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfCBA.Click
        strSistema = "Pre_ConciliacionBancaria.pps"
        strMensaje = "Sistema de Conciliación Bancaria "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfNOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfNOM.Click
        strSistema = "Pre_Nomina.pps"
        strMensaje = "Sistema de Nómina "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfEYS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfEYS.Click
        strSistema = "Pre_EntradasYsalidas.pps"
        strMensaje = "Sistema de Entradas y Salidas "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfACT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfACT.Click
        strSistema = "Pre_ActivosFijos.pps"
        strMensaje = "Sistema de Activos Fijos "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfAFI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfAFI.Click
        strSistema = "Pre_AnalisisFinanciero.pps"
        strMensaje = "Sistema de Análisis Financiero "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfBra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfFBra.Click
        strSistema = "Pre_Brazaletes.pps"
        strMensaje = "Sistema de Brazaletes "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfAud_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfAud.Click
        strSistema = "Pre_AuditoriaDeOperacion.pps"
        strMensaje = "Sistema Auditoría de Operación"
        strPathDoc = strPathPreSftOpe
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfAvt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfAvt.Click
        strSistema = "Pre_AuditoriaDeVentas.pps"
        strMensaje = "Sistema Auditoría de Ventas"
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfPol_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        strSistema = "Pre_ControlDeServicios.pps"
        strMensaje = "Sistema Control de Servicios"
        strPathDoc = strPathPreSftInt
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfDot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfDot.Click
        strSistema = "Pre_Diot.pps"
        strMensaje = "Sistema Diot"
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfIDE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfIDE.Click
        strSistema = "Pre_IdentificaciónDeDepósitos.pps"
        strMensaje = "Sistema Identificación de Depósitos "
        strPathDoc = strPathPreSftAdm
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfPdv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfPdv.Click
        strSistema = "Pre_PuntoDeventa.pps"
        strMensaje = "Sistema Punto de Venta "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInfRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfRec.Click
        strSistema = "Pre_Recompensas.pps"
        strMensaje = "Sistema de Recompensas "
        strPathDoc = strPathPreSftVta
        Proc_ExhibirDocumento()
    End Sub

    ''' <summary>
    ''' Undoes Copia_Ibd: copies SieVer.bak back over SieVer.exe, then deletes the .bak, kept when
    ''' the copy fails. The names are relative, so the current directory must still be the one
    ''' Copia_Ibd changed to.
    ''' </summary>
    Private Sub Restaura_Ibd()
        Try
            strFue = "SieVer.exe"
            strDes = "SieVer.bak"
            FileCopy(strDes, strFue)
            Borrar_strDes()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' strDes is a relative name, so Kill resolves it against the current directory at the time of
    ''' the call; a failed delete is ignored.
    ''' </summary>
    Private Sub Borrar_strDes()
        Try
            Kill(strDes)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moves SieVer.exe aside as SieVer.bak inside strPath: copy, then delete the .exe, kept when
    ''' the copy fails. Restaura_Ibd reverses it.
    ''' </summary>
    Private Sub Copia_Ibd()
        ' ChDir changes the process-wide current directory, so later calls that take the drive
        ' from CurDir(), like those in Load, then use strPath's drive.
        ChDir(strPath)
        Try
            strFue = "SieVer.exe"
            strDes = "SieVer.bak"
            FileCopy(strFue, strDes)
            ' The original is deleted only if the copy succeeded, because an exception from
            ' FileCopy skips straight to the Catch.
            Borrar_strFue()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes whatever relative name strFue holds, resolved against the current directory, and
    ''' ignores a failure.
    ''' </summary>
    Private Sub Borrar_strFue()
        Try
            Kill(strFue)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies SiePosN.bak and CfgPos.bak back over their .exe files in the current directory, each
    ''' in its own Try so one failing does not stop the other; unlike Restaura_Ibd, the .bak files
    ''' are kept.
    ''' </summary>
    Private Sub Restaura_Pos()
        Try
            strFue = "SiePosN.exe"
            strDes = "SiePosN.bak"
            FileCopy(strDes, strFue)
        Catch ex As Exception

        End Try
        Try
            strFue = "CfgPos.exe"
            strDes = "CfgPos.bak"
            FileCopy(strDes, strFue)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Either checks the version of the selected module or launches it. It uses intSis, which the
    ''' calling button has just set, and strSistema, which it fills here for Ejecutar_sistema.
    ''' </summary>
    Private Sub Ejecutar_proceso()

        ' When the box is ticked, the click only checks the version, and the box is cleared so the
        ' next click launches normally.
        If chkConVer.Checked = True Then
            Consultar_Version()
            chkConVer.Checked = False
            Exit Sub
        End If

        System.Media.SystemSounds.Asterisk.Play()

        ' For example, if strPathSis(intSis) is "App.exe", the path becomes strPF, then strDirSie,
        ' then "App.exe", so strDirSie must supply the separators.
        strSistema = strPF & strDirSie & strPathSis(intSis)

        If Not File.Exists(strPathDocs & "\jalsanix.txt") Then
            ' The process is looked up by file name without extension, for example "...\App.exe"
            ' is searched as "App", and the message title shows the entry from strPathSis.
            If Process.GetProcessesByName(Path.GetFileNameWithoutExtension(strSistema)).Length > 0 Then
                MessageBox.Show("Este sistema ya está en ejecución...", strPathSis(intSis), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' When mMult is "1", a company is chosen in a modal dialog before every launch, and the
        ' label is rebuilt afterwards from the licence key and company name as they stand after
        ' the dialog.
        If mMult = "1" Then
            Dim frmAutEmp As New frmSS_AutorizarEmpresa
            frmAutEmp.ShowDialog()
            frmAutEmp.Dispose()
            lblAut.Text = modClaveLicencia & "  " & modNombreEmpresa
        End If

        Ejecutar_sistema()

        Exit Sub

    End Sub

End Class
