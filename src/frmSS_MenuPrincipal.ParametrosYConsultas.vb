' Fills module lookup tables, reads security and local settings, animates the logo and opens the
' version dialogs for the main menu form. Carga_controles stores each module's install folder,
' executable, web path, FTP path and three-letter suffix at the same integer index, so other code
' finds all of a module's data by one number. Leer_Parametros and PruebaConexion_BDAut work on
' shared connection fields and close and dispose them in their Finally blocks. Timer2 counts ticks
' and, after intSegundos of them, enables Timer1, which draws one rotated logo frame per tick
' until a full turn, then stops itself. Consultar_Version and Consultar_UltimasActualizaciones
' pass their request to frmSS_InstalarVersion only through the shared m-prefixed fields, so those
' fields must be set before ShowDialog.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.IO.FileStream
Imports System.Security.Cryptography.cryptographicexception
Imports System.Web.Mail
Imports System.ServiceProcess
Imports System.Web

Partial Public Class frmSS_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills five parallel arrays keyed by module number: strPathSis2 for local folders, strSis for
    ''' executables, strPathSs for web paths, strPathSsFtp for FTP paths and strSft for suffixes.
    ''' The indices are sparse and not every index is set in every array. For example, 81 gets a
    ''' folder, an executable and a web path but no FTP path or suffix. Any read of an index this
    ''' method never assigns gets whatever the element held before.
    ''' </summary>
    Private Sub Carga_controles()
        '********************************
        '** Procesos Comerciales Microsoft Office
        strPathSis2(25) = "\Programas Vertice\Ventas Pos"
        strPathSis2(17) = "\Programas Vertice\Análisis de Ventas"
        strPathSis2(18) = "\Programas Vertice\Cliente Frecuente"
        strPathSis2(28) = "\Programas Vertice\Certificados"
        strPathSis2(20) = "\Programas Vertice\Facturación Rfc"
        strPathSis2(27) = "\Programas Vertice\Comunicación Remota"
        strPathSis2(21) = "\Programas Vertice\Clubes Sociales y Deportivos"
        strPathSis2(10) = "\Programas Vertice\Brazaletes"
        strPathSis2(30) = "\Programas Vertice\Auditoria de Ventas"

        ' Indices 45, 46, 47 and 49 form their own group, and 48 is left unset in all five arrays.
        strPathSis2(45) = "\Programas Vertice\Punto de Venta"
        strPathSis2(46) = "\Programas Vertice\Recompensas"
        strPathSis2(47) = "\Programas Vertice\Lista de Espera"
        strPathSis2(49) = "\Programas Vertice\Certificados Pdv"

        '** Logística y Operaciones Microsoft Office
        strPathSis2(11) = "\Programas Vertice\Costos"
        strPathSis2(14) = "\Programas Vertice\Inventarios"
        strPathSis2(12) = "\Programas Vertice\Compras"
        strPathSis2(15) = "\Programas Vertice\Interfase Argus"

        '** Planeación y Producción Microsoft Office
        strPathSis2(23) = "\Programas Vertice\Análisis de Rendimiento"
        strPathSis2(22) = "\Programas Vertice\Programación de Producción"

        '** Reservados para micorsoft office
        strPathSis2(13) = "\Programas Vertice\Ordenes de Compra"
        strPathSis2(19) = "\Programas Vertice\Facturación"
        strPathSis2(16) = "\Programas Vertice\Presupuestos"
        strPathSis2(29) = "\Programas Vertice\Auditoria de Operación"
        strPathSis2(81) = "\Programas Vertice\Administrador Vertice"

        '********************************
        '** Sistema Administrativo Net
        strPathSis2(1) = "\Programas Vertice\Contabilidad"
        strPathSis2(2) = "\Programas Vertice\Cheques Póliza"
        strPathSis2(3) = "\Programas Vertice\Cuentas por Cobrar"
        strPathSis2(4) = "\Programas Vertice\Cuentas por Pagar"
        strPathSis2(5) = "\Programas Vertice\Conciliación Bancaria"
        strPathSis2(24) = "\Programas Vertice\Identificación de Depósitos"
        strPathSis2(6) = "\Programas Vertice\Nomina"
        strPathSis2(8) = "\Programas Vertice\Activos Fijos"
        strPathSis2(9) = "\Programas Vertice\Análisis Financiero"
        strPathSis2(7) = "\Programas Vertice\Entradas y Salidas"
        strPathSis2(26) = "\Programas Vertice\Seguridad"
        strPathSis2(31) = "\Programas Vertice\Respaldos"
        strPathSis2(33) = "\Programas Vertice\Diot"

        '*******************************************************************************************
        '*******************************************************************************************
        '*******************************************************************************************
        '**** Programas ejecutables, 10 caracteres
        '** Procesos Comerciales Net
        strSis(25) = "SiePosN.exe"
        ' Each executable sits at the same index as its folder in strPathSis2, so the folder and
        ' file name for one module are joined by sharing the index.
        strSis(17) = "SieAnv.exe"
        strSis(18) = "SieVip.exe"
        strSis(28) = "SieCer.exe"
        strSis(20) = "SieRfc.exe"
        strSis(27) = "SieCnr.exe"
        strSis(21) = "SieCsd.exe"
        strSis(10) = "SieBra.exe"
        strSis(30) = "SieAvt.exe"

        strSis(45) = "SiePdv.exe"
        strSis(46) = "SieRec.exe"
        strSis(47) = "LisPdv.exe"
        strSis(49) = "SieCrt.exe"

        '** Logística y Operaciones Net
        strSis(11) = "SiePru.exe"
        strSis(14) = "SieInv.exe"
        strSis(12) = "SieCom.exe"
        strSis(15) = "SieIar.exe"

        '** Planeación y Producción Net
        strSis(23) = "SieAnr.exe"
        strSis(22) = "SiePdp.exe"
        strSis(13) = "SieOrd.exe"
        strSis(19) = "SieFac.exe"
        strSis(16) = "SiePre.exe"
        strSis(29) = "SieAud.exe"
        strSis(81) = "MineLio.exe"

        '** Sistema Administrativo Net
        strSis(1) = "SieCnt.exe"
        strSis(2) = "SieChp.exe"
        strSis(3) = "SieCxc.exe"
        strSis(4) = "SieCxp.exe"
        strSis(5) = "SieCba.exe"
        strSis(24) = "SieIde.exe"
        strSis(6) = "SieNom.exe"
        strSis(8) = "SieAct.exe"
        strSis(9) = "SieAnf.exe"
        strSis(7) = "SieEys.exe"
        strSis(26) = "SieSeg.exe"


        strSis(31) = "SieBak.exe"
        strSis(33) = "SieDot.exe"

        '*******************************************************************************************
        '*******************************************************************************************
        '*******************************************************************************************
        '** Path en Internet 
        '** Procesos Comerciales
        strPathSs(25) = "/JalbeTra/Ventas%20Pos/"
        ' Web paths write spaces as %20 because they are used inside URLs. The FTP table further
        ' down holds the same folders with literal spaces.
        strPathSs(17) = "/JalbeTra/Análisis%20de%20Ventas/"
        strPathSs(18) = "/JalbeTra/Cliente%20Frecuente/"
        strPathSs(28) = "/JalbeTra/Certificados/"
        strPathSs(20) = "/JalbeTra/Facturación%20Rfc/"
        strPathSs(27) = "/JalbeTra/Comunicación%20Remota/"
        strPathSs(21) = "/JalbeTra/Clubes%20Sociales%20y%20Deportivos/"
        strPathSs(10) = "/JalbeTra/Brazaletes/"
        strPathSs(30) = "/JalbeTra/Auditoria%20de%20Ventas/"

        strPathSs(45) = "/JalbeTra/Punto%20de%20Venta/"
        strPathSs(46) = "/JalbeTra/Recompensas/"
        strPathSs(47) = "/JalbeTra/Lista de Espera/"
        strPathSs(49) = "/JalbeTra/Certificados%20Pdv/"

        '** Logística y Operaciones
        strPathSs(11) = "/JalbeTra/Costos/"
        strPathSs(14) = "/JalbeTra/Inventarios/"
        strPathSs(12) = "/JalbeTra/Compras/"
        strPathSs(15) = "/JalbeTra/Interfase%20Argus/"

        '** planeación y Producción
        strPathSs(23) = "/JalbeTra/Análisis%20de%20Rendimiento/"
        strPathSs(22) = "/JalbeTra/Programación%20de%20Producción/"

        '*********************************
        '** Reservados para Microsoft Office
        strPathSs(13) = "/JalbeTra/Ordenes%20de%20Compra/"
        strPathSs(19) = "/JalbeTra/Facturación/"
        strPathSs(16) = "/JalbeTra/Presupuestos/"
        strPathSs(29) = "/JalbeTra/Auditoria%20de%20Operación/"
        strPathSs(81) = "/JalbeTra/Administrador%20Vertice/"

        '** Tramites
        strPathSs(24) = "/JalbeTra/Identificación%20de%20Depósitos/"

        '********************************
        '** Sistema administrativo
        strPathSs(1) = "/JalbeTra/Contabilidad/"
        strPathSs(2) = "/JalbeTra/Cheques%20Póliza/"
        strPathSs(3) = "/JalbeTra/Cuentas%20por%20Cobrar/"
        strPathSs(4) = "/JalbeTra/Cuentas%20por%20Pagar/"
        strPathSs(5) = "/JalbeTra/Conciliación%20Bancaria/"
        strPathSs(6) = "/JalbeTra/Nomina/"
        strPathSs(8) = "/JalbeTra/Activos%20Fijos/"
        strPathSs(9) = "/JalbeTra/Análisis%20Financiero/"
        strPathSs(7) = "/JalbeTra/Entradas%20y%20Salidas/"
        strPathSs(26) = "/JalbeTra/Seguridad/"
        strPathSs(31) = "/JalbeTra/Respaldos/"
        strPathSs(33) = "/JalbeTra/Diot/"

        '*******************************************************************************************
        '*******************************************************************************************
        '*******************************************************************************************
        '**** Path en FTP

        strPathSsFtp(25) = "/JalbeTra/Ventas Pos/"
        ' Same folder names and indices as strPathSs, without URL escaping.
        strPathSsFtp(17) = "/JalbeTra/Análisis de Ventas/"
        strPathSsFtp(18) = "/JalbeTra/Cliente Frecuente/"
        strPathSsFtp(28) = "/JalbeTra/Certificados/"
        strPathSsFtp(20) = "/JalbeTra/Facturación Rfc/"
        strPathSsFtp(27) = "/JalbeTra/Comunicación Remota/"
        strPathSsFtp(21) = "/JalbeTra/Clubes Sociales y Deportivos/"
        strPathSsFtp(10) = "/JalbeTra/Brazaletes/"
        strPathSsFtp(30) = "/JalbeTra/Auditoria de Ventas/"

        strPathSsFtp(45) = "/JalbeTra/Punto de Venta/"
        strPathSsFtp(46) = "/JalbeTra/Recompensas/"
        strPathSsFtp(47) = "/JalbeTra/Lista de Espera/"
        strPathSsFtp(49) = "/JalbeTra/Certificados Pdv/"

        strPathSsFtp(11) = "/JalbeTra/Costos/"
        strPathSsFtp(14) = "/JalbeTra/Inventarios/"
        strPathSsFtp(12) = "/JalbeTra/Compras/"
        strPathSsFtp(15) = "/JalbeTra/Interfase Argus/"

        strPathSsFtp(23) = "/JalbeTra/Análisis de Rendimiento/"
        strPathSsFtp(22) = "/JalbeTra/Programación de Producción/"

        '*********************************
        '** Reservados para Microsoft Office
        strPathSsFtp(13) = "/JalbeTra/Ordenes de Compra/"
        strPathSsFtp(19) = "/JalbeTra/Facturación/"
        strPathSsFtp(16) = "/JalbeTra/Presupuestos/"
        strPathSsFtp(29) = "/JalbeTra/Auditoria de Operación/"

        '********************************
        '** Sistema administrativo 
        strPathSsFtp(1) = "/JalbeTra/Contabilidad/"
        strPathSsFtp(2) = "/JalbeTra/Cheques Póliza/"
        strPathSsFtp(3) = "/JalbeTra/Cuentas por Cobrar/"
        strPathSsFtp(4) = "/JalbeTra/Cuentas por Pagar/"
        strPathSsFtp(5) = "/JalbeTra/Conciliación Bancaria/"

        strPathSsFtp(24) = "/JalbeTra/Identificación de Depósitos/"

        strPathSsFtp(6) = "/JalbeTra/Nomina/"
        strPathSsFtp(8) = "/JalbeTra/Activos Fijos/"
        strPathSsFtp(9) = "/JalbeTra/Análisis Financiero/"
        strPathSsFtp(7) = "/JalbeTra/Entradas y Salidas/"
        strPathSsFtp(26) = "/JalbeTra/Seguridad/"
        strPathSsFtp(31) = "/JalbeTra/Respaldos/"
        strPathSsFtp(33) = "/JalbeTra/Diot/"

        '********************************
        '***** Sufijos

        'STS,CNT,CXC,CXP,CBA,IDE,EMB,EXP,ACT,ANF,EYS,NOM,BNS,OST,BRA,REC,BNC,CNR 

        strSft(25) = "POS"
        ' One three-letter code per module, at the index shared with the other arrays.
        strSft(17) = "ANV"
        strSft(18) = "VIP"
        strSft(28) = "CER"
        strSft(20) = "RFC"
        strSft(27) = "CNR"
        strSft(21) = "CSD"
        strSft(10) = "BRA"
        strSft(30) = "AVT"

        strSft(45) = "PDV"
        strSft(46) = "REC"
        strSft(47) = "LIS"
        strSft(49) = "CRT"

        strSft(11) = "PRU"
        strSft(14) = "INV"
        strSft(12) = "COM"
        strSft(15) = "IAR"

        strSft(23) = "ANR"
        strSft(22) = "PDP"
        strSft(13) = "ORD"
        strSft(19) = "FAC"
        strSft(16) = "PRE"
        strSft(29) = "AUD"

        strSft(1) = "CNT"
        strSft(2) = "CHP"
        strSft(3) = "CXC"
        strSft(4) = "CXP"
        strSft(5) = "CBA"
        strSft(24) = "IDE"
        strSft(6) = "NOM"
        strSft(8) = "ACT"
        strSft(9) = "ANF"
        strSft(7) = "EYS"
        strSft(26) = "SEG"

        strSft(31) = "BAK"
        strSft(33) = "DOT"

    End Sub

    ''' <summary>
    ''' Turns a value into a SQL Server literal. Blank or whitespace-only input gives the unquoted
    ''' word NULL. Otherwise single quotes are doubled and the trimmed text is wrapped in quotes, so
    ''' "  d'Or " becomes 'd''Or'. A Nothing argument throws on .Trim, so callers must pass a
    ''' string.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        '******************************************************************************************
        'Codifica  la Cadena con sintaxis para Sql Server
        '*****************************************************************************************
        If strValor.Trim = "" Then Return "NULL"
        ' Quotes are doubled before trimming. Only the outer spaces are trimmed, so the doubled
        ' quotes inside the value are kept.
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    ''' <summary>
    ''' Tests the cnnBDAut connection by opening it with strCnnBDAut. It returns an empty string on
    ''' success and the exception message on failure, so callers treat "" as success. The Finally
    ''' block closes and disposes the connection, so a successful test does not leave it open.
    ''' </summary>
    Public Function PruebaConexion_BDAut(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' An already open connection counts as success and is left open, because this Return comes
        ' before the Try and so skips the Finally cleanup.
        If cnnBDAut.State = ConnectionState.Open Then Return ""
        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()
            Return ""
        Catch ex As Exception
            Return ex.Message
        Finally
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Looks up the SegPrm row whose SegPrm_Cve matches strClave. It stores the row's second column
    ''' in modActSft and sets bolExisteRegistro when a row is found. A blank strClave is sent as
    ''' DBNull, and under SQL Server's default ANSI_NULLS setting "= NULL" matches no row, so both
    ''' fields keep their defaults.
    ''' </summary>
    Private Sub Leer_Parametros()
        '******************************************************************************************
        'Lee los Parámetros de Seguridad.
        '*****************************************************************************************
        Try
            ' Defaults are reset first, so a missing row or a failed query leaves modActSft at "0"
            ' and bolExisteRegistro at False.
            modActSft = "0"
            bolExisteRegistro = False
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            Dim objCve As Object = DBNull.Value
            If strClave.Trim <> "" Then objCve = strClave.Trim
            strPrm = "SELECT * " & _
                     "FROM SegPrm " & _
                     "WHERE SegPrm_Cve = @Cve"
            cmdSeg = New SqlCommand(strPrm, cnnBDSeg)
            cmdSeg.Parameters.AddWithValue("@Cve", objCve)
            dapSeg.SelectCommand = New SqlCommand(strPrm, cnnBDSeg)
            dapSeg.SelectCommand.Parameters.AddWithValue("@Cve", objCve)
            darSeg = cmdSeg.ExecuteReader                   ' Execute Data Adapter.
            ' Only the first matching row is read. Any further rows with the same key are ignored.
            If darSeg.HasRows Then
                If darSeg.Read Then                            ' Lee un registro
                    Try
                        ' GetString(1) reads the second column by position, so a change in the
                        ' SegPrm column order changes what is read. A NULL or non-string value
                        ' throws, is caught here and becomes "0", while the row still counts as
                        ' found.
                        modActSft = darSeg.GetString(1)          ' Lee Version de Seguridad
                    Catch ex As Exception
                        modActSft = "0"
                    End Try
                    bolExisteRegistro = True                ' Hay, marca hay parámetros de configurador.
                End If
            End If
        Catch ex As Exception
            ' Any failure to connect or query shows the incompatibility message and closes the
            ' whole form.
            Beep()
            MessageBox.Show("Este software no es compatible con la versión de Seguridad." & Chr(13) & _
                            "Debe instalar la última versión, y entrar." & Chr(13) & _
                            "Función autorizada sólo al Supervisor.", "Proceso no autorizado...", _
                            MessageBoxButtons.OK)
            Me.Close()
        Finally
            ' cmdSeg and darSeg are checked for Nothing because the failure may happen before they
            ' are created. The connection is closed last, after the reader that depends on it.
            If cmdSeg IsNot Nothing Then cmdSeg.Dispose() '******** Dispose Command
            dapSeg.Dispose()                                ' Dispose Adapter
            If darSeg IsNot Nothing Then darSeg.Close()     ' Close DataReader
            cnnBDSeg.Close()                     '******** Close Connection
            cnnBDSeg.Dispose()                    ' Dispose Connection.
        End Try


    End Sub

    ''' <summary>
    ''' Draws one frame of the logo animation per tick. It rotates the unchanged source image in
    ''' PicLogoF by intIr degrees and shows the result in PicLogo. Then it advances intIr, so
    ''' successive ticks give 1, 2, 3 ... 360 degrees.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The angle goes through the string strRota and is parsed back to Single further down to
        ' compute theta.
        strRota = intIr
        intIr = intIr + 1
        ' Suponemos que la imagen a rotar se encuentra en este archivo. 26 feb 2008
        Dim bm_in As New Bitmap(PicLogoF.Image)

        ' El ancho de la caja que contiene a la imagen es W. 
        ' La altura de la imagen es H. 
        Dim W As Single = bm_in.Width
        ' Point holds integers, so these Single sizes are converted when the corner points are
        ' built below.
        Dim H As Single = bm_in.Height

        ' Crear un mapa de bits que podemos girar hacia el archivo gráfico 
        ' para girar la imagen. 
        Dim bm_out As Bitmap

        ' Crea el arreglo de puntos, el destino de las tres 
        ' esquinas de la imagen. 
        Dim corners(3) As Point
        ' Corners are top-left, top-right, bottom-left and bottom-right. DrawImage with a point
        ' array expects them in that order for the first three.
        corners(0) = New Point(0, 0)
        corners(1) = New Point(W, 0)
        corners(2) = New Point(0, H)
        corners(3) = New Point(W, H)

        ' La rotación crea una resolución mucho más grande. 2 en las coordenadas X & Y
        Dim cx As Single = W / 2
        Dim cy As Single = H / 2
        Dim i As Long
        ' Shifting every corner by half the width and height puts the image centre at the origin,
        ' so the rotation turns the image about its centre.
        For i = 0 To 3
            corners(i).X -= cx
            corners(i).Y -= cy
        Next i

        ' Rota.
        Dim theta As Single = Single.Parse(strRota) * Math.PI / 180.0
        Dim sin_theta As Single = Math.Sin(theta)
        Dim cos_theta As Single = Math.Cos(theta)
        Dim X, Y As Single
        For i = 0 To 3
            X = corners(i).X
            Y = corners(i).Y
            ' Standard 2-D rotation, rounded to whole pixels. At 90 degrees (sin 1, cos 0), the
            ' corner (W/2, -H/2) maps to (-H/2, -W/2).
            corners(i).X = CInt(X * cos_theta + Y * sin_theta)
            corners(i).Y = CInt(-X * sin_theta + Y * cos_theta)
        Next i

        ' Translate to center the bounding box at the origin.
        Dim xmin As Single = corners(0).X
        Dim ymin As Single = corners(0).Y
        ' Finds the smallest X and Y among the rotated corners. Subtracting them moves every
        ' corner to non-negative coordinates inside the output bitmap.
        For i = 1 To 3
            If xmin > corners(i).X Then xmin = corners(i).X
            If ymin > corners(i).Y Then ymin = corners(i).Y
        Next i
        For i = 0 To 3
            corners(i).X -= xmin
            corners(i).Y -= ymin
        Next i

        ' Create the result Bitmap and Graphics objects.
        bm_out = New Bitmap(CInt(-2 * xmin), CInt(-2 * ymin))
        Dim gr_out As Graphics = Graphics.FromImage(bm_out)
        ' Keeps only the top-left, top-right and bottom-left corners, the three points DrawImage
        ' uses to define the parallelogram. The fourth corner is implied.
        ReDim Preserve corners(2)
        gr_out.DrawImage(bm_in, corners)
        gr_out.Dispose()
        bm_in.Dispose()
        ' The frame drawn before this one is released once it is no longer shown.
        Dim imgAnterior As Image = PicLogo.Image
        PicLogo.Image = bm_out
        If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
        ' The frame for 360 degrees is drawn before this check, so the animation ends upright.
        ' Resetting intIr to 1 makes the next run start again at one degree.
        If intIr > 360 Then
            Timer1.Enabled = False
            intIr = 1
        End If
    End Sub

    ''' <summary>
    ''' Counts ticks in intJr and starts the logo rotation each time the count reaches intSegundos.
    ''' For example, with intSegundos 10 and the counter restarting at 1, Timer1 is enabled again
    ''' after nine more ticks. Enabling Timer1 while it already runs leaves the current rotation
    ''' going.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        intJr = intJr + 1
        If intJr = intSegundos Then
            Timer1.Enabled = True
            intJr = 1
        End If
    End Sub

    ''' <summary>
    ''' Rewrites ss.dat in strPathDocs with one encrypted line of five labels, each padded to ten
    ''' characters. This matches the fixed 10-character fields that Leer_SsDat cuts by position. The
    ''' earlier file is deleted first, and the file is then opened with append False, so only this
    ''' single line remains.
    ''' </summary>
    Private Sub Crear_Vsft()
        '******************************************************************************************
        'Crear archivo que inhibe la revision de ultima versión de Sft
        '*****************************************************************************************
        strVerSft = strPathDocs & "\ss.dat"
        Try
            ' Deleting a file that does not exist throws, and that case is deliberately ignored so
            ' the write below still runs.
            Kill(strVerSft)
        Catch ex As Exception
        End Try
        Try
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strVerSft, False)
            strLinea = ""
            strLinea = strLinea & "USUARIO   "
            strLinea = strLinea & "CLAVE_DOC "
            strLinea = strLinea & "CLAVE_SFT "
            strLinea = strLinea & "CLAVE_UTI "
            strLinea = strLinea & "CLAVE_SQL "
            ' The whole 50-character line is encrypted as one string with FuncCls.EncryptPassword
            ' and written through ToString.
            objEncriptado = FuncCls.EncryptPassword(strLinea)
            objStreamWriter.WriteLine(objEncriptado.ToString())
            objStreamWriter.Close()
        Catch ex As Exception
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
        End Try
        Beep()
    End Sub

    ''' <summary>
    ''' Asks for a file path and shows that file's version number in a message box.
    ''' </summary>
    Private Sub Averiguar_Version()
        Dim FileName As String, FileVersion
        FileName = InputBox(" Ruta del archivo para obtener la versión", " Averiguar Versión ")
        ' In Visual Basic an empty string equals Nothing, so both Cancel and an empty entry end
        ' here without querying the file.
        If FileName = Nothing Then Exit Sub
        FileVersion = Obtener_Version(FileName)     ' Obtener versión  
        MsgBox(FileVersion, vbInformation, " Versión del archivo ")
    End Sub

    ''' <summary>
    ''' Uses the late-bound COM object Scripting.FileSystemObject and its GetFileVersion method, so
    ''' the result is an untyped Object. The call needs that COM component to be available on the
    ''' machine.
    ''' </summary>
    Function Obtener_Version(ByVal Path_File As String)
        With CreateObject("Scripting.FileSystemObject")
            Obtener_Version = .GetFileVersion(Path_File)
        End With
    End Function

    ''' <summary>
    ''' Calls Verificar_Version first, then copies the local and server version numbers, dates, day
    ''' difference and module data into the shared m-fields that frmSS_InstalarVersion reads. The
    ''' copy must follow the check, otherwise the dialog shows the values from an earlier run.
    ''' </summary>
    Private Sub Consultar_Version()
        Beep()
        Cursor.Current = Cursors.WaitCursor
        Verificar_Version()
        Cursor.Current = Cursors.Default
        mVsvr = strVerNumSs           ' Version del Servidor
        mVpc = strVerNumPc
        mFsvr = strVerFecSs
        mFpc = strVerFecPc
        mDias = intDias.ToString
        mSis = intSis
        ' mNomSis takes the display name from strSftNet at the current module index intSis.
        mNomSis = strSftNet(intSis).ToString
        ' mTip2 = 0 asks for the single module in mSis, while Consultar_UltimasActualizaciones sets 1
        ' for all projects.
        mTip = 1
        mTip2 = 0

        Cursor.Current = Cursors.WaitCursor
        '** Aqui incluimos la actualización al sistema
        With New frmSS_InstalarVersion
            .ShowDialog()
        End With
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Requests the update list for every module. It blanks the per-module version fields, sets
    ''' mSis to 0 and mTip2 to 1, and limits the list to changes since mdatFec.
    ''' </summary>
    Private Sub Consultar_UltimasActualizaciones()
        Beep()
        Cursor.Current = Cursors.WaitCursor
        Cursor.Current = Cursors.Default
        mVsvr = ""                  ' Version del Servidor
        mVpc = ""
        mFsvr = ""
        mFpc = ""
        mDias = 0
        mSis = 0
        mNomSis = "TODOS  LOS  PROYECTOS"
        mTip = 1
        mTip2 = 1
        mMes = nupMes.Value
        ' The cut-off date is today minus the month count chosen in nupMes. A value of 3 asks for
        ' updates from the last three months.
        mdatFec = Today.AddMonths(-mMes)
        Cursor.Current = Cursors.WaitCursor
        '** Aqui incluimos la actualización al sistema
        With New frmSS_InstalarVersion
            .ShowDialog()
        End With
        Cursor.Current = Cursors.Default

    End Sub


    ''' <summary>
    ''' Shows the recent-updates dialog, then unchecks chkConVer once the dialog has closed.
    ''' </summary>
    Private Sub btnUltAct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUltAct.Click
        Cursor.Current = Cursors.WaitCursor
        Consultar_UltimasActualizaciones()
        Cursor.Current = Cursors.Default
        chkConVer.Checked = False
    End Sub

    Private Sub Mensaje_NoAutorizado()
        Beep()
        MessageBox.Show("No está autorizado para instalar este software" & Chr(13) & _
                        "*** Instalaciones de software, sólo para clientes con póliza ***" & Chr(13) & Chr(13) & _
                        "Pregunte por nuestra póliza de asesoría, incluye: " & Chr(13) & _
                        "1. Asesoría y capacitación requerida," & Chr(13) & _
                        "2. Actualizaciones al software Net," & Chr(13) & _
                        "3. Cambios de licencia Net." & Chr(13) & Chr(13) & _
                        "Comuníquese a Programas Vertice...", "No está autorizado para instalar el software...", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Reads the shared PC and server version fields and intDias, so it shows whatever the last
    ''' version check stored in them.
    ''' </summary>
    Private Sub Mensaje_NoAutorizadoActualizar()
        MessageBox.Show("Hay una nueva versión de software disponible" & Chr(13) & _
                        strVerFecPc & "  " & strVerNumPc & "  Versión en su Pc" & Chr(13) & _
                        strVerFecSs & "  " & strVerNumSs & "  Versión en el Servidor Vertice" & Chr(13) & _
                        intDias.ToString & " dias de diferencia" & Chr(13) & Chr(13) & _
                        "*** Actualizaciones disponibles, sólo para clientes con póliza ***" & Chr(13) & Chr(13) & _
                        "Pregunte por nuestra póliza de asesoría, incluye: " & Chr(13) & _
                        "1. Asesoría y capacitación requerida," & Chr(13) & _
                        "2. Actualizaciones al software Net," & Chr(13) & _
                        "3. Cambios de licencia Net." & Chr(13) & Chr(13) & _
                        "Comuníquese a Programas Vertice...", "No está autorizado para actualizar el software...", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Reads the first line of ss.dat under strPF and strDirUti and decrypts it. It then cuts the
    ''' line into fixed 10-character fields starting at positions 1, 11, 21 and so on up to 81, and
    ''' builds two http URLs that embed the user field and a password field before mSvr.
    ''' </summary>
    Private Sub Leer_SsDat()
        '******************************************************************************************
        'Leer ss.dat
        '*****************************************************************************************
        mPswUsr = ""
        mPswDoc = ""
        mPswSft = ""
        mPswUti = ""
        mPswSql = ""
        mPswLic = ""

        strVerSft = strPF & strDirUti & "ss.dat"
        Try
            objStreamReader = New StreamReader(strVerSft)
            ' Leer el archivo CrLf
            strLinea = objStreamReader.ReadLine
            ' Desencripta.
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            ' Mid returns an empty string when the start is past the end. A 50-character line,
            ' like the one Crear_Vsft writes, therefore leaves the fields from position 51 onward
            ' blank.
            mPswUsr = Mid(strLinea, 1, 10).Trim
            mPswDoc = Mid(strLinea, 11, 10).Trim
            mPswSft = Mid(strLinea, 21, 10).Trim
            mPswUti = Mid(strLinea, 31, 10).Trim
            mPswSql = Mid(strLinea, 41, 10).Trim
            mPswBd = Mid(strLinea, 51, 10).Trim
            mPswSrv = Mid(strLinea, 61, 10).Trim
            mPswLic = Mid(strLinea, 71, 10).Trim
            mFecVal = Mid(strLinea, 81, 10).Trim

            ' Both URLs share the user field but take different password fields, mPswSft and
            ' mPswDoc.
            mstrPathSvrSqlSft = "http://" & mPswUsr & ":" & mPswSft & "@" & mSvr   '** Busqueda de documentación y publicaciones
            mstrUrl = "http://" & mPswUsr & ":" & mPswDoc & "@" & mSvr   '** Busqueda de documentación y publicaciones

            objStreamReader.Close()
        Catch ex As Exception
            ' Any failure, whether the file is missing, unreadable or fails to decrypt, is
            ' swallowed. The cleared fields then stay empty.
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the update-check setting mMult between "1" and "0", shows Si or No in green or red,
    ''' and saves the new value to PreEmp.dat. Any value other than "1", including Nothing, switches
    ''' to "1".
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        '** Para activar las verificaciones de las actualizaciones
        Select Case mMult
            Case "1"
                mMult = "0"
                lblAct.Text = "No"
                lblAct.ForeColor = Color.Red
            Case Else
                mMult = "1"
                lblAct.Text = "Si"
                lblAct.ForeColor = Color.Green
        End Select
        '** Graba el archivo
        Try
            '** Generar Cadena con el path del archivo
            strArch = Mid(CurDir, 1, 2) & "\" & "VerticeDocs\PreEmp.dat"
            objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strArch, False)
            strLinea = ""
            strLinea = mMult
            ' The file holds just this one line, which Leer_mMult reads back.
            objStreamWriter.WriteLine(strLinea)                  '** Graba el dato
            objStreamWriter.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Loads mMult from the first line of PreEmp.dat on the current drive and sets lblAct to match.
    ''' A missing or unreadable file gives "0".
    ''' </summary>
    Private Sub Leer_mMult()
        Try
            strArch = Mid(CurDir, 1, 2) & "\" & "VerticeDocs\PreEmp.dat"
            objStreamReader = New StreamReader(strArch)
            strLinea = objStreamReader.ReadLine
            mMult = strLinea
            objStreamReader.Close()
        Catch ex As Exception
            mMult = "0"
        End Try
        ' An empty file makes ReadLine return Nothing, which falls into Case Else and shows No,
        ' the same as "0".
        Select Case mMult
            Case "1"
                lblAct.Text = "Si"
                lblAct.ForeColor = Color.Green
            Case Else
                lblAct.Text = "No"
                lblAct.ForeColor = Color.Red
        End Select
    End Sub
    ''' <summary>
    ''' Shows frmSS_Procesos modally and disposes it after it closes. Any exception is dropped, so
    ''' the wait cursor is still reset afterwards.
    ''' </summary>
    Private Sub ProcesosDeControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcesosDeControlToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            With New frmSS_Procesos
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            Exit Try
        End Try
        Cursor.Current = Cursors.Default

    End Sub


    ''' <summary>
    ''' Shows a presentation document from the strPathPreVta folder through Proc_ExhibirDocumento.
    ''' Errors are swallowed so the cursor is always restored.
    ''' </summary>
    Private Sub ProyectoJalsanixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProyectoJalsanixToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Proc_ExhibirDocumento takes no arguments, so these three fields are set before the
            ' call.
            strSistema = "Pre_ProgramasVertice.ppsx"
            strMensaje = "Solución Vertice ERP"
            strPathDoc = strPathPreVta
            Proc_ExhibirDocumento()
        Catch ex As Exception
            Exit Try
        End Try
        Cursor.Current = Cursors.Default
    End Sub

End Class
