Imports System.IO
Imports System.Data.SqlClient
''' <summary>
''' Form that lists the software versions authorized for a pair of license keys, read from the BDAut
''' database, and can download and install a selected version's MSI when the keys match this PC's
''' own license. State for the selected row, the download paths and the install result is kept in
''' form fields shared between the methods below.
''' </summary>
Public Class frmSS_ConsultarVersionesAut

    Private claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' One connection object is used by both PruebaConexion_BDAut and Exhibe_grid; each sets the
    ''' connection string, opens it and then closes and disposes it, so neither may assume it is
    ''' still open.
    ''' </summary>
    Dim cnnBDAut As New SqlConnection
    Dim dapAlm As New SqlDataAdapter
    Dim dasAlm As New DataSet
    Dim cmdAlm As New SqlCommand
    Dim strAlm As String
    ''' <summary>
    ''' View bound to grdAlm; Asigna_campos and Carga_Grid read it by grid row index, and the print
    ''' button hands it to the report form.
    ''' </summary>
    Dim davAlm As New DataView
    Dim datAlm As New DataTable
#Region "variables"
   ''' <summary>
   ''' A single report form instance is reused for every print and shown modally.
   ''' </summary>
   Private frmImp As New frmSS_ImpReportes
    'Cambio... mayo / 2020
#End Region 'Variables------------------------------------------------------

#Region "variables"
    Private strFiltro As String
    Private strFilNombre As String
    ''' <summary>
    ''' strNumSis, intSis, strNomSis, strVerSis, strFecSis and datFecSis describe the grid row
    ''' picked last; Asigna_campos fills them and the install path reads them.
    ''' </summary>
    Dim strNomSis As String
    Dim strNumSis As String
    Dim intI As Integer
    ''' <summary>
    ''' System number used as the index into strPathSs, strPathSis2 and strSis, which are declared
    ''' with upper bound 99.
    ''' </summary>
    Dim intSis As Integer
    Dim dr1 As DataRow
    Dim strVerSis As String
    Dim strFecSis As String
    Dim strVersion As String
    ''' <summary>
    ''' Version and last-write date of the installed executable, read before an install to compare
    ''' and again after it to report.
    ''' </summary>
    Dim strVerPc As String
    Dim strFecPc As String
    Dim strPrg As String
    ''' <summary>
    ''' Program Files folder chosen at load; installed executables are looked for under it.
    ''' </summary>
    Dim strPF As String
    Dim strNomSft As String
    Dim Respuesta As Object
    Dim datFecSis As Date
    Dim datFecPc As Date
    Dim strSftMsi As String = "Instalar.msi"
    ''' <summary>
    ''' strFue is the download URL and strDes is the local file path; both are built in Traer_Sft.
    ''' </summary>
    Dim strFue As String
    Dim strDes As String
    ''' <summary>
    ''' Three parallel tables indexed by system number, filled in Cargar_PathSs; unassigned entries
    ''' stay Nothing, which VB concatenates as an empty string.
    ''' </summary>
    Dim strPathSs(99) As String
    Dim strPathSis2(99) As String
    Dim strSis(99) As String
    ''' <summary>
    ''' Mid(CurDir(), 1, 2) keeps the drive part of the current directory, so a current directory of
    ''' C:\Work gives C: followed by a fixed folder at that drive's root, where the installer is
    ''' saved.
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) & "\JalsanixDocs"
    ''' <summary>
    ''' Set by Traer_Sft and Instalar_Msi and then recomputed in Instalar_Software from whether the
    ''' downloaded file exists; True leads to the error message.
    ''' </summary>
    Dim bolErrTransf As Boolean
    ''' <summary>
    ''' Replaced by a new Process on every Instalar_Msi call.
    ''' </summary>
    Dim proProc As New Process
    Dim strCnnBDAut As String
    Dim strSvrSqlCnx As String
    ''' <summary>
    ''' Snapshot of the license keys taken at the end of Load; the refresh button restores the text
    ''' boxes from it.
    ''' </summary>
    Dim strLicSie As String
    Dim strLicPc As String
#End Region 'Variables------------------------------------------------------

    ''' <summary>
    ''' Startup order matters: the connection string must exist before the connection test, the keys
    ''' must be in place before the grid query, and Exit Sub after Close stops the rest of Load when
    ''' there is no server.
    ''' </summary>
    Private Sub frmSS_ConsultarVersionesAut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        'Datos del server--------------------------------------------------------------------

      strPF = Environment.GetEnvironmentVariable("processor_architecture")
      If strPF = "AMD64" Then
         strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
      Else
         strPF = Environment.GetEnvironmentVariable("programfiles")
      End If

      strSvrSqlCnx = "appserver.example,1433"
      ' Both the connection test and the grid query use this string against the BDAut catalog.
      strCnnBDAut = "Data Source=" & strSvrSqlCnx & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=BDAut"

        ' PruebaConexion_BDAut returns an empty string on success and the exception message on
        ' failure, so any non-empty result ends the form.
        If (PruebaConexion_BDAut("", "", "") = "") = False Then
            Beep()
            MessageBox.Show("No hay conexión al servidor JALSANIX", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If

        ' The module license keys become the query keys; Exhibe_grid passes mCveLicSie and
        ' mCveLicPc as parameters.
        mCveLicSie = modClaveLicencia
        mCveLicPc = modLicPc
        ' Changing these texts raises their TextChanged handlers, which set the install button
        ' state and, for the PC key, reload the grid.
        txtClaveLicencia.Text = mCveLicSie
        txtClaveLicenciaPc.Text = mCveLicPc

        Exhibe_grid()
        Carga_Grid()
        Tool_tips()
        ' The path and executable tables must be filled before any install; the install button can
        ' only be used after Load finishes.
        Cargar_PathSs()
        modStrSort = ""

        ' Ajustar proporción -----------------------------------------------------
        Dim ResizeForm As New claseResizeForm
        ResizeForm.ResizeForm(Me, mWidth, mHeight)

        ' mGrd is assigned before ResizeGrid is called.
        mGrd = Me.grdAlm
        ResizeForm.ResizeGrid()

        Me.CenterToScreen()

        'Poner el logo-----------------------------------------------------------------
        Dim claLogoJalsanix As New claseLogoJalsanix

        claLogoJalsanix.clase_ExhibeLogo()

        Try
            PicLogo.Image = claLogoJalsanix.clase_picLogo1c
        Catch ex As Exception
        End Try

        Try
            Me.Icon = claLogoJalsanix.clase_icon
        Catch er As Exception
        End Try

        ' Keys are captured after the text boxes were filled, so they match what was first shown.
        strLicSie = mCveLicSie
        strLicPc = mCveLicPc

    End Sub

    ''' <summary>
    ''' Takes the keys from the text boxes, so a user-typed key pair is queried, then reloads and
    ''' renames the rows.
    ''' </summary>
    Private Sub Actualizar_Grid()

        mCveLicSie = txtClaveLicencia.Text
        mCveLicPc = txtClaveLicenciaPc.Text

        Exhibe_grid()
        Carga_Grid()

    End Sub

    ''' <summary>
    ''' Download, install, clean up, then report; the success test is whether the installer file
    ''' exists at strDes after Traer_Sft.
    ''' </summary>
    Private Sub Instalar_Software()

        Traer_Sft()

        If Not System.IO.File.Exists(strDes) Then
            bolErrTransf = True
        Else
            bolErrTransf = False
            ' Instalar_Msi may set bolErrTransf back to True if the installer cannot be started,
            ' which leads to the error branch below.
            Instalar_Msi()
            Try
                ' The downloaded installer is deleted after the installer process ends; a failed
                ' delete is ignored.
                Kill(strDes)
            Catch er As Exception
            End Try
        End If

        If bolErrTransf Then
            Beep()
            MessageBox.Show("No hay conexión por internet, o" & Chr(13) & _
                  "el servidor Jalsanix no está disponible." & Chr(13) & Chr(13) & _
                             "No se instaló la versión solicitada.", "Error al actualizar...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            Beep()
            ' Rebuilds the installed executable path and reads its version again, so the message
            ' shows what is now on disk.
            strPrg = strPF & strPathSis2(intSis) & "\" & strSis(intSis)
            Dim infEjec As FileInfo = New FileInfo(strPrg)
            Try
                strVerPc = System.Diagnostics.FileVersionInfo.GetVersionInfo(strPrg).FileVersion
            Catch ex As Exception
                strVerPc = ""
            End Try
            strFecPc = infEjec.LastWriteTime.ToShortDateString
            Try
                ' The short date string is parsed back with CDate; if parsing fails, the current
                ' time is used.
                datFecPc = CDate(strFecPc)
            Catch ex As Exception
                datFecPc = Now
            End Try
            Beep()
         MessageBox.Show("Versión de  " & strNomSis & "  instalada." & Chr(13) & strVerPc & "  del  " & strFecPc & Chr(13) & Chr(13), _
        "Instalación exitosa...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Builds the URL of the selected version's installer and downloads it over any earlier copy.
    ''' </summary>
    Private Sub Traer_Sft()

        strFecSis = Format(datFecSis.Date, "ddMMyyyy")
        ' The server folder name is the version, an underscore and the date as ddMMyyyy; version
        ' 3.2 dated day 7 of month 4 gives 3.2_0704 followed by the four-digit year.
        strVersion = strVerSis & "_" & strFecSis

        ' For system 14 this is mPathUrl, then /VersionesDeSoftware/Inventarios/, the version
        ' folder, then /Instalar.msi.
        strFue = mPathUrl & strPathSs(intSis) & strVersion & "/" & strSftMsi
        strDes = strPathDocs & "\" & strSftMsi

        'Copiar el instalador 
        Try
            ' Overload arguments: the user name and password, progress UI shown, a 5000 ms
            ' connection timeout, overwrite allowed, and an exception if the user cancels.
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswSft, _
                      True, 5000, True, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
            bolErrTransf = False
        Catch ex As Exception
            ' This message is shown here; Instalar_Software then shows its own result based on
            ' whether the file exists.
            MessageBox.Show(ex.Message.ToString)
            bolErrTransf = True
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Runs the downloaded MSI with /passive and blocks until the installer process exits, so the
    ''' version read afterwards reflects the install.
    ''' </summary>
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
            bolErrTransf = True
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves click, double-click and current-cell changes; CurrentRowIndex is -1 when
    ''' the grid has no rows, so nothing is read then.
    ''' </summary>
    Private Sub grdAlm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAlm.Click, grdAlm.CurrentCellChanged, grdAlm.DoubleClick
        If grdAlm.CurrentRowIndex <> -1 Then
            grdAlm.Select(grdAlm.CurrentRowIndex)
            Asigna_campos()
        End If
    End Sub

    Private Sub Inactivar_campos()
        grdAlm.Enabled = False
        NuevoToolStripButton.Enabled = False
        ImprimirToolStripButton.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies the current grid row into the selection fields; the row index is used directly on
    ''' davAlm because the grid is bound to that view.
    ''' </summary>
    Private Sub Asigna_campos()

        strNumSis = davAlm.Item(grdAlm.CurrentRowIndex)("aNumSis").ToString.Trim

        ' Val gives 0 for text that is empty or not a number, and 0 has no entry in the path
        ' tables.
        intSis = Val(strNumSis)

        ' aDesSis already holds the display name written by Carga_Grid, not the database value.
        strNomSis = davAlm.Item(grdAlm.CurrentRowIndex)("aDesSis").ToString.Trim

        strVerSis = davAlm.Item(grdAlm.CurrentRowIndex)("aVerAut").ToString.Trim

        strFecSis = davAlm.Item(grdAlm.CurrentRowIndex)("aFecAut").ToString.Trim
        Try
            ' If the date cannot be parsed, the current time is used, which then also shapes the
            ' download folder name in Traer_Sft.
            datFecSis = CDate(strFecSis)
        Catch ex As Exception
            datFecSis = Now
        End Try
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(Me.grdAlm, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")

    End Sub

    ''' <summary>
    ''' Queries vwAut for the rows of one key pair and binds them to the grid; the count label is
    ''' updated afterwards even if the query failed.
    ''' </summary>
    Private Sub Exhibe_grid()

        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()
            strAlm = "SELECT * FROM vwAut " & " WHERE aLicSie = @LicSie" & _
                                              " AND aLicPc = @LicPc"
            dapAlm.SelectCommand = New SqlCommand(strAlm, cnnBDAut)
            ' PreparaStr turns a blank key into DBNull; with the default ANSI null behaviour, =
            ' NULL matches no row, so blank keys give an empty grid.
            dapAlm.SelectCommand.Parameters.AddWithValue("@LicSie", PreparaStr(mCveLicSie))
            dapAlm.SelectCommand.Parameters.AddWithValue("@LicPc", PreparaStr(mCveLicPc))
            dasAlm = New DataSet
            dapAlm.Fill(dasAlm, "grdAlm")
            datAlm = dasAlm.Tables("grdAlm")

            If Not dasAlm Is Nothing Then
                davAlm = dasAlm.Tables("grdAlm").DefaultView
                grdAlm.DataSource = davAlm
                If grdAlm.CurrentRowIndex <> -1 Then
                    grdAlm.Select(0)
                Else
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed and disposed on every path; the filled table is still read
            ' afterwards through davAlm.
            dapAlm.Dispose()
            dasAlm.Dispose()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try

        lblTot.Text = davAlm.Count.ToString

    End Sub

   ''' <summary>
   ''' Replaces each row's aDesSis with the name from asigna_strNomSft for its aNumSis; the change
   ''' is made in the in-memory table only. For example, aNumSis 14 becomes Inventarios, and an
   ''' unknown number becomes an empty name.
   ''' </summary>
   Private Sub Carga_Grid()
      For intI = 0 To davAlm.Count - 1
         ' Each row is made current so the shared strNumSis and intSis can be loaded from it;
         ' after the loop they hold the last row's values.
         grdAlm.CurrentRowIndex = intI
         grdAlm.UnSelect(grdAlm.CurrentRowIndex)
            Try
            strNumSis = davAlm.Item(grdAlm.CurrentRowIndex)("aNumSis").ToString.Trim
            Catch ex As Exception
            ' A row that cannot be read counts as system 0, which maps to an empty name.
            strNumSis = "0"
            End Try
            intSis = Val(strNumSis)
            Call asigna_strNomSft()
            davAlm.Item(grdAlm.CurrentRowIndex)("aDesSis") = strNomSft
        Next

       ' A second pass clears any selection left by moving the current row.
       For intI = 0 To davAlm.Count - 1
         grdAlm.CurrentRowIndex = intI
         grdAlm.UnSelect(grdAlm.CurrentRowIndex)
        Next
      ' Leaves the first row current and selected when there are rows.
      If grdAlm.CurrentRowIndex <> -1 Then
         grdAlm.CurrentRowIndex = 0
         grdAlm.Select(0)
      End If
    End Sub

    ''' <summary>
    ''' Maps intSis to its display name; 0, gaps such as 50 to 80, and numbers above 99 fall to Case
    ''' Else and give an empty string.
    ''' </summary>
    Private Sub asigna_strNomSft()

        Select Case intSis
            Case 1
                strNomSft = "Contabilidad"
            Case 2
                strNomSft = "Cheques Póliza"
            Case 3
                strNomSft = "Cuentas por Cobrar"
            Case 4
                strNomSft = "Cuentas por Pagar"
            Case 5
                strNomSft = "Conciliación Bancaria"
            Case 6
                strNomSft = "Nómina"
            Case 7
                strNomSft = "Entradas y Salidas"
            Case 8
                strNomSft = "Activos Fijos"
            Case 9
                strNomSft = "Análisis Financiero"
            Case 10
                strNomSft = "Brazaletes"
            Case 11
                strNomSft = "Costos"
            Case 12
                strNomSft = "Compras"
            Case 13
                strNomSft = "Ordenes de Compra"
            Case 14
                strNomSft = "Inventarios"
            Case 15
                strNomSft = "Interfase Argus"
            Case 16
                strNomSft = "Presupuestos"
            Case 17
                strNomSft = "Análisis de Ventas"
            Case 18
                strNomSft = "Cliente Frecuente"
            Case 19
                strNomSft = "Facturación"
            Case 20
                strNomSft = "Facturación RFC"
            Case 21
                strNomSft = "Clubes Sociales y Deportivos"
            Case 22
                strNomSft = "Programación de Producción"
            Case 23
                strNomSft = "Análisis de Rendimiento"
            Case 24
                strNomSft = "Identificación de Depósitos"
            Case 25
                strNomSft = "Ventas Pos"
            Case 26
                strNomSft = "Seguridad"
            Case 27
                strNomSft = "Comunicación Remota"
            Case 28
                strNomSft = "Certificados"
            Case 29
                strNomSft = "Auditoria de Operación"
            Case 30
                strNomSft = "Auditoria de Ventas"
            Case 31
                strNomSft = "Respaldos"
            Case 32
                strNomSft = "Control de Servicios"
            Case 33
                strNomSft = "Diot"
            Case 34
                strNomSft = "Respaldos Progamados"
            Case 35
                strNomSft = "Facturación Electrónica CFDI"
            Case 36
                strNomSft = "Facturación Web"
            Case 37
                strNomSft = "Asesoría Telefónica"
            Case 38
                'cambio... mayo / 2021
                strNomSft = "Ventas"
            Case 39
                'Cambios... mayo / 2020
                strNomSft = "Solicitud de Licencias"
            Case 40
                'Cambios... mayo / 2020
                strNomSft = "Solicitud Modificación al software"
            Case 41
                'Cambios... mayo / 2020
                strNomSft = "Kiosco de Facturación"
            Case 42
                'Cambios... mayo / 2020
                strNomSft = "Promotores de Venta"
            Case 43
                'Cambios... mayo / 2020
                strNomSft = "Conexión red"
            Case 44
                'Cambios... mayo / 2020
                strNomSft = "Conexión internet"
            Case 45
                'Cambios... mayo / 2020
                strNomSft = "Punto de Venta"
            Case 46
                'Cambios... mayo / 2020
                strNomSft = "Recompensas Pdv"
            Case 47
                'Cambios... mayo / 2020
                strNomSft = "Lista de Espera"
         Case 48
            'Cambio... mayo / 2021
            strNomSft = "Ventas pos venta"
         Case 49
            'Cambio... mayo / 2023
            strNomSft = "Certificados Pdv"
            Case 81
                'cambio... mayo / 2020
                strNomSft = "Adminsitrador Jalsanix"
            Case 96
                'cambio... mayo / 2020
                strNomSft = "Reportes Argus Web"
            Case 97
                'cambio... mayo / 2020
                strNomSft = "Autorizaciones"
            Case 98
                'cambio... mayo / 2020
                strNomSft = "Utilerias de Base de datos"
            Case 99
                'cambio... mayo / 2020
                strNomSft = "Autoriza licencis"
            Case Else
                strNomSft = ""
        End Select

    End Sub

    ''' <summary>
    ''' Fills the three tables for systems 1 to 33, 45 and 81: the install folder under Program
    ''' Files, the executable name, and the server folder. For system 14 the installed program is
    ''' strPF, then the Inventarios folder, then SieInv.exe.
    ''' </summary>
    Private Sub Cargar_PathSs()
        strPathSis2(25) = "\Sistemas JALSANIX\Ventas Pos"
        strPathSis2(17) = "\Sistemas JALSANIX\Análisis de Ventas"
        strPathSis2(18) = "\Sistemas JALSANIX\Cliente Frecuente"
        strPathSis2(28) = "\Sistemas JALSANIX\Certificados"
        strPathSis2(20) = "\Sistemas JALSANIX\Facturación Rfc"
        strPathSis2(27) = "\Sistemas JALSANIX\Comunicación Remota"
        strPathSis2(21) = "\Sistemas JALSANIX\Clubes Sociales y Deportivos"
        strPathSis2(10) = "\Sistemas JALSANIX\Brazaletes"
        strPathSis2(30) = "\Sistemas JALSANIX\Auditoria de Ventas"
        strPathSis2(45) = "\Sistemas JALSANIX\Punto de Venta"
        strPathSis2(11) = "\Sistemas JALSANIX\Costos"
        strPathSis2(14) = "\Sistemas JALSANIX\Inventarios"
        strPathSis2(12) = "\Sistemas JALSANIX\Compras"
        strPathSis2(15) = "\Sistemas JALSANIX\Interfase Argus"
        strPathSis2(23) = "\Sistemas JALSANIX\Análisis de Rendimiento"
        strPathSis2(22) = "\Sistemas JALSANIX\Programación de Producción"
        strPathSis2(13) = "\Sistemas JALSANIX\Ordenes de Compra"
        strPathSis2(19) = "\Sistemas JALSANIX\Facturación"
        strPathSis2(16) = "\Sistemas JALSANIX\Presupuestos"
        strPathSis2(29) = "\Sistemas JALSANIX\Auditoria de Operación"
        strPathSis2(81) = "\Sistemas JALSANIX\Administrador Jalsanix"
        strPathSis2(1) = "\Sistemas JALSANIX\Contabilidad"
        strPathSis2(2) = "\Sistemas JALSANIX\Cheques Póliza"
        strPathSis2(3) = "\Sistemas JALSANIX\Cuentas por Cobrar"
        strPathSis2(4) = "\Sistemas JALSANIX\Cuentas por Pagar"
        strPathSis2(5) = "\Sistemas JALSANIX\Conciliación Bancaria"
        strPathSis2(24) = "\Sistemas JALSANIX\Identificación de Depósitos"
        strPathSis2(6) = "\Sistemas JALSANIX\Nomina"
        strPathSis2(8) = "\Sistemas JALSANIX\Activos Fijos"
        strPathSis2(9) = "\Sistemas JALSANIX\Análisis Financiero"
        strPathSis2(7) = "\Sistemas JALSANIX\Entradas y Salidas"
        strPathSis2(26) = "\Sistemas JALSANIX\Seguridad"
        strPathSis2(31) = "\Sistemas JALSANIX\Respaldos"
        strPathSis2(32) = "\Sistemas JALSANIX\Control de Servicios"
        strPathSis2(33) = "\Sistemas JALSANIX\Diot"
        '-----------------------
        strSis(25) = "SiePosN.exe"
        strSis(17) = "SieAnv.exe"
        strSis(18) = "SieVip.exe"
        strSis(28) = "SieCer.exe"
        strSis(20) = "SieRfc.exe"
        strSis(27) = "SieCnr.exe"
        strSis(21) = "SieCsd.exe"
        strSis(10) = "SieBra.exe"
        strSis(30) = "SieAvt.exe"
        strSis(45) = "PosPdv.exe"
        strSis(11) = "SiePru.exe"
        strSis(14) = "SieInv.exe"
        strSis(12) = "SieCom.exe"
        strSis(15) = "SieIar.exe"
        strSis(23) = "SieAnr.exe"
        strSis(22) = "SiePdp.exe"
        strSis(13) = "SieOrd.exe"
        strSis(19) = "SieFac.exe"
        strSis(16) = "SiePre.exe"
        strSis(29) = "SieAud.exe"
        strSis(81) = "MineLio.exe"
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
        strSis(32) = "SiePol.exe"
        strSis(33) = "SieDot.exe"
        '---------------------------------------------------------------
        strPathSs(25) = "/VersionesDeSoftware/Ventas%20Pos/"
        strPathSs(17) = "/VersionesDeSoftware/Análisis%20de%20Ventas/"
        strPathSs(18) = "/VersionesDeSoftware/Cliente%20Frecuente/"
        strPathSs(28) = "/VersionesDeSoftware/Certificados/"
        strPathSs(20) = "/VersionesDeSoftware/Facturación%20Rfc/"
        strPathSs(27) = "/VersionesDeSoftware/Comunicación%20Remota/"
        strPathSs(21) = "/VersionesDeSoftware/Clubes%20Sociales%20y%20Deportivos/"
        strPathSs(10) = "/VersionesDeSoftware/Brazaletes/"
        strPathSs(30) = "/VersionesDeSoftware/Auditoria%20de%20Ventas/"
        strPathSs(45) = "/VersionesDeSoftware/Punto%20de%20Venta/"
        strPathSs(11) = "/VersionesDeSoftware/Costos/"
        strPathSs(14) = "/VersionesDeSoftware/Inventarios/"
        strPathSs(12) = "/VersionesDeSoftware/Compras/"
        strPathSs(15) = "/VersionesDeSoftware/Interfase%20Argus/"
        strPathSs(23) = "/VersionesDeSoftware/Análisis%20de%20Rendimiento/"
        strPathSs(22) = "/VersionesDeSoftware/Programación%20de%20Producción/"
        strPathSs(13) = "/VersionesDeSoftware/Ordenes%20de%20Compra/"
        strPathSs(19) = "/VersionesDeSoftware/Facturación/"
        strPathSs(16) = "/VersionesDeSoftware/Presupuestos/"
        strPathSs(29) = "/VersionesDeSoftware/Auditoria%20de%20Operación/"
        strPathSs(81) = "/VersionesDeSoftware/Administrador%20Jalsanix/"
        strPathSs(24) = "/VersionesDeSoftware/Identificación%20de%20Depósitos/"
        strPathSs(1) = "/VersionesDeSoftware/Contabilidad/"
        strPathSs(2) = "/VersionesDeSoftware/Cheques%20Póliza/"
        strPathSs(3) = "/VersionesDeSoftware/Cuentas%20por%20Cobrar/"
        strPathSs(4) = "/VersionesDeSoftware/Cuentas%20por%20Pagar/"
        strPathSs(5) = "/VersionesDeSoftware/Conciliación%20Bancaria/"
        strPathSs(6) = "/VersionesDeSoftware/Nomina/"
        strPathSs(8) = "/VersionesDeSoftware/Activos%20Fijos/"
        strPathSs(9) = "/VersionesDeSoftware/Análisis%20Financiero/"
        strPathSs(7) = "/VersionesDeSoftware/Entradas%20y%20Salidas/"
        strPathSs(26) = "/VersionesDeSoftware/Seguridad/"
        strPathSs(31) = "/VersionesDeSoftware/Respaldos/"
        strPathSs(32) = "/VersionesDeSoftware/Control%20de%20Servicios/"
        strPathSs(33) = "/VersionesDeSoftware/Diot/"

    End Sub

    ''' <summary>
    ''' Returns DBNull for an empty or whitespace-only key and the trimmed text otherwise; for
    ''' example, " AB1 " is sent as AB1.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As Object
        If strValor.Trim = "" Then
            PreparaStr = DBNull.Value
        Else
            PreparaStr = Trim(strValor)
        End If

    End Function

    ''' <summary>
    ''' Installing is allowed only while both text boxes hold this PC's own keys, so versions listed
    ''' for another license can be browsed but not installed.
    ''' </summary>
    Private Sub Verificar_Instalar()

        If txtClaveLicencia.Text = modClaveLicencia And txtClaveLicenciaPc.Text = modLicPc Then
            InstalarToolStripButton.Enabled = True
        Else
            InstalarToolStripButton.Enabled = False
        End If

    End Sub

    Private Sub txtClaveLicencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClaveLicencia.TextChanged

        Verificar_Instalar()

    End Sub

    ''' <summary>
    ''' Only a change to the PC key reloads the grid; a change to the first key only updates the
    ''' button state.
    ''' </summary>
    Private Sub txtClaveLicenciaPc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClaveLicenciaPc.TextChanged

        Verificar_Instalar()
        Actualizar_Grid()

    End Sub

    ''' <summary>
    ''' Returns an empty string when the open succeeds or the connection is already open, and the
    ''' exception message otherwise. Finally runs after Return, so the connection is always left
    ''' closed.
    ''' </summary>
    Public Function PruebaConexion_BDAut(Optional ByVal UserName As String = "", _
       Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If Not cnnBDAut.State = System.Data.ConnectionState.Open Then
            Try
                cnnBDAut.ConnectionString = strCnnBDAut
                cnnBDAut.Open()
                Return ""
            Catch objExcepcion As Exception
                Return objExcepcion.Message
            Finally
                cnnBDAut.Close()
                cnnBDAut.Dispose()
            End Try
        End If
        Return ""

    End Function

    ''' <summary>
    ''' First reloads with whatever keys are typed, then restores the keys captured at load; setting
    ''' the texts raises their handlers, and the grid is loaded once more at the end.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Call Actualizar_Grid()
        mCveLicSie = strLicSie
        mCveLicPc = strLicPc
        txtClaveLicencia.Text = strLicSie
        txtClaveLicenciaPc.Text = strLicPc
        Exhibe_grid()
        Carga_Grid()
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Refreshes the grid, then passes the view and a title made of both keys, such as Licencia
    ''' K1_K2, to the modal report form; any error is ignored.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            modRep = 1
            Actualizar_Grid()
            mTit = "Licencia  " & txtClaveLicencia.Text & "_" & txtClaveLicenciaPc.Text
            modDataView = davAlm
            Call frmImp.ShowDialog()
        Catch ex As Exception
        End Try
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub InstalarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstalarToolStripButton.Click

        ' No is the default button, so pressing Enter does not start an install.
        Respuesta = MessageBox.Show("Desea instalar la versión de  " & strNomSis & Chr(13) & _
        "Versión  " & strVerSis & "  del  " & datFecSis.ToShortDateString & "  ?" & Chr(13) & Chr(13) & "Confirmar...", "Instalar software...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)

        If Respuesta = vbYes Then

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' If the executable is missing, GetVersionInfo throws and strVerPc becomes empty.
            ' Version.TryParse then fails, the text comparison is used, and any non-empty server
            ' version counts as newer, so a system that is not installed is installed.
            strPrg = strPF & strPathSis2(intSis) & "\" & strSis(intSis)
            Dim infEjec As FileInfo = New FileInfo(strPrg)
            Try
                strVerPc = System.Diagnostics.FileVersionInfo.GetVersionInfo(strPrg).FileVersion
                strFecPc = infEjec.LastWriteTime.ToShortDateString
            Catch ex As Exception
                strVerPc = ""
                strFecPc = ""
            End Try

            ' Compared as version numbers (10.0 is newer than 9.0), or as text when one is not a number.
            Dim objVerSis As System.Version = Nothing, objVerPc As System.Version = Nothing
            ' Version.TryParse needs at least major.minor, so a version such as 5 falls back to
            ' the text comparison.
            If If(System.Version.TryParse(strVerSis, objVerSis) AndAlso System.Version.TryParse(strVerPc, objVerPc), objVerSis > objVerPc, strVerSis > strVerPc) Then
                Call Instalar_Software()
            Else
                Try
                    ' An empty or invalid date falls back to the current time for this message.
                    datFecPc = CDate(strFecPc)
                Catch ex As Exception
                    datFecPc = Now
                End Try
                Beep()
                MessageBox.Show("Sistema de  " & strNomSis & "  " & strVerPc & "  " & datFecPc.ToShortDateString & Chr(13) & Chr(13) & _
                 "Para instalar una versión igual o anterior a su software instalado, " & Chr(13) & _
                   "primero debe desinstalarlo desde el panel de control." & Chr(13), _
                   "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Windows.Forms.Cursor.Current = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Enables GroupBox2 only when the typed text equals the decimal text of the current year plus
    ''' month plus day plus 1991; cancelling returns an empty string, which never matches.
    ''' </summary>
    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        Dim strRta As String
        strRta = InputBox("Para uso exclusivo de Jalsanix...", "Clave de acceso...")
        ' Parsed as (strRta = expected text) = False, so the error branch runs when the texts
        ' differ.
        If strRta = (Now.Year + Now.Month + Now.Day + 1991).ToString = False Then
            Beep()
            MessageBox.Show("Contraseña inválida", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            GroupBox2.Enabled = True
        End If
    End Sub

End Class 'Fin....
