Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Principal
Imports System.IO.Path
Imports System.Text
Imports System.Data.OleDb
Imports microsoft.VisualBasic
Imports System.Net.Mail
Imports System.Diagnostics

''' <summary>
''' A launcher form for five applications (indexes 32, 37, 38, 39 and 40) that shares nearly all
''' state through form-level fields. A button sets intSis, and every helper then reads the arrays at
''' that index and writes its results back into fields such as strVerNumSs, strDes, bolErrTransf and
''' strSta for the next step to pick up. Before launching, it can check prerequisites, install a
''' missing program from a downloaded MSI, or compare the local version with the server's and update
''' it, logging the outcome to the BDAut database.
''' </summary>
Public Class frmSis_OtrosSis
    Private claExhibeLogo As New claseExhibeLogo
    Private claLeerSSkey As New claseLeerSSkey
    ''' <summary>
    ''' Reused by every database helper; each one sets ConnectionString and opens it, then closes
    ''' and disposes it in Finally, so no method leaves it open for the next.
    ''' </summary>
    Dim cnnBDAut As New System.Data.SqlClient.SqlConnection
    Dim strCnnBDAut As String
    Dim strDatos As String
    ''' <summary>
    ''' Parameter set built by Grabar_Act or Actualizar_VerAut and consumed by Actualiza_datos
    ''' together with strDatos.
    ''' </summary>
    Dim prmDatos As SqlParameter()
    Dim cmdDatos As New System.Data.SqlClient.SqlCommand
    Dim proProc As New Process
    Dim proLoc As New Process
    Dim strRegistroLicencia As RegistroLicencia
    Dim strLicenciaTemporal As LicenciaTemporal
    Dim strRegVer As New RegistroVersion
    Dim strRegTem As New RegistroTem
    Dim dapLic As New System.Data.SqlClient.SqlDataAdapter
    Dim cmdLic As New System.Data.SqlClient.SqlCommand
    Dim darLic As System.Data.SqlClient.SqlDataReader
    Dim dasLic As New DataSet
    Dim strLic As String
    Dim strSistema As String
    Dim strPf As String
    Dim strMensaje As String
    Dim strAutorizaciones As String
    Dim strClaveLicencia As String
    Dim strDirSie As String = "\ZENTRIX SOFT"
    Dim strSftMsi As String = "Instalar.msi"
    ''' <summary>
    ''' Mid(CurDir(), 1, 2) keeps only the drive letter and colon of the current folder, e.g. C:
    ''' from C:\Apps, so the documents folder sits at the root of that drive.
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) & "\ZentrixDocs"
    Dim strVsft As String = "vSft.dat"
    ''' <summary>
    ''' Per-system tables indexed by system number 0 to 45; only slots 32 and 37 to 40 are filled,
    ''' by Cargar_PathSistemas.
    ''' </summary>
    Dim strPathSis(45) As String
    Dim strPathSis2(45) As String
    Dim ctrlSis(45) As Button
    Dim strSis(45) As String
    Dim strSft(45) As String
    Dim strPathSs(45) As String
    ''' <summary>
    ''' Display names indexed up to 99, filled by Cargar_Sistemas and read when setting mNomSis for
    ''' the version dialog.
    ''' </summary>
    Dim strSftNet(99) As String
    ''' <summary>
    ''' Upper bound of the loop in Activar_sistemas, matching the upper index 45 of the arrays
    ''' above.
    ''' </summary>
    Dim intMaxSistemas As Integer = 45
    ''' <summary>
    ''' Index of the selected system, set by the button handlers and read by every helper below.
    ''' </summary>
    Dim intSis As Integer
    Dim intJ As Integer
    Dim ZipForge1 As New ComponentAce.Compression.ZipForge.ZipForge
    Dim intDias As Integer
    Dim strPrg As String
    Dim strVsftPc As String
    Dim strVsftSS As String
    Dim strSistemaAnt As String
    Dim ExisteCarpeta As Boolean
    ''' <summary>
    ''' Shared transfer-failure flag written by Traer_Sft and Proceso_Actualizacion; callers test it
    ''' right after those calls.
    ''' </summary>
    Dim bolErrTransf As Boolean
    Dim bolError As Boolean
    Dim Respuesta
    Dim datHoy As Date
    Dim datAnt As Date
    Dim datAct As Date
    Dim strFecHoy As String
    Dim strFecAnt As String
    Dim strFecAct As String
    Dim strCveCli As String
    Dim strLicPc As String
    Dim strSftAct As String
    Dim strSta As String
    Dim strFecPc As String
    Dim strFecSs As String
    Dim strAutSs As String
    Dim strPath As String
    Dim strTem As String
    Dim strActSft As String
    Dim intDia As Integer
    Dim intTipo As Integer
    Dim strLicencia As String
    Dim strNomSvr As String
    Dim strFue As String
    Dim strDes As String
    Dim cnxInternet As String
    Dim strPathWget As String
    Dim str1 As String
    Dim str2 As String
    Dim strManual As String
    Dim strManualAnt As String
    Dim strArchivo As String
    Dim strVerFecPc As String
    Dim strVerFecSs As String
    Dim strVerNumPc As String
    Dim strVerNumSs As String
    Dim strVerPc As String
    Dim strVerSvr As String
    Dim strCveLicSie As String
    Dim strCveLicPc As String
    Dim strCve As String
    Dim strNumSis As String
    Dim strAutsp As String
    Dim strVerAut As String
    Dim datFecAut As Date
    Dim strZip As String
    Dim Fec1 As Date
    Dim Fec2 As Date
    Dim strVerSft As String
    Dim strSqlServer As String
    Dim strArch As String
    Dim strPathSvrSql As String
    Dim SvrSql As String
    Dim bolTransfFtp As Boolean = True
    ''' <summary>
    ''' Path of the key file read by Leer_LicenciaTemporal, on the same drive as the current folder.
    ''' </summary>
    Dim strPathLicSie As String = Mid(CurDir(), 1, 2) & "\WinLic\SS000000.key"
    Dim FuncCls As New EncDecMD5
    Dim objStreamReader As StreamReader
    Dim strLinea As String
    Dim objDesencriptado

    Private Sub frmSis_OtrosSis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The optional server file holds the server name on its first line; an unreadable or empty
        ' first line leaves mSvr empty rather than falling back to the built-in host.
        strSqlServer = Mid(CurDir(), 1, 2) & "\ZentrixDocs\SqlServer.txt"
        If File.Exists(strSqlServer) Then
            FileOpen(1, strSqlServer, OpenMode.Input)
            Try : strLinea = LineInput(1) : mSvr = strLinea.Trim : Catch ex As Exception : mSvr = "" : End Try
            FileClose(1)
        Else
            mSvr = "zentrixserver.example"
        End If
        strPathSvrSql = "http://USUARIO:CLAVE@" & mSvr
        ' Appends the port after a comma, the SqlClient form for host plus TCP port, e.g.
        ' host,1433.
        SvrSql = mSvr + "," + "1433"

        ' All BDAut reads and writes in this form use this one connection string.
        strCnnBDAut = "Data Source=" & SvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=BDAut"

        ' Order matters: ctrlSis must be filled by Crea_controles and strAutorizaciones by
        ' Leer_Licencia_SSkey before Activar_sistemas enables the buttons.
        Cargar_Sistemas()
        Crea_controles()
        Leer_Licencia_SSkey()
        ' Cargar_PathSistemas runs while strPf is still Nothing, so the strPf prefix in strPathSis
        ' adds nothing and those entries stay relative; Ejecutar_proceso later joins them with
        ' strPf and strDirSie.
        Cargar_PathSistemas()
        Activar_sistemas()

        ' When the process reports AMD64, the Program Files (x86) folder is used as the install
        ' root; otherwise the plain Program Files folder is used.
        strPf = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPf = "AMD64" Then
            strPf = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPf = System.Environment.GetEnvironmentVariable("programfiles")
        End If

        Dim claResizeForm As New claseResizeForm
        claResizeForm.ResizeForm(Me, mWidth, mHeight)

        Me.CenterToScreen()
        Dim LogoJalsanix As New claseLogoJalsanix
        Call LogoJalsanix.clase_ExhibeLogo()
        ' Logo and icon are optional; any failure while loading them is swallowed so the form
        ' still opens.
        Try
            PicLogo.Image = LogoJalsanix.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = LogoJalsanix.clase_icon
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPol.Click

        ' Each handler only sets the shared index; 32 addresses the slot filled in
        ' Cargar_PathSistemas and Crea_controles, and the other handlers do the same with 37 to
        ' 40.
        intSis = 32
        Ejecutar_proceso()
    End Sub

    Private Sub btnTel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTel.Click

        intSis = 37
        Ejecutar_proceso()
    End Sub

    Private Sub btnVen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVen.Click

        intSis = 38
        Ejecutar_proceso()
    End Sub
    Private Sub btnLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLic.Click

        intSis = 39
        Ejecutar_proceso()
    End Sub
    Private Sub btnSol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSol.Click

        intSis = 40
        Ejecutar_proceso()
    End Sub


    Private Sub Ejecutar_proceso()

        ' With the version-query box ticked, the click only shows version information, clears the
        ' box so the next click launches, and returns without starting anything.
        If chkConVer.Checked Then
            Consultar_Version()
            chkConVer.Checked = False
            Exit Sub
        End If

        System.Media.SystemSounds.Asterisk.Play()
        ' Builds the full executable path from strPf, strDirSie and the relative entry in
        ' strPathSis, e.g. the install root plus the folder plus \Control de Servicios\SiePol.exe
        ' for index 32.
        strSistema = strPf & strDirSie & strPathSis(intSis)


        ' The marker text file in strPathDocs turns off the single-instance check; otherwise a
        ' running process whose name equals the executable name without extension, e.g. SiePol,
        ' blocks a second launch.
        If Not File.Exists(strPathDocs & "\" & "zentrix.txt") Then
            If Process.GetProcessesByName(Path.GetFileNameWithoutExtension(strSistema)).Length > 0 Then
                MessageBox.Show("Este sistema ya está en ejecución...", strPathSis(intSis), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
        End If

        Ejecutar_sistema()

    End Sub

    Private Sub Ejecutar_sistema()

        strMensaje = "Aplicación no instalada "
        ' intDias is reset so a failed version check does not carry over the day count from a
        ' previous click.
        intDias = 0

        ' All prerequisite, install and update steps run only when the BDAut test connection
        ' succeeds; if it fails, execution drops straight to the launch attempt below.
        If PruebaConexion_BDAut() = "" Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Each missing prerequisite (database utility, licence utility, documents folder,
            ' licences folder) stops the launch with its own message.
            strPrg = strPf & "\Utilerias ZENTRIX\Utilerias de Base de Datos SQL\SieIbd.exe"
            If Not File.Exists(strPrg) Then
                MessageBox.Show("No tiene instalado Utilerias de Base de Datos SQL.", "Utilerias no instaladas...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            strPrg = strPf & "\Utilerias ZENTRIX\Autorizar Licencia\SieKey.exe"
            If Not File.Exists(strPrg) Then
                MessageBox.Show("No tiene instalada la utileria Autoriza Licencia.", "Autoriza Licencia no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            If Not Directory.Exists(strPathDocs) Then
                MessageBox.Show("No tiene instalado ZentrixDocs.", "ZentrixDocs no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            If Not Directory.Exists(modPathLics) Then
                MessageBox.Show("No tiene instalado ZentrixLics.", "ZentrixLics no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            ' Existence is tested on strPf plus strPathSis2 plus the executable name, the same
            ' path Leer_VersionPc later reads.
            strPrg = strPf & strPathSis2(intSis) & "\" & strSis(intSis)
            If Not File.Exists(strPrg) Then

                Respuesta = MessageBox.Show("No tiene instalado este software." & Chr(13) & "Desea instalar el software?" & Chr(13) & "Confirmar...", "Instalar software...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
                ' After an install attempt, successful or not, control continues to the launch
                ' attempt below.
                If Respuesta = vbYes Then
                    strSistemaAnt = strSistema
                    Call Instalar_Software()
                    strSistema = strSistemaAnt
                Else
                    Exit Sub
                End If
            Else
                ' Any value of modActSft other than "0" skips the server check and launches the
                ' installed copy as it is.
                If modActSft = "0" Then
                    Verificar_Version()
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    ' Versions are compared as plain strings, so any difference, newer or older on
                    ' either side, opens the dialog; when the download in Verificar_Version
                    ' failed, both version fields keep the values they held before.
                    If strVerNumPc <> strVerNumSs Then
                        ' The m-prefixed fields pass the comparison to frmSS_InstalarVersion; mTip
                        ' 0 marks this update prompt, as opposed to 1 in Consultar_Version.
                        mVsvr = strVerNumSs
                        mVpc = strVerNumPc
                        mFsvr = strVerFecSs
                        mFpc = strVerFecPc
                        mDias = intDias.ToString
                        mSis = intSis
                        mNomSis = strSftNet(intSis).ToString
                        mTip = 0
                        Dim frmVer As New frmSS_InstalarVersion
                        frmVer.ShowDialog()
                        ' mRsp equal to 1 after the dialog closes starts the update.
                        If mRsp = 1 Then
                            strSistemaAnt = strSistema
                            Actualizar_Software()
                            strSistema = strSistemaAnt
                        End If
                    End If

                End If

            End If
        End If

        ' The launch goes through Process.Start with the executable path, and the handle is closed
        ' at once, so this form neither waits for nor tracks the started program; a failure shows
        ' strMensaje after the exception text.
        Try
            proProc = New Diagnostics.Process
            proProc.StartInfo.FileName = strSistema
            proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proProc.Start()
            proProc.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString & Chr(13) & strMensaje, "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Maps system indexes to their buttons so Activar_sistemas can enable them by index; all other
    ''' slots stay Nothing.
    ''' </summary>
    Private Sub Crea_controles()

        ctrlSis(32) = btnPol
        ctrlSis(37) = btnTel
        ctrlSis(38) = btnVen
        ctrlSis(39) = btnLic
        ctrlSis(40) = btnSol
    End Sub


    ''' <summary>
    ''' Per index: strPathSis is the path under the install folder used to build strSistema,
    ''' strPathSis2 the folder joined to strPf for file checks and updates, strPathSs the
    ''' URL-encoded server folder appended to mPathUrl, strSis the executable name, and strSft the
    ''' three-letter code logged in AutAct.
    ''' </summary>
    Private Sub Cargar_PathSistemas()
        ' Control de Servicios
        strPathSis(32) = strPf & "\Control de Servicios\SiePol.exe"
        strPathSis2(32) = "\ZENTRIX SOFT\Control de Servicios"
        strPathSs(32) = "/ZentrixSoftware/Control%20de%20Servicios/"
        strSis(32) = "SiePol.exe"
        strSft(32) = "POL"

        ' Asesoria Telefónica
        strPathSis(37) = strPf & "\Asesoria Telefónica\SieTel.exe"
        strPathSis2(37) = "\ZENTRIX SOFT\Asesoria Telefónica"
        strPathSs(37) = "/ZentrixSoftware/Asesoria%20Telefónica/"
        strSis(37) = "SieTel.exe"
        strSft(37) = "TEL"

        ' Ventas
        strPathSis(38) = strPf & "\Ventas\SieVen.exe"
        strPathSis2(38) = "\ZENTRIX SOFT\Ventas"
        strPathSs(38) = "/ZentrixSoftware/Ventas/"
        strSis(38) = "SieVen.exe"
        strSft(38) = "VEN"

        ' Solicitud de Licencias
        strPathSis(39) = strPf & "\Solicitud de Licencias\SieLic.exe"
        strPathSis2(39) = "\ZENTRIX SOFT\Solicitud de Licencias"
        strPathSs(39) = "/ZentrixSoftware/Solicitud%20de%20Licencias/"
        strSis(39) = "SieLic.exe"
        strSft(39) = "LIC"

        ' Solicitud de modificaciones a proyectos
        strPathSis(40) = strPf & "\Solicitud Modificación al Software\SieSol.exe"
        strPathSis2(40) = "\ZENTRIX SOFT\Solicitud Modificación al Software"
        strPathSs(40) = "/ZentrixSoftware/Solicitud%20Modificación%20al%20Software/"
        strSis(40) = "SieSol.exe"
        strSft(40) = "SOL"

    End Sub
    Private Sub Activar_sistemas()

        ' Only indexes 32 and 37 to 40 are processed; any other index jumps to Siguiente, since
        ' its ctrlSis slot is Nothing.
        For intJ = 32 To intMaxSistemas
            Select Case intJ
                Case 32
                Case 37
                Case 38
                Case 39
                Case 40
                Case Else
                    GoTo Siguiente
            End Select

            ' The authorisation string holds one flag per system at the 1-based position equal to
            ' the index, e.g. the 32nd character for 32; anything but "1", including a string too
            ' short to reach that position, disables the button.
            If Mid(strAutorizaciones, intJ, 1) = "1" Then
                ctrlSis(intJ).Enabled = True
            Else
                ctrlSis(intJ).Enabled = False
            End If
Siguiente:
        Next


    End Sub
    Private Sub Leer_Licencia_SSkey()

        claLeerSSkey.LeerSSkey() ' Lee el SSkey del pc y asigna la clave y las autorizaciones

        ' Copies the values LeerSSkey leaves in the module fields; these feed Activar_sistemas and
        ' the licence lookups.
        strClaveLicencia = modClaveLicencia
        strAutorizaciones = modAutorizaciones
        modAccBD2 = modCnx
    End Sub

    Private Sub Carga_ParametrosImagenes()
        modLogoChico = modPathImag & "\Zentrix1x.png"
        modLogoGrande = modPathImag & "\Zentrix1.png"
        modLogoSolo = modPathImag & "\Zentrix6.jpg"
        modLogoJalsanix = modPathImag & "\Zentrix4.jpg"
        modJalsanixNet = modPathImag & "\ZentrixNet.png"
    End Sub

    Private Sub Verificar_Version()

        ' Any earlier version file is deleted first so a failed download cannot leave an old
        ' version record to be read.
        ChDir(strPathDocs)
        Try : Kill(strVsft) : Catch ex As Exception : End Try

        strFue = mPathUrl & strPathSs(intSis) & strVsft
        strDes = strPathDocs & "\" & strVsft

        Try
            ' Downloads with no progress UI, a 5000 ms timeout and overwrite enabled; any
            ' exception, including a timeout, sets bolError.
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswSft, _
             False, 5000, True, _
             Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
            bolError = False
        Catch ex As System.Exception
            bolError = True
        End Try

        If bolError Then

            ' A failed transfer may leave a partial file, which is removed.
            Try : Kill(strDes) : Catch ex As Exception : End Try
        End If

        If bolError = False Then
            ' Seleccionar fcha y num de versión
            Leer_Vsft()
            ' Server and PC versions are read and the day gap computed only on success; on failure
            ' strVerFecSs is cleared while strVerNumSs and the PC fields keep their earlier
            ' values.
            Leer_VersionPc()
            Leer_Dias()
        Else
            strVerFecSs = ""
        End If

    End Sub
    Private Sub Actualizar_Software()
        ' Loads the licence key, the PC licence and the licence row, which set strClaveLicencia,
        ' mLicAutPc and strActSft used below.
        Leer_LicenciaTemporal()
        Leer_LicenciaPc()
        Leer_Licencia()

        ' A licence row whose column at ordinal 33 reads "1" updates without checking AutAut and
        ' jumps straight to logging.
        If strActSft = "1" Then
            Proceso_Actualizacion()
            GoTo GrabarAct
        End If

        strCveLicSie = strClaveLicencia
        strCveLicPc = mLicAutPc
        ' Left-pads the index to two digits, e.g. 7 becomes "07" and 38 stays "38"; the AutAut key
        ' is the licence key plus the PC licence plus these two digits.
        strNumSis = StrDup(2 - Len(intSis.ToString.Trim), "0") + intSis.ToString.Trim
        strCve = strCveLicSie + strCveLicPc + strNumSis

        Leer_Autsp()
        ' strAutsp comes from ordinal 8 of the matching AutAut row; "1" allows the update, and
        ' anything else, including no row, shows the not-authorised message and logs status "1".
        If strAutsp = "1" Then
            Proceso_Actualizacion()

        Else
            Beep()
            Mensaje_NoAutorizadoActualizar()
            Asigna_Campos()
            strSta = "1"

        End If
GrabarAct:
        ' Every path logs one AutAct row, with strSta "0" for success, "1" for not authorised or
        ' "2" for a failed transfer.
        Grabar_Act()

        ' Only a successful update writes the new version and the server date back to the AutAut
        ' row.
        If strSta = "0" Then

            strCveLicSie = strClaveLicencia
            strCveLicPc = mLicAutPc
            strNumSis = StrDup(2 - Len(intSis.ToString.Trim), "0") + intSis.ToString.Trim
            ' strVerFecSs is converted implicitly to Date here; Actualizar_VerAut then writes it
            ' as yyyyMMdd.
            datFecAut = strVerFecSs
            strCve = strCveLicSie + strCveLicPc + strNumSis
            strVerAut = strVerNumSs
            Actualizar_VerAut()
        End If

    End Sub
    Private Sub Grabar_Act()

        strCveLicSie = strClaveLicencia
        strCveLicPc = mLicAutPc
        strNumSis = StrDup(2 - Len(intSis.ToString.Trim), "0") + intSis.ToString.Trim
        strCve = strCveLicSie + strCveLicPc + strNumSis

        ' Replaces the date-only strFecHoy from Asigna_Campos with a date and time stamp in
        ' yyyyMMdd HH:mm:ss form.
        strFecHoy = Format(Now, "yyyyMMdd HH:mm:ss").ToString

        ' The INSERT names no columns, so the eleven values must follow the AutAct column order.
        strLic = "INSERT INTO AutAct VALUES (" & _
                 "@FecHoy,@CveCli,@LicPc,@SftAct,@FecPc,@FecSs,@Dia,@Sta,@VerNumPc,@VerNumSs,@CveCliLicPc)"
        ' Blank values become DBNull through PreparaStr; intDia is turned into its string form
        ' first, so 0 is stored as "0", not null.
        prmDatos = New SqlParameter() { _
                 New SqlParameter("@FecHoy", PreparaStr(strFecHoy)), _
                 New SqlParameter("@CveCli", PreparaStr(strCveCli)), _
                 New SqlParameter("@LicPc", PreparaStr(strLicPc)), _
                 New SqlParameter("@SftAct", PreparaStr(strSftAct)), _
                 New SqlParameter("@FecPc", PreparaStr(strFecPc)), _
                 New SqlParameter("@FecSs", PreparaStr(strFecSs)), _
                 New SqlParameter("@Dia", PreparaStr(intDia)), _
                 New SqlParameter("@Sta", PreparaStr(strSta)), _
                 New SqlParameter("@VerNumPc", PreparaStr(strVerNumPc)), _
                 New SqlParameter("@VerNumSs", PreparaStr(strVerNumSs)), _
                 New SqlParameter("@CveCliLicPc", PreparaStr(strCveCli & strLicPc))}

        dapLic.InsertCommand = New SqlCommand(strLic, cnnBDAut)
        ' Actualiza_datos runs the text in strDatos with prmDatos, so both must be set before the
        ' call.
        strDatos = strLic
        Call Actualiza_datos()

    End Sub
    Private Sub Actualizar_VerAut()
        strLic = "UPDATE AutAut SET AutAut_VerAut = @VerAut ," + _
                                   "AutAut_FecAut = @FecAut" & _
                                   " WHERE AutAut_Cve = @Cve"
        prmDatos = New SqlParameter() { _
                 New SqlParameter("@VerAut", PreparaStr(strVerAut)), _
                 New SqlParameter("@FecAut", PreparaStr(Format(datFecAut.Date, "yyyyMMdd").ToString)), _
                 New SqlParameter("@Cve", PreparaStr(strCve))}

        dapLic.InsertCommand = New SqlCommand(strLic, cnnBDAut)
        strDatos = strLic
        Call Actualiza_datos()
    End Sub

    ''' <summary>
    ''' Executes strDatos with prmDatos on a freshly opened connection and always closes and
    ''' disposes the command and the connection; errors are shown in a message box and not rethrown,
    ''' so callers carry on as if the write had happened.
    ''' </summary>
    Private Sub Actualiza_datos()

        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDAut)
            If prmDatos IsNot Nothing Then cmdDatos.Parameters.AddRange(prmDatos)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)


        Finally
            cmdDatos.Dispose()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub

    Private Sub Asigna_Campos()
        datHoy = Today.Date
        ' Version dates that cannot be parsed fall back to today, so the log row always gets a
        ' date; an empty strVerFecSs, for example, logs today as the server date.
        Try : datAnt = CType(strVerFecPc, Date) : Catch ex As Exception : datAnt = Today.Date : End Try
        Try : datAct = CType(strVerFecSs, Date) : Catch ex As Exception : datAct = Today.Date : End Try

        strFecHoy = Format(datHoy, "yyyyMMdd").ToString
        ' Fills the fields Grabar_Act inserts, so this must run before it.
        strCveCli = strClaveLicencia
        strLicPc = mLicAutPc
        strSftAct = strSft(intSis)
        strFecPc = Format(datAnt, "yyyyMMdd").ToString
        strFecSs = Format(datAct, "yyyyMMdd").ToString
        intDia = intDias

    End Sub

    Private Sub Leer_LicenciaPc()
        ' Resets strClaveLicencia to the module value, replacing whatever Leer_LicenciaTemporal
        ' read just before.
        strClaveLicencia = modClaveLicencia
        ' The file name embeds the key, e.g. key 123456 gives SS123456.key in modPathLics.
        strLicencia = modPathLics & "\SS" & strClaveLicencia & ".key"

        Try

            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            ' Only the first line is decrypted, and the six characters starting at position 710
            ' become mLicAutPc; a shorter line gives an empty or partial value rather than an
            ' error.
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            objStreamReader.Close()

        Catch ex As Exception
            ' On failure mLicAutPc keeps its previous value and the error is only shown.
            MessageBox.Show("Error al leer licencia sskey:" & Err.Number & " " & Err.Description, "Error", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Proceso_Actualizacion()

        ' Vaciar todos los SIS
        strPath = strPf & strPathSis2(intSis)
        ' Changes the working directory so the relative executable and backup names below resolve
        ' inside the system's install folder.
        ChDir(strPath)

        ' Eliminar archivos de los sistemas
        Try
            strFue = strSis(intSis)

            If intSis = 25 Then
                ' The backup name is the first six characters of the executable plus .bak, e.g.
                ' SiePol.exe becomes SiePol.bak; index 25 keeps seven characters.
                strDes = Mid(strSis(intSis), 1, 7) + ".bak"
            Else
                strDes = Mid(strSis(intSis), 1, 6) + ".bak"
            End If

            ' Copies and then deletes the executable so the installer writes a fresh one whose
            ' presence can be tested afterwards; if either step throws, the update still goes on.
            FileCopy(strFue, strDes)
            Kill(strFue)
        Catch ex As Exception
        End Try
        ' The backup name is kept because Traer_Sft overwrites strDes with the downloaded MSI
        ' path.
        Dim strBak As String = strDes

        Traer_Sft()
        ' A missing MSI after the download counts as a transfer failure, and the installer is not
        ' run.
        If Not File.Exists(strDes) Then
            bolErrTransf = True
        Else
            Instalar_Msi()
            Try : Kill(strDes) : Catch ex As Exception : End Try

            strFue = strSis(intSis)

            ' The install is judged by whether the executable reappeared; only then are the PC
            ' version and the day gap refreshed.
            If Not File.Exists(strPath & "\" & strFue) Then
                bolErrTransf = True
            Else
                ' Seleccionar fcha y num de versión
                Leer_VersionPc()
                Leer_Dias()
                bolErrTransf = False
            End If
        End If

        If bolErrTransf Then
            MessageBox.Show("No hay conexión por internet, o" & Chr(13) & _
                            "El servidor Zentrix no está disponible." & Chr(13) & _
                            Chr(13) & _
                            "El sistema restaurará la versión anterior.", "Error al actualizar...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On failure the working folder is set again and the backup is copied back under the
            ' executable name; a failed restore is ignored.
            strPath = strPf & strPathSis2(intSis)
            ChDir(strPath)
            Try
                FileCopy(strBak, strSis(intSis))
            Catch ex As Exception
            End Try

        End If

        'Fin vaciado de sistemas

        If bolErrTransf Then
            ' Status "2" logs a failed update and "0" a successful one; Asigna_Campos fills the
            ' log fields in both cases.
            Asigna_Campos()
            strSta = "2"
        Else
            Asigna_Campos()
            strSta = "0"
        End If

    End Sub
    Private Sub Instalar_Software()
        ' Same licence loading as Actualizar_Software; only a licence row with strActSft "1" may
        ' install, and any other value shows the not-authorised message.
        Leer_LicenciaTemporal()
        Leer_LicenciaPc()
        Leer_Licencia()

        If strActSft = "1" Then
            Traer_Sft()
            ' Traer_Sft leaves the MSI path in strDes, and the file's presence decides whether the
            ' installer runs.
            If File.Exists(strDes) Then
                bolErrTransf = False
                Instalar_Msi()
                Try : Kill(strDes) : Catch ex As Exception : End Try
            Else
                bolErrTransf = True
            End If

            If bolErrTransf Then
                Beep()
                MessageBox.Show("No hay conexión por internet, o" & Chr(13) & _
                                 "El servidor Zentrix no está disponible." & Chr(13) & Chr(13), _
                                  "Software no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Nothing is logged to AutAct on this path, whether the install succeeded or failed.
            Exit Sub
        End If

        Beep()
        MessageBox.Show("No está autorizado para instalar este software." & Chr(13) & _
                        "*** Instalaciones de software, sólo para clientes con póliza. ***" & Chr(13) & Chr(13) & _
                        "Comuniquese a Zentrix Soft...", _
                        "No está autorizado para instalar el software...", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    Private Sub Leer_Autsp()

        ' Defaults to "0" so a missing row, a null or non-string column, or a query error all deny
        ' the update.
        strAutsp = "0"
        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()

            ' Leer Licencia
            '----------------------------------------------------------
            strLic = "SELECT * FROM AutAut WHERE AutAut_Cve = @Cve"

            cmdLic = New SqlClient.SqlCommand(strLic, cnnBDAut)
            ' The key is passed as a parameter, trimmed, or as DBNull when blank.
            cmdLic.Parameters.AddWithValue("@Cve", PreparaStr(strCve))
            dapLic.SelectCommand = New SqlClient.SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader()

            If darLic.HasRows Then
                If darLic.Read() Then
                    Try
                        strAutsp = darLic.GetString(8).Trim
                    Catch ex As Exception
                        strAutsp = "0"
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdLic.Dispose()
            dapLic.Dispose()
            If darLic IsNot Nothing Then darLic.Close()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub

    Private Sub Instalar_Msi()

        Try

            proProc = New Diagnostics.Process
            ' The .msi is started through its file association with /passive, which shows progress
            ' but asks no questions; WaitForExit keeps the caller from deleting the MSI or
            ' checking the executable before the installation ends.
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
    Private Sub Traer_Sft()


        ' The source is mPathUrl plus the system's server folder plus the MSI name; the
        ' destination is always the same file in strPathDocs, so each download replaces the
        ' previous one.
        strFue = mPathUrl & strPathSs(intSis) & strSftMsi
        strDes = strPathDocs & "\" & strSftMsi

        Try
            ' Unlike the download in Verificar_Version, this one shows its progress UI; the
            ' timeout is still 5000 ms and the file is overwritten.
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswSft, _
             True, 5000, True, _
             Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)

            bolErrTransf = False
        Catch ex As System.Exception
            bolErrTransf = True
        End Try

        If bolErrTransf Then
            ' A partial file is deleted so callers testing File.Exists(strDes) see the failure.
            Try : Kill(strDes) : Catch ex As Exception : End Try
        End If
        strArchivo = modArchHtp
    End Sub
    Private Sub Descompactar_Prg()
        strTem = strPf & strPathSis2(intSis)

        ChDir(strTem)

        strZip = strPf & strPathSis2(intSis) & "\" & Mid(strSis(intSis), 1, 6) & ".zip"

        Try
            With ZipForge1
                .FileName = strZip
                .OpenArchive(FileMode.Open)
                .BaseDir = strTem
                .ExtractFiles(strSis(intSis))
            End With
        Catch ex As Exception
        Finally
            ZipForge1.CloseArchive()
        End Try
        Exit Sub

    End Sub

    Private Sub Leer_Licencia()

        ' Both outputs are cleared first; with no matching row strActSft stays empty, which
        ' callers treat like any value other than "1".
        strAutSs = ""
        strActSft = ""
        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()

            ' Leer Licencia
            '----------------------------------------------------------
            strLic = "SELECT * FROM AutLicencias WHERE AutLicencias_Cve = @Cve"

            cmdLic = New SqlClient.SqlCommand(strLic, cnnBDAut)
            ' The row key is the licence key followed by the PC licence, trimmed.
            cmdLic.Parameters.AddWithValue("@Cve", PreparaStr(strClaveLicencia & mLicAutPc))
            dapLic.SelectCommand = New SqlClient.SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader()

            If darLic.HasRows Then
                If darLic.Read() Then
                    Try
                        strAutSs = darLic.GetString(13).Trim
                    Catch ex As Exception

                        strAutSs = ""
                    End Try
                    Try
                        ' A null or non-string value at ordinal 33 becomes "0".
                        strActSft = darLic.GetString(33).Trim
                    Catch ex As Exception

                        strActSft = "0"
                    End Try

                End If
            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdLic.Dispose()
            dapLic.Dispose()
            If darLic IsNot Nothing Then darLic.Close()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub


    Private Sub Leer_LicenciaTemporal()
        Try


            objStreamReader = New StreamReader(strPathLicSie)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            ' The first six characters of the decrypted first line become the licence key.
            strClaveLicencia = Mid(strLinea, 1, 6).Trim

            objStreamReader.Close()
        Catch ex As Exception
            ' On failure the reader is closed and strClaveLicencia keeps its previous value.
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
            MessageBox.Show(ex.Message.ToString & Chr(13) & "Licencia temporal.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    Private Sub Traer_vSft()

        ChDir(strPathDocs)
        strPathWget = strPf & "\Utilerias ZENTRIX\Utilerias de Base de Datos SQL\wget.exe"

        bolErrTransf = False
        Try : Kill(strVsft) : Catch ex As Exception : Finally : End Try

        Try
            proLoc = New Diagnostics.Process
            proLoc.StartInfo.FileName = strPathWget
            proLoc.StartInfo.Arguments = "-t 1 " + strPathSvrSql + strPathSs(intSis) + strVsft
            proLoc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            proLoc.Start()
            proLoc.WaitForExit()
            proLoc.Close()
            If Dir(strVsft) = "" Then
                bolErrTransf = True
            End If
        Catch ex As Exception
            bolErrTransf = True
        Finally

        End Try
    End Sub
    Private Sub Leer_Vsft()
        strVerSft = strPathDocs & "\" & strVsft
        Try
            objStreamReader = New StreamReader(strVerSft)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString

            ' The decrypted line is fixed-width: characters 1 to 10 hold the server date and 11 to
            ' 30 the server version number, each trimmed.
            strVerFecSs = Mid(strLinea, 1, 10).Trim
            strVerNumSs = Mid(strLinea, 11, 20).Trim

            objStreamReader.Close()
        Catch ex As Exception
            objStreamReader.Close()
        End Try
    End Sub

    Private Sub Leer_VersionPc()

        strPrg = strPf & strPathSis2(intSis) & "\" & strSis(intSis)
        Dim info As New System.IO.FileInfo(strPrg)
        ' The PC date is the executable's last write time in the current culture's short date
        ' form, which Leer_Dias and Asigna_Campos parse back with the same culture.
        strVerFecPc = info.LastWriteTime.ToShortDateString
        Dim Objvar
        ' The file version comes from the late-bound FileSystemObject COM object and is returned
        ' as a string such as 1.2.3.4.
        Objvar = CreateObject("Scripting.FileSystemObject")
        strVerNumPc = Objvar.GetFileVersion(strPrg)

    End Sub
    Private Sub Leer_Dias()
        ' An empty date on either side gives 0, and so does any parse failure.
        If strVerFecSs = "" Or strVerFecPc = "" Then
            intDias = 0
            Exit Sub
        End If
        Try : Fec1 = CType(strVerFecPc, Date) : Catch ex As Exception : intDias = 0 : Exit Sub : End Try
        Try : Fec2 = CType(strVerFecSs, Date) : Catch ex As Exception : intDias = 0 : Exit Sub : End Try

        ' Counts the days from the PC date to the server date: a server file ten days newer gives
        ' 10, and an older one gives a negative count.
        Try : intDias = DateDiff(DateInterval.Day, Fec1, Fec2) : Catch ex As Exception : intDias = 0 : End Try

    End Sub
    Public Function PruebaConexion_BDAut(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' Returns an empty string on a successful open, or when the connection is already open,
        ' and the exception message otherwise; the test connection is closed and disposed either
        ' way.
        If cnnBDAut.State <> ConnectionState.Open Then
            Try
                cnnBDAut.ConnectionString = strCnnBDAut
                cnnBDAut.Open()
                Return "" ' Conexión exitosa
            Catch ex As Exception
                Return ex.Message
            Finally
                cnnBDAut.Close()
                cnnBDAut.Dispose()
            End Try
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Trims the value and turns blank or whitespace-only text into DBNull; the argument must not
    ''' be Nothing, because Trim is called on it directly.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As Object
        If strValor.Trim = "" Then
            Return DBNull.Value
        End If
        Return strValor.Trim
    End Function

    ''' <summary>
    ''' Names indexed by system number; index 36 holds a placeholder name, and 43, 44 and 46 to 96
    ''' stay Nothing, but only 32 and 37 to 40 are read in this form.
    ''' </summary>
    Private Sub Cargar_Sistemas()
        strSftNet(1) = "CONTABILIDAD"
        strSftNet(2) = "CHEQUES POLIZA"
        strSftNet(3) = "CUENTAS POR COBRAR"
        strSftNet(4) = "CUENTAS POR PAGAR"
        strSftNet(5) = "CONCILIACION BANCARIA"
        strSftNet(6) = "NOMINA"
        strSftNet(7) = "ENTRADAS Y SALIDAS"
        strSftNet(8) = "ACTIVOS FIJOS"
        strSftNet(9) = "ANALISIS FINANCIERO"
        strSftNet(10) = "BRAZALETES"
        strSftNet(11) = "COSTOS"
        strSftNet(12) = "COMPRAS"
        strSftNet(13) = "ORDENES DE COMPRA"
        strSftNet(14) = "INVENTARIOS"
        strSftNet(15) = "INTERFASE ARGUS"
        strSftNet(16) = "PRESUPUESTOS"
        strSftNet(17) = "ANALISIS DE VENTAS"
        strSftNet(18) = "CLIENTE FRECUENTE"
        strSftNet(19) = "FACTURACION"
        strSftNet(20) = "FACTURACION RFC"
        strSftNet(21) = "CLUBES SOCIALES Y DEPORTIVOS"
        strSftNet(22) = "PROGRAMACION DE PRODUCCION"
        strSftNet(23) = "ANALISIS DE RENDIMIENTO"
        strSftNet(24) = "IDENTIFICACION DE DEPOSITOS"
        strSftNet(25) = "VENTAS POS"
        strSftNet(26) = "SEGURIDAD"
        strSftNet(27) = "COMUNICACION REMOTA"
        strSftNet(28) = "CERTIFICADOS"
        strSftNet(29) = "AUDITORIA DE OPERACION"
        strSftNet(30) = "AUDITORIA DE VENTAS"
        strSftNet(31) = "RESPALDOS"
        strSftNet(32) = "CONTROL DE SERVICIOS"
        strSftNet(33) = "DIOT"
        strSftNet(34) = "RESPALDO PROGRAMADO"
        strSftNet(35) = "FACTURACION ELECTRONICA"
        strSftNet(36) = "DISPONIBLE"
        strSftNet(37) = "ASESORIA TELEFONICA"
        strSftNet(38) = "VENTAS"
        strSftNet(39) = "SOLICITUD DE LICENCIAS"
        strSftNet(40) = "SOLICITUD DE MODIFICACIONES AL SOFTWARE"
        strSftNet(41) = "KIOSCO DE FACTURACION"
        strSftNet(42) = "PROMOTORES DE VENTA"

        strSftNet(45) = "PUNTO DE VENTA"


        strSftNet(97) = "AUTORIZACIONES"
        strSftNet(98) = "UTILERIAS DE BASES DE DATOS"
        strSftNet(99) = "AUTORIZA LICENCIA"

    End Sub

    Private Sub Consultar_Version()
        Beep()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Verificar_Version()

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Fills the same dialog fields as Ejecutar_sistema but with mTip 1, so the dialog opens
        ' for information only and no update follows here.
        mVsvr = strVerNumSs
        mVpc = strVerNumPc
        mFsvr = strVerFecSs
        mFpc = strVerFecPc
        mDias = intDias.ToString
        mSis = intSis
        mNomSis = strSftNet(intSis).ToString
        mTip = 1
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim frmVer As New frmSS_InstalarVersion
        frmVer.ShowDialog()
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Lists the PC and server dates and versions plus intDias, so it must be shown after
    ''' Verificar_Version has filled them.
    ''' </summary>
    Private Sub Mensaje_NoAutorizadoActualizar()
        '*for clientes sin pólizas...
        MessageBox.Show("Hay una nueva versión de software disponible" & Chr(13) & strVerFecPc & "  " & _
                        strVerNumPc & "  Versión en su Pc" + Chr(13) + strVerFecSs & "  " & _
                        strVerNumSs & "  Versión en el Servidor Zentrix" + Chr(13) + intDias.ToString & _
                        " dias de diferencia" & Chr(13) & _
                        Chr(13) & "*** Actualizaciones disponibles, sólo para clientes con póliza ***" & Chr(13) & _
                        Chr(13) & "Pregunte por nuestra póliza de asesoría, incluye: " & Chr(13) & _
                        "1. Asesoría y capacitación requerida," & Chr(13) & _
                        "2. Actualizaciones al software Net," & Chr(13) & _
                        "3. Cambios de licencia Net." & Chr(13) & _
                        Chr(13) & "Comuníquese a Zentrix Soft...", _
                        "No está autorizado para actualizar el software...", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
