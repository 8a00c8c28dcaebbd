Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmSS_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
    Private cnnBDSeg As SqlClient.SqlConnection
    ''' <summary>
    ''' Holds the path of the file that Grabar_Vip deletes and rewrites with the encrypted value of
    ''' intSis.
    ''' </summary>
    Private strPathLicVip As String
    ''' <summary>
    ''' File name of the version file. Verificar_Version deletes the local copy of this name in
    ''' strPathDocs, downloads a fresh one under the same name, and Leer_Vsft then reads it back.
    ''' </summary>
    Private strVsft As String
    Private strVerSft As String
    ''' <summary>
    ''' Set by the download steps. True means the download threw, and the partly written destination
    ''' file is then deleted.
    ''' </summary>
    Private bolError As Boolean
    ''' <summary>
    ''' Fec1 takes the PC program date and Fec2 the server version date. Leer_Dias counts the days
    ''' from Fec1 to Fec2.
    ''' </summary>
    Private Fec1 As Date
    Private Fec2 As Date
    ''' <summary>
    ''' Info buttons, keyed by the same system number as ctrlSis, strSftNet and strPathSis. It is
    ''' declared without bounds, so it must be given at least 50 slots before Crea_controles writes
    ''' index 49.
    ''' </summary>
    Private ctrlInf() As Button
    Private strDoc As String
    Private ExisteCarpeta As Boolean
    ''' <summary>
    ''' Used by Define_conexion to refresh the version data when no SQL server has been read.
    ''' </summary>
    Private claActVerSft As claseActVerSft
    ''' <summary>
    ''' Used by Define_conexion to read the server and the PC licence into the module globals.
    ''' </summary>
    Private claLic As claseLicenciamiento
    ''' <summary>
    ''' Filled by Asigna_modCnx and copied to modNomSvr and to status bar panel 2.
    ''' </summary>
    Private strNomSvr As String
    Private objStreamWriter As IO.StreamWriter
    ''' <summary>
    ''' Untyped, so it is an Object under Option Strict Off. It holds whatever EncryptPassword
    ''' returns, and Grabar_Vip writes it with ToString.
    ''' </summary>
    Private objEncriptado

    Friend WithEvents btnInfCNT As System.Windows.Forms.Button
    Friend WithEvents btnInfCXC As System.Windows.Forms.Button
    Friend WithEvents btnInfCXP As System.Windows.Forms.Button
    Friend WithEvents btnInfACT As System.Windows.Forms.Button
    Friend WithEvents btnInfBak As System.Windows.Forms.Button
    Friend WithEvents btnInfRec As System.Windows.Forms.Button
    Friend WithEvents btnInfIDE As System.Windows.Forms.Button
    Friend WithEvents btnIDE As System.Windows.Forms.Button
    Friend WithEvents btnPdv As System.Windows.Forms.Button
    Friend WithEvents btnInfPdv As System.Windows.Forms.Button
    Friend WithEvents btnRec As System.Windows.Forms.Button
    Friend WithEvents btnInfLis As System.Windows.Forms.Button
    Friend WithEvents btnLis As System.Windows.Forms.Button
    Friend WithEvents btnInfCrt As System.Windows.Forms.Button
    Friend WithEvents btnBak As System.Windows.Forms.Button
    Friend WithEvents btnCrt As System.Windows.Forms.Button

#End Region

#Region "Funciones del formulario"

    ''' <summary>
    ''' Pairs each system number with its launch button in ctrlSis and its info button in ctrlInf.
    ''' The same number keys the name in strSftNet and the executable in strPathSis: 45 gives
    ''' btnPdv, btnInfPdv, "PUNTO DE VENTA" and "\Punto de Venta\SiePdv.exe". Indexes never assigned
    ''' here, such as 0, 34 to 44 and 48, stay Nothing.
    ''' </summary>
    Private Sub Crea_controles()
        ' Toda el area del menu de Operacion o reportes
        ctrlSis(25) = btnPOS
        ctrlSis(17) = btnANV
        ctrlSis(18) = btnVIP
        ctrlSis(28) = btnCER

        ctrlSis(20) = btnRFC
        ctrlSis(27) = btnCNR
        ctrlSis(21) = btnCSD
        ctrlSis(10) = btnBra
        ctrlSis(30) = btnAvt
        ctrlSis(45) = btnPdv   'Punto de Venta
        ctrlSis(46) = btnRec   'Recompensas
        ctrlSis(47) = btnLis   'Lista de espera
        ctrlSis(49) = btnCrt   'Certificados para Punto de Venta

        ctrlInf(25) = btnInfPOS
        ctrlInf(17) = btnInfANV
        ctrlInf(18) = btnInfVIP
        ctrlInf(28) = btnInfVIP 'Certificado
        ctrlInf(20) = btnInfRFC
        ctrlInf(27) = btnInfCNR
        ctrlInf(21) = btnInfCSD
        ctrlInf(10) = btnInfFBra
        ctrlInf(30) = btnInfAvt
        ctrlInf(45) = btnInfPdv   'Punto de Venta
        ctrlInf(46) = btnInfRec   'Recompensas
        ctrlInf(47) = btnInfLis   'Lista de espera
        ctrlInf(49) = btnInfCrt   'Certificados para Punto de Venta

        ctrlSis(11) = btnPRU
        ctrlSis(12) = btnCOM
        ctrlSis(13) = btnORD
        ctrlSis(14) = btnALM
        ctrlSis(15) = btnIAR
        ctrlSis(16) = btnPRE
        ctrlSis(19) = btnFAC
        ctrlSis(22) = btnPDP
        ctrlSis(23) = btnANR
        ctrlSis(29) = btnAUD

        ctrlInf(11) = btnInfPRU
        ctrlInf(12) = btnInfCOM
        ctrlInf(13) = btnInfORD
        ctrlInf(14) = btnInfALM
        ctrlInf(15) = btnInfIAR
        ctrlInf(16) = btnInfPRE
        ctrlInf(19) = btnInfFAC
        ctrlInf(22) = btnInfPDP
        ctrlInf(23) = btnInfANR
        ctrlInf(29) = btnInfAud

        ctrlSis(1) = btnCNT
        ctrlSis(2) = btnCHP
        ctrlSis(3) = btnCXC
        ctrlSis(4) = btnCXP
        ctrlSis(5) = btnCBA
        ctrlSis(24) = btnIDE
        ctrlSis(6) = btnNOM
        ctrlSis(8) = btnACT
        ctrlSis(9) = btnAFI
        ctrlSis(7) = btnEYS
        ctrlSis(26) = btnSEG

        ctrlInf(1) = btnInfCNT
        ctrlInf(2) = btnInfCHP
        ctrlInf(3) = btnInfCXC
        ctrlInf(4) = btnInfCXP
        ctrlInf(5) = btnInfCBA
        ctrlInf(24) = btnInfIDE
        ctrlInf(6) = btnInfNOM
        ctrlInf(8) = btnInfACT
        ctrlInf(9) = btnInfAFI
        ctrlInf(7) = btnInfEYS
        ctrlInf(26) = btnInfSEG

        'Utilerias
        ctrlSis(31) = btnBak
        ' Numbers 31 to 33 are the utilities group, with 31 for backups and 33 for DIOT.
        ctrlInf(31) = btnInfBak
        ctrlSis(32) = btnPOL
        ctrlInf(32) = btnInfRec
        ctrlSis(33) = btnDot
        ctrlInf(33) = btnInfDot

    End Sub

    ''' <summary>
    ''' Fills the display name of each system number. Keys 43, 44, 48, 50 to 80 and 82 to 96 are
    ''' left unset. The highest key is 99, so strSftNet needs at least 100 slots.
    ''' </summary>
    Private Sub Cargar_Sistemas()
        ' REFERENCIA DE LOS SISTEMAS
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
        strSftNet(46) = "RECOMPENSAS"
        strSftNet(47) = "LISTA DE ESPERA"
        strSftNet(49) = "CERTIFICADOS PDV"
        strSftNet(81) = "ADMINISTRADOR JALSANIX"

        strSftNet(97) = "AUTORIZACIONES"
        strSftNet(98) = "UTILERIAS DE BASES DE DATOS"
        strSftNet(99) = "AUTORIZA LICENCIA"

    End Sub

    ''' <summary>
    ''' Each relative executable path starts with a backslash, so it can be appended directly to an
    ''' installation folder. The keys follow the numbering used in Crea_controles.
    ''' </summary>
    Private Sub Cargar_PathSistemas()
        ' REFERENCIA DE LOS PATHS  DE  LOS SISTEMAS
        strPathSis(17) = "\Análisis de Ventas\SieAnv.exe"
        strPathSis(18) = "\Cliente Frecuente\SieVip.exe"
        strPathSis(19) = "\Facturación\SieFac.exe"
        strPathSis(20) = "\Facturación Rfc\SieRfc.exe"
        strPathSis(21) = "\Clubes Sociales y Deportivos\SieCsd.exe"
        strPathSis(25) = "\Ventas Pos\SiePosN.exe"
        strPathSis(27) = "\Comunicación Remota\SieCnr.exe"
        strPathSis(28) = "\Certificados\SieCer.exe"
        strPathSis(30) = "\Auditoria de Ventas\SieAvt.exe"

        strPathSis(45) = "\Punto de Venta\SiePdv.exe"
        strPathSis(46) = "\Recompensas\SieRec.exe"
        strPathSis(47) = "\Lista de Espera\LisPdv.exe"
        strPathSis(49) = "\Certificados Pdv\SieCrt.exe"

        strPathSis(11) = "\Costos\SiePru.exe"
        strPathSis(12) = "\Compras\SieCom.exe"
        strPathSis(13) = "\Ordenes de Compra\SieOrd.exe"
        strPathSis(14) = "\Inventarios\SieInv.exe"
        strPathSis(15) = "\Interfase Argus\SieIar.exe"
        strPathSis(16) = "\Presupuestos\SiePre.exe"
        strPathSis(22) = "\Programación de Producción\SiePdp.exe"
        strPathSis(23) = "\Análisis de Rendimiento\SieAnr.exe"
        strPathSis(29) = "\Auditoria de Operación\SieAud.exe"

        strPathSis(1) = "\Contabilidad\SieCnt.exe"
        strPathSis(2) = "\Cheques Póliza\SieChp.exe"
        strPathSis(3) = "\Cuentas por Cobrar\SieCxC.exe"
        strPathSis(4) = "\Cuentas por Pagar\SieCxP.exe"
        strPathSis(5) = "\Conciliación Bancaria\SieCba.exe"
        strPathSis(24) = "\Identificación de Depósitos\SieIde.exe"
        strPathSis(6) = "\Nomina\SieNom.exe"
        strPathSis(7) = "\Entradas y Salidas\SieEys.exe"
        strPathSis(8) = "\Activos Fijos\SieAct.exe"
        strPathSis(9) = "\Análisis Financiero\SieAnf.exe"
        strPathSis(10) = "\Brazaletes\SieBra.exe"
        strPathSis(26) = "\Seguridad\SieSeg.exe"
        strPathSis(31) = "\Utilerias de Base de Datos SQL\SieBak.exe"
        strPathSis(33) = "\Diot\SieDot.exe"

    End Sub

    ''' <summary>
    ''' Returns "" when the connection is already open or when Open succeeds. On failure it shows a
    ''' message and returns the exception text. The Finally block closes and disposes the connection
    ''' on both paths, so a successful call leaves no connection open. The three optional parameters
    ''' play no part in the result.
    ''' </summary>
    Public Function PruebaConexion_BDSeg(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        Dim exError As Exception
        Dim strError As String = ""

        ' Intenta conectarse con la base de datos 
        If cnnBDSeg.State = ConnectionState.Open Then Return ""

        Try
            ' Uses the connection string that Define_conexion builds, so its result depends on
            ' modstrCnnBDSEG having been set first.
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()

            strError = ""
        Catch exError
            MessageBox.Show("No puede abrir la Base de Datos " & vbCr & cnnBDSeg.Database, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            strError = exError.Message
        Finally
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
        Return strError
    End Function

    ''' <summary>
    ''' Reads the SQL server into modSvrSql. If it comes back empty, it refreshes through
    ''' Actualizar_VersionSft and reads once more. A second empty result closes the form. Otherwise
    ''' it builds the BDSeg connection string, sets the connection mode and fills status bar panels
    ''' 2 to 4.
    ''' </summary>
    Private Sub Define_conexion()

        claLic.Leer_servidor()

        If modSvrSql = "" Then
            claActVerSft.Actualizar_VersionSft()
            claLic.Leer_servidor()

            ' This second check follows the retry. Only two reads are attempted before the form is
            ' closed.
            If modSvrSql = "" Then
                Beep()
                MessageBox.Show("Estructura de licencia inválida" & Chr(13) & "Actualizar en Utilerias de Bases de Datos SQL.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit Sub follows Close, so no connection string is built from an empty server
                ' name.
                Me.Close()
                Exit Sub
            End If
        End If

        '' Conecta al servidor que le designen
        modstrBDSEG = "BDSeg"

        ' Asigna la cadena de coneccion
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDSEG

        ' This must run before the next line, because it is what sets strNomSvr.
        Asigna_modCnx()
        modNomSvr = strNomSvr
        sbaPrincipal.Panels(2).Text = strNomSvr
        sbaPrincipal.Panels(3).Text = modSvrSql

        ' Panel 4 shows mLicPc as it stands once Leer_LicenciaPc has run.
        claLic.Leer_LicenciaPc()
        sbaPrincipal.Panels(4).Text = mLicPc

    End Sub

    ''' <summary>
    ''' Maps the modAccBD code to a mode and a label: "010110" gives modCnx 1 and "Red". Any
    ''' unlisted or empty code falls back to 0 and "Local", the same as "010010". modCnx is declared
    ''' As String, so the number is stored as text such as "1".
    ''' </summary>
    Private Sub Asigna_modCnx()
        Select Case modAccBD
            Case "010010"
                modCnx = 0
                strNomSvr = "Local"

            Case "010110"
                modCnx = 1
                strNomSvr = "Red"

            Case "011010"
                modCnx = 2
                strNomSvr = "Internet"

            Case Else
                modCnx = 0
                strNomSvr = "Local"

        End Select
    End Sub

    ''' <summary>
    ''' Checks for the documents folder, then looks for strSistema inside modPathPps. If the file is
    ''' missing, it offers to download it from mPathUrl + strPathDoc + strSistema. If the file is
    ''' present, it opens it and waits for the viewer to close. The folder test uses strPathDocs,
    ''' while the document itself is looked for in modPathPps.
    ''' </summary>
    Private Sub Proc_ExhibirDocumento()
        ExisteCarpeta = IO.Directory.Exists(strPathDocs)

        If Not ExisteCarpeta Then
            Beep()
            MessageBox.Show("No tiene instalado JalsanixDocs.", "JalsanixDocs no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        strDoc = (modPathPps & "\") & strSistema

        ' Changing folder lets Dir(strDoc) and the bare file name given to Process later resolve
        ' inside modPathPps.
        ChDir(modPathPps)

        If Dir(strDoc) = "" Then
            Beep()
            ' Button2 makes "No" the default, so pressing Enter declines the download.
            Respuesta = MessageBox.Show("Desea instalarlo del Servidor Jalsanix?" & Chr(13) & "Nota: Requiere servicio de internet" & Chr(13) & "Confirmar...", "Documento no disponible...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)

            If Respuesta = vbYes Then

                strFue = mPathUrl + strPathDoc + strSistema
                strDes = strDoc

                Try
                    ' The arguments show a progress dialog, set a 5000 ms timeout and overwrite an
                    ' existing file. Cancelling in the dialog throws, which lands in the Catch as
                    ' "Operación cancelada".
                    My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswDoc, True, 5000, True, FileIO.UICancelOption.ThrowException)

                    ' A download that returns without an error is still checked, by testing
                    ' whether the file now exists.
                    If Dir(strDes) = "" Then
                        Beep()
                        MessageBox.Show("No localizó el documento solicitado..." & Chr(13) & "El documento no está disponible, o" & Chr(13) & "No se estableció comunicación con el Servidor Jalsanix.", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Beep()
                        MessageBox.Show("Documento instalado" & Chr(13) & "Ya puede consultarlo", "Satus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    bolError = False
                Catch exError As Exception
                    Beep()
                    MessageBox.Show("Operación cancelada...", "Status...")
                    bolError = True
                End Try

                ' Deleting after a failure removes any partial file. Errors are swallowed because
                ' the file may never have been created.
                If bolError Then
                    Try
                        Kill(strDes)
                    Catch
                    End Try
                End If
            End If
        Else
            Try
                proProc = New Process
                proProc.StartInfo.FileName = strSistema
                proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proProc.Start()
                ' WaitForExit blocks this thread, and with it the menu, until the launched viewer
                ' process ends.
                proProc.WaitForExit()
                proProc.Close()
            Catch exError As Exception
                Beep()
                MessageBox.Show(exError.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Replaces the file at strPathLicVip with a single line: intSis as text, encrypted. For
    ''' example, intSis 18 is written as the encrypted form of "18". Errors from Kill are ignored,
    ''' since the writer opens with append False and overwrites anyway.
    ''' </summary>
    Public Sub Grabar_Vip()
        Try
            Kill(strPathLicVip)
        Catch
        End Try

        Try
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPathLicVip, False)
            strLinea = intSis.ToString
            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString)
            objStreamWriter.Close()
        Catch exError As Exception
            objStreamWriter.Close()
        End Try
        Beep()
    End Sub

    ''' <summary>
    ''' Deletes the local version file and downloads the current one from mPathUrl +
    ''' strPathSs(intSis) + strVsft into strPathDocs. On success it reads the server version, the PC
    ''' version and the day gap, in that order, because Leer_Dias needs both dates. On failure only
    ''' strVerFecSs is cleared; the PC values and intDias keep what they held before.
    ''' </summary>
    Private Sub Verificar_Version()
        ' Elimina el archivo
        ChDir(strPathDocs)

        Try
            Kill(strVsft)
        Catch
        End Try

        strFue = mPathUrl + strPathSs(intSis) + strVsft
        strDes = strPathDocs & "\" & strVsft

        Try
            ' The download runs with no progress UI, overwrites the destination and times out
            ' after 5000 ms.
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswSft, False, 5000, True, FileIO.UICancelOption.ThrowException)

            bolError = False
        Catch exError As Exception
            bolError = True
        End Try

        If bolError Then
            Try
                Kill(strDes)
            Catch
            End Try
        End If

        If Not bolError Then
            Leer_Vsft()
            Leer_VersionPc()
            Leer_Dias()
        Else
            strVerFecSs = ""
        End If

    End Sub

    ''' <summary>
    ''' Decrypts the first line of the downloaded file. Characters 1 to 10 are the server date text
    ''' and 11 to 30 the version number, both trimmed. Mid does not throw on a short line; it just
    ''' returns fewer characters, or "".
    ''' </summary>
    Private Sub Leer_Vsft()
        strVerSft = strPathDocs & "\" & strVsft

        Try
            objStreamReader = New IO.StreamReader(strVerSft)
            strLinea = objStreamReader.ReadLine
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString

            strVerFecSs = Mid(strLinea, 1, 10).Trim
            strVerNumSs = Mid(strLinea, 11, 20).Trim

            objStreamReader.Close()
        Catch exError As Exception
            objStreamReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the local program path from strPF, strPathSis2(intSis) and strSis(intSis). The PC
    ''' date is the file's last write time as a short date in the current culture, and the PC
    ''' version is its FileVersion.
    ''' </summary>
    Private Sub Leer_VersionPc()
        strPrg = strPF + strPathSis2(intSis) + "\" + strSis(intSis)
        Dim fiEntrada As New System.IO.FileInfo(strPrg)
        ' Se asignan los datos a las variables
        strVerFecPc = fiEntrada.LastWriteTime.ToShortDateString
        strVerNumPc = FileVersionInfo.GetVersionInfo(strPrg).FileVersion

    End Sub

    ''' <summary>
    ''' Sets intDias to the number of days from the PC date to the server date. If the server file
    ''' is 10 days newer, the result is 10; a negative value means the PC copy is newer. An empty or
    ''' unparsable date gives 0, so 0 also stands for an unknown gap.
    ''' </summary>
    Private Sub Leer_Dias()
        If strVerFecSs = "" Or strVerFecPc = "" Then
            intDias = 0
            Exit Sub
        End If

        Try
            ' The implicit String to Date conversion under Option Strict Off parses with the
            ' current culture. A text in another format throws and ends the method with 0.
            Fec1 = strVerFecPc
        Catch
            intDias = 0
            Exit Sub
        End Try

        Try
            Fec2 = strVerFecSs
        Catch
            intDias = 0
            Exit Sub
        End Try

        Try
            ' DateDiff by day counts day boundaries crossed, not elapsed 24-hour periods.
            intDias = DateDiff(DateInterval.Day, Fec1, Fec2)
        Catch
            intDias = 0
        End Try

    End Sub

#End Region

End Class
