' Shows the software update history from a SQL Server view in a grid, either for one system or for
' every system in a recent window of months, depending on module-level flags set before the form
' opens. On load it checks the connection, fills the grid, fetches the user manual, then resizes
' and centres the form and applies the logo and icon. The Si and No buttons only store the user's
' answer in mRsp and close. The toolbar's documentation button maps the system number to a PDF
' name and area folder, downloads that PDF from the server into a fixed local file and opens it.
Imports System.Net.Mail
Imports System.Array
Imports ZipForge

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Imports System.ServiceProcess
Imports System.Data.SqlClient

Public Class frmSS_InstalarVersion
    ''' <summary>
    ''' Form-wide connection shared by PruebaConexion_BDAut and Exhibe_actualizaciones; each call
    ''' sets the connection string again before opening and closes and disposes it when done.
    ''' </summary>
    Dim cnnBDAut As New SqlClient.SqlConnection
    Dim strCnnBDAut As String
    Dim dapAut As New SqlClient.SqlDataAdapter
    Dim dasAut As New DataSet
    Dim cmdAut As New SqlClient.SqlCommand
    Dim strAut As String
    Dim davAut As New DataView

    ''' <summary>
    ''' Takes the drive of the current directory, so "C:\Programas" gives "C:\JalsanixDocs". It is
    ''' read once, when the form is built.
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) & "\JalsanixDocs"

    ''' <summary>
    ''' Server folder under mPathUrl that holds the update PDFs; Traer_Documento adds the area
    ''' subfolder and document name to it.
    ''' </summary>
    Dim strPathDoc As String = "/JalsanixDocumentacion/Jalsanix/Actualizaciones/"
    ''' <summary>
    ''' Every downloaded document is saved under this one local name, so each download replaces the
    ''' last.
    ''' </summary>
    Dim strArchAct As String = "Actualizacion"

    Dim intI As Integer
    Dim strFue As String
    Dim strDes As String
    Dim strDocumento As String
    Dim strArea As String
    Dim strFechaG As String 'Fecha en formato generico para enviar a buscar la info en sql server
    Dim bolError As Boolean
    ''' <summary>
    ''' Reused for each document opened; Traer_Documento replaces it with a new Process before every
    ''' start.
    ''' </summary>
    Dim proProc As New Process

    Private claManUsu As New claseManualUsuario

    Private Sub frmSS_InstalarVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'P/exhibir en label estatus version y fecha de sis 
        lblVerSvr.Text = mVsvr
        lblVerPc.Text = mVpc
        lblFecSvr.Text = mFsvr
        lblFecPc.Text = mFpc
        lblDias.Text = mDias

        ' Starts at 0 so closing the window any way other than btnSi reads as a "No" answer.
        mRsp = 0

        ' mTip 0 announces a new version and shows GroupBox2; 1 is only informational and hides
        ' it. Other values leave the designer's title and visibility unchanged.
        Select Case mTip
            Case 0
                lblTit.Text = "***   HAY UNA NUEVA VERSION DE SOFTWARE DISPONIBLE   ***"
                GroupBox2.Visible = True
            Case 1
                lblTit.Text = "***   INFORMACION  DE  ACTUALIZACIONES  AL  SOFTWARE   ***"
                GroupBox2.Visible = False
            Case Else
        End Select

        ' mTip2 0 lists all updates for the current system and allows the documentation download;
        ' 1 lists every system's updates since mdatFec and hides that button and GroupBox1.
        Select Case mTip2
            Case 0
                grdAct.CaptionText = "ULTIMAS  ACTUALIZACIONES  EN  EL  SISTEMA  DE  " & mNomSis
                GroupBox1.Visible = True
                DocumentacionToolStripButton.Visible = True
            Case 1
                ' Keeps the caption singular for one month; for example, mMes = 3 gives
                ' "ACTUALIZACIONES EN LOS ULTIMOS 3 MESES".
                Select Case mMes
                    Case 1
                        grdAct.CaptionText = "ACTUALIZACIONES  EN  EL  ULTIMO  MES"
                    Case Else
                        grdAct.CaptionText = "ACTUALIZACIONES  EN  LOS  ULTIMOS  " & mMes.ToString & "  MESES"
                End Select
                GroupBox1.Visible = False
                DocumentacionToolStripButton.Visible = False
            Case Else
        End Select
        ' An empty string means the test connection opened, so the grid is filled only when the
        ' database is reachable; otherwise the form still opens, with an empty grid.
        If Me.PruebaConexion_BDAut = "" Then
            Cursor.Current = Cursors.WaitCursor
            Exhibe_actualizaciones()

            ''''manual de usuario
            modManualSis = "Act_AdministradorJalsanix.pdf"
            modPathMan = "/JalsanixDocumentacion/Jalsanix/Actualizaciones/Administracion/"

            Try
                claManUsu.Proc_ManualUsuario()
            Catch ex As Exception

            End Try
            Cursor.Current = Cursors.Default

        End If

        'Acomoda la forma y el grid
        Dim formulario As New claseResizeForm
        formulario.ResizeForm(Me, mWidth, mHeight)
        ' ResizeGrid takes no grid argument, so the grid is handed over through mGrd after
        ' ResizeForm has run.
        mGrd = grdAct
        formulario.ResizeGrid()

        Call CenterToScreen()

        'Exhibe el logotipo de Jalsanix si es que existe en la carpeta Imagenes
        Dim claLogoSie As New claseLogoJalsanix
        ' The logo is loaded first; if the picture or icon cannot be read, each is skipped on its
        ' own and the form keeps its designer images.
        claLogoSie.clase_ExhibeLogo()

        ' Asigna el icono    
        Try
            ' Crea obj. y lo asigna a PicLogo
            PicLogo.Image = claLogoSie.clase_picLogo1c
        Catch ex As Exception
            ' Do nothing
        End Try
        Try
            ' Asigna el buen icono
            Icon = claLogoSie.clase_icon '(icono)
        Catch ex As Exception
            ' Do nothing
        End Try
        'Fin logo Jalsanix
        btnSi.Focus()
    End Sub
    Private Sub btnSi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSi.Click
        ' Tells the caller the user accepted; the form only records the answer and closes.
        mRsp = 1
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        mRsp = 0
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the query for the mode in mTip2, fills a new DataSet and binds its table to the grid,
    ''' then shows the row count in lblReg. Errors are shown in a message box and the connection is
    ''' still closed in Finally.
    ''' </summary>
    Private Sub Exhibe_actualizaciones()
        Try
            cnnBDAut.ConnectionString = mstrCnnBDAut
            cnnBDAut.Open()
            Select Case mTip2
                Case 0  'Toda la actualizacion al sistema
                    ' The system number is left-padded with zeros to two characters before
                    ' quoting: mSis = 5 becomes "05", giving WHERE aSis = '05'. Rows come newest
                    ' first, by date and then by version.
                    strAut = "SELECT * FROM vwVer WHERE aSis = " & PreparaStr(StrDup(2 - Len(mSis.ToString.Trim()), "0") & mSis.ToString.Trim()) & " ORDER BY aFec DESC, aVer DESC"
                Case 1  'Solo ultimo mes
                    ' The date is formatted as eight digits, year, month and day, so the
                    ' comparison with aFec works as plain text ordering.
                    strFechaG = Format(mdatFec.Date, "yyyyMMdd").ToString
                    strAut = "SELECT * FROM vwVer WHERE aFec >= " & PreparaStr(strFechaG) & " ORDER BY aFec DESC, aVer DESC"
                Case Else
            End Select

            dapAut = New SqlClient.SqlDataAdapter(strAut, cnnBDAut)

            dasAut = New DataSet
            dapAut.Fill(dasAut, "tabACt")
            If Not dasAut Is Nothing Then
                grdAct.DataSource = dasAut.Tables("tabAct")
                davAut = dasAut.Tables("tabAct").DefaultView
                ' Highlights the first row only when the grid has a current row, so an empty
                ' result selects nothing.
                If grdAct.CurrentRowIndex <> -1 Then
                    grdAct.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapAut.Dispose()
            dasAut.Dispose()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
        ' Runs after Finally; the DataView still holds its table after the DataSet is disposed, so
        ' the count stays readable.
        lblReg.Text = davAut.Count.ToString
    End Sub
    ''' <summary>
    ''' Returns an empty string when the connection opens, or the exception message when it does
    ''' not. In both cases the connection is closed and disposed before returning; if it is already
    ''' open, it is left as it is and "" is returned.
    ''' </summary>
    Function PruebaConexion_BDAut(Optional ByVal UserName As String = "", _
       Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String

        If cnnBDAut.State <> ConnectionState.Open Then
            Try
                cnnBDAut.ConnectionString = mstrCnnBDAut
                cnnBDAut.Open()
                PruebaConexion_BDAut = ""

            Catch oEx As Exception
                PruebaConexion_BDAut = oEx.Message
            Finally
                cnnBDAut.Close()
                cnnBDAut.Dispose()
            End Try
        Else
            PruebaConexion_BDAut = ""
        End If

    End Function
    ''' <summary>
    ''' Turns a value into a quoted SQL literal: blank or whitespace-only input gives NULL, and
    ''' single quotes are doubled, so O'Neil becomes 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        If strValor.Trim = "" Then
            Return ("NULL")
        End If

        strValor = Replace(strValor, "'", "''")
        Return ("'" & strValor.Trim & "'")
    End Function
    Private Sub grdAct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdAct.Click
        ' Selects the clicked row so the whole row shows highlighted; CurrentRowIndex is -1 when
        ' the grid has no rows.
        If grdAct.CurrentRowIndex <> -1 Then
            grdAct.Select(grdAct.CurrentRowIndex)
        End If
    End Sub
    Private Sub btnDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Asigna_Documento()
        Call Traer_Documento()
    End Sub
    ''' <summary>
    ''' Needs strArea and strDocumento from Asigna_Documento first. For example, area "Ventas" and
    ''' document "Act_Brazaletes" give the source mPathUrl &amp;
    ''' "/JalsanixDocumentacion/Jalsanix/Actualizaciones/Ventas/Act_Brazaletes.pdf".
    ''' </summary>
    Private Sub Traer_Documento()
        'Se encarga de traer el documento solicitado desde el servidor
        strFue = mPathUrl & strPathDoc & strArea & "/" & strDocumento & ".pdf"
        strDes = strPathDocs & "\Pdf\" & strArchAct & ".pdf"
        '
        'Borra archivo destino si es que existe
        Try
            ' Removes any earlier copy so an old document is never opened in place of the new one;
            ' a missing file raises an error, which is ignored.
            Kill(strDes)
        Catch ex As Exception
        End Try
        '
        Try
            'Se hace la copia del archivo desde el servidor al folder de manuales
            My.Computer.Network.DownloadFile(
                strFue,
                strDes, mPswUsr, mPswDoc, True, 5000, True, FileIO.UICancelOption.ThrowException)
            ' DownloadFile shows a progress dialog, waits up to 5000 ms, overwrites the target and
            ' throws if the user cancels, so a cancel ends up in the Catch below.
            If Dir(strDes) = "" Then
                MessageBox.Show("No localizó el documento solicitado..." & Chr(13) & _
                                "El documento no está disponible, o" & Chr(13) & _
                                "No se estableció comunicación con el Servidor Jalsanix.", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            bolError = False
        Catch ex As Exception
            MessageBox.Show("Operación cancelada...", "Status...")
            bolError = True
        End Try

        ' After a failed or cancelled download, any partial local file is deleted; otherwise the
        ' PDF is started as a process.
        If bolError Then
            'Borra archivo destino si es que existe
            Try
                Kill(strDes)
            Catch ex As Exception

            End Try
        Else
            Try
                proProc = New Process
                proProc.StartInfo.FileName = strDes
                proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proProc.Start()
                ' Blocks this form until the process that opened the PDF exits.
                proProc.WaitForExit()
                proProc.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Maps the system number in mSis to a PDF name and the server area folder holding it. Both are
    ''' cleared first, so numbers without a case, such as 31, 34 to 36, 41 or 42, leave them empty
    ''' and the path ends in "//.pdf".
    ''' </summary>
    Private Sub Asigna_Documento()
        strDocumento = ""
        strArea = ""

        Select Case mSis
            Case 1   'Contabilidad
                Me.strDocumento = "Act_Contabilidad"
                Me.strArea = "Administracion"
            Case 2   'Cheques
                Me.strDocumento = "Act_ChequesPoliza"
                Me.strArea = "Administracion"
            Case 3   'Cuentas por cobrar
                Me.strDocumento = "Act_CuentasPorCobrar"
                Me.strArea = "Administracion"
            Case 4   'Cuentas por pagar
                Me.strDocumento = "Act_CuentasPorPagar"
                Me.strArea = "Administracion"
            Case 5   'Conciliacion bancaria
                Me.strDocumento = "Act_ConciliacionBancaria"
                Me.strArea = "Administracion"
            Case 6   'Nomina
                Me.strDocumento = "Act_Nomina"
                Me.strArea = "Administracion"
            Case 7   'Entradas y salidas
                Me.strDocumento = "Act_EntradasYsalidas"
                Me.strArea = "Administracion"
            Case 8   'Activos fijos
                Me.strDocumento = "Act_ActivosFijos"
                Me.strArea = "Administracion"
            Case 9   'Analisis financiero
                Me.strDocumento = "Act_AnalisisFinanciero"
                Me.strArea = "Administracion"
            Case 10   'Brazaletes
                Me.strDocumento = "Act_Brazaletes"
                Me.strArea = "Ventas"
            Case 11   'Costos
                Me.strDocumento = "Act_Costos"
                Me.strArea = "Operacion"
            Case 12   'Compras
                Me.strDocumento = "Act_Compras"
                Me.strArea = "Operacion"
            Case 13   'Ordenes de compra
                Me.strDocumento = "Act_OrdenesDeCompra"
                Me.strArea = "Operacion"
            Case 14   'Inventarios
                Me.strDocumento = "Act_Inventarios"
                Me.strArea = "Operacion"
            Case 15   'Interfase argus
                Me.strDocumento = "Act_InterfaseArgus"
                Me.strArea = "Operacion"
            Case 16   'Presupuestos
                Me.strDocumento = "Act_Presupuestos"
                Me.strArea = "Operacion"
            Case 17   'Analisis de ventas
                Me.strDocumento = "Act_AnalisisDeVentas"
                Me.strArea = "Ventas"
            Case 18   'Cliente frecuente
                Me.strDocumento = "Act_ClienteFrecuente"
                Me.strArea = "Ventas"
            Case 19   'Facturacion
                Me.strDocumento = "Act_Facturacion"
                Me.strArea = "Operacion"
            Case 20   'Facturacion RFC
                Me.strDocumento = "Act_FacturacionRfc"
                Me.strArea = "Ventas"
            Case 21   'Clubes sociales y deportivos
                Me.strDocumento = "Act_ClubesSocialesYdeportivos"
                Me.strArea = "Ventas"
            Case 22   'Programacion de produccion
                Me.strDocumento = "Act_ProgramacionDeProduccion"
                Me.strArea = "Operacion"
            Case 23   'Analisis de rendimiento
                Me.strDocumento = "Act_AnalisisDeRendimiento"
                Me.strArea = "Operacion"
            Case 24   'Identificacion de depositos
                Me.strDocumento = "Act_IdentificacionDeDepositos"
                Me.strArea = "Administracion"
            Case 25   'Ventas Pos
                Me.strDocumento = "Act_VentasPos"
                Me.strArea = "Ventas"
            Case 26   'Seguridad
                Me.strDocumento = "Act_Seguridad"
                Me.strArea = "Administracion"
            Case 27   'Comunicacion remota
                Me.strDocumento = "Act_ComunicacionRemota"
                Me.strArea = "Ventas"
            Case 28   'Certificados
                Me.strDocumento = "Act_Certificados"
                Me.strArea = "Ventas"
            Case 29   'Auditoria de operacion
                Me.strDocumento = "Act_AuditoriaDeOperacion"
                Me.strArea = "Operacion"
            Case 30   'Auditoria de ventas
                Me.strDocumento = "Act_AuditoriaDeVentas"
                Me.strArea = "Ventas"
            Case 32   'Control de servicios
                Me.strDocumento = "Act_ControlDeServicios"
                Me.strArea = "Internos"
            Case 33   'Diot
                Me.strDocumento = "Act_Diot"
                Me.strArea = "Administracion"
            Case 37   'Asesoria telefonica
                Me.strDocumento = "Act_AsesoriaTelefonica"
                Me.strArea = "Internos"
            Case 38   'Ventas
                Me.strDocumento = "Act_Ventas"
                Me.strArea = "Internos"
            Case 39   'Solicitud de licencias
                Me.strDocumento = "Act_SOlicitudDeLicencias"
                Me.strArea = "Internos"
            Case 40   'Solicitud de sistemas
                Me.strDocumento = "Act_SolicitudDeSistemas"
                Me.strArea = "Internos"
            Case 43   'Punto de venta
                Me.strDocumento = "Act_PuntoDeVenta"
                Me.strArea = "Ventas"

                'Jalsanix
            Case 81   'Administrador Jalsanix
                Me.strDocumento = "Act_AdministradorJalsanix"
                Me.strArea = "Administracion"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Uses the wait cursor while the document is chosen, downloaded and opened, then restores the
    ''' default cursor.
    ''' </summary>
    Private Sub DocumentacionToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentacionToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        Asigna_Documento()
        Traer_Documento()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub InformacionToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformacionToolStripButton.Click

        Cursor.Current = Cursors.WaitCursor

        ' Shows the information form modally, so this form waits until it closes.
        Dim InfoPorQue As New frmSis_Info
        InfoPorQue.ShowDialog()

        Cursor.Current = Cursors.Default
    End Sub
End Class
