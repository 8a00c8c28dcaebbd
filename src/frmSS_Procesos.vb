' Lets the user open process-control and sales slide-show files, downloading any that are missing
' from a server. Each button handler sets three form fields (file name, caption and server folder)
' and then calls Proc_ExhibirDocumento, which reads them. That routine needs the JalsanixDocs
' folder on the current drive. It then looks for the file under modPathPps. If the file is there,
' it opens it and waits until the viewer exits. If not, it offers to download it to the same
' place.
Imports System.Security.Permissions
Imports System.Environment
Public Class frmSS_Procesos
    Dim Respuesta
    Dim ExisteCarpeta As Boolean
    Dim bolError As Boolean
    Dim strPathDoc As String
    ''' <summary>
    ''' Server-relative folder for the process-control presentations; it goes between mPathUrl and
    ''' the file name when the download URL is built.
    ''' </summary>
    Dim strPathPrePro As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/ProcesosDeControl/"
    ''' <summary>
    ''' Server-relative folder for sales presentations; only btnElementos uses it.
    ''' </summary>
    Dim strPathPreVta As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Ventas/"
    Dim strPF As String
    Dim strPathWget As String
    Dim str1 As String
    Dim str2 As String
    Dim strDoc As String
    Dim strManualAnt As String
    Dim strFue As String
    Dim strDes As String
    Dim strSistema As String
    Dim strSistema2 As String
    Dim strMensaje As String
    ''' <summary>
    ''' Replaced with a new Process every time a document is opened, so no earlier run is reused.
    ''' </summary>
    Dim proProc As New Process
    ''' <summary>
    ''' Field initializer, evaluated once when the form is built: the drive of the current directory
    ''' plus JalsanixDocs, e.g. CurDir "D:\Jalsanix\Bin" gives "D:\JalsanixDocs\".
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir, 1, 2) & "\JalsanixDocs\"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmSS_Procesos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the environment reports AMD64, the 32-bit Program Files folder is taken instead of
        ' the default one.
        strPF = GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = GetEnvironmentVariable("programfiles")
        End If

        '*********************************************************************************
        '************  redimensionamiento de formas   ************************************
        '*********************************************************************************

        Dim obj_ResizeForm As New claseResizeForm
        ' The form is resized before it is centered, so centering uses the final size.
        obj_ResizeForm.ResizeForm(Me, mWidth, mHeight)
        Me.CenterToScreen()

        '*********************************************************************************
        '************  Logo   ************************************
        Dim obj_Logo As New claseLogoJalsanix

        obj_Logo.clase_ExhibeLogo()

        ' The image and the icon each have their own Try, so a failure in one still lets the other
        ' load and does not stop the form from loading.
        Try
            PicLogo.Image = obj_Logo.clase_picLogo1c
        Catch ex As Exception
        End Try

        Try
            Me.Icon = obj_Logo.clase_icon
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Every handler follows this pattern: set file name, caption and server folder, then call the
    ''' shared routine. The three fields must be set first because the routine reads them.
    ''' </summary>
    Private Sub btnControlDiario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnControlDiario.Click
        strSistema = "Pre_ProcesoDeControlDiario.pps"
        strMensaje = "Procesos de Control Diario "
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnIngresos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIngresos.Click
        strSistema = "Pre_ProcesoControlDeIngresos.pps"
        strMensaje = "Control de Ingresos "
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnCompras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompras.Click
        strSistema = "Pre_ProcesoControlDeCompras.pps"
        strMensaje = "Control de Compras "
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnCostos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCostos.Click
        strSistema = "Pre_ProcesoControlDeCostos.pps"
        strMensaje = "Control de Costos "
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInventarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInventarios.Click
        strSistema = "Pre_ProcesoControlDeInventarios.pps"
        strMensaje = "Control de Inventarios "
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnInterfase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInterfase.Click
        strSistema = "Pre_ProcesoDeInterfaseArgus.pps"
        strMensaje = "Interfase Argus "
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnCatalogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCatalogo.Click
        strSistema = "Pre_ProcesoCrearCatalogoDePlus.pps"
        strMensaje = "Diseño de Catálogo de Plus "
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnCancelaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelaciones.Click
        strSistema = "Pre_ProcesoDeCancelaciones.pps"
        strMensaje = "Cancelaciones "
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnAltEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltEmp.Click
        strSistema = "Pre_ProcesoAltaDeEmpleados.pps"
        strMensaje = "Alta de Empleados"
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnAltTipCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltTipCam.Click
        strSistema = "Pre_ProcesoTipoDeCambio.pps"
        strMensaje = "Alta Tipo de Cambio"
        strPathDoc = strPathPrePro
        Proc_ExhibirDocumento()
    End Sub

    ''' <summary>
    ''' This is the only document taken from the sales folder instead of the process-control folder.
    ''' </summary>
    Private Sub btnElementos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElementos.Click
        strSistema = "Pre_ElementosDeOperacionEnLosNegocios_03.pps"
        strMensaje = "Elementos de Operación "
        strPathDoc = strPathPreVta
        Proc_ExhibirDocumento()
    End Sub

    Private Sub Proc_ExhibirDocumento()
        ' A missing JalsanixDocs folder stops everything, so nothing is downloaded or opened
        ' without it.
        ExisteCarpeta = IO.Directory.Exists(strPathDocs)
        If ExisteCarpeta = False Then
            MessageBox.Show("No tiene instalado JalsanixDocs.", "JalsanixDocs no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        strDoc = modPathPps & "\" & strSistema
        ' Making modPathPps the current directory matters later, because the process is started
        ' with the bare file name and that name resolves against this directory.
        ChDir(modPathPps)

        ' Dir returns an empty string when no file matches, so this branch handles a document that
        ' is not yet installed.
        If Dir(strDoc, vbNormal) = "" Then
            ' Button2 (No) is the default, so pressing Enter does not start a download.
            Respuesta = MessageBox.Show("Desea instalarlo del Servidor Jalsanix?" & Chr(13) & "Nota: Requiere servicio de internet" & Chr(13) & "Confirmar...", "Presentación no disponible...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
            ' The DialogResult is compared with MsgBoxResult.Yes; both enums give Yes the value 6.
            If Respuesta = MsgBoxResult.Yes Then
                ' For example, the Cancelaciones button gives mPathUrl &
                ' "/JalsanixDocumentacion/Jalsanix/Presentaciones/ProcesosDeControl/Pre_ProcesoDeCancelaciones.pps".
                strFue = mPathUrl & strPathDoc & strSistema
                strDes = strDoc
                Try
                    ' Shows a progress dialog, times out after 5000 ms and overwrites any existing
                    ' file. A user cancel throws, so the Catch below treats it like a failed
                    ' download.
                    My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswDoc, True, 5000, True, FileIO.UICancelOption.ThrowException)
                    ' The file is checked again because the download may end without leaving the
                    ' document in place.
                    If Dir(strDes, vbNormal) = "" Then
                        MessageBox.Show("No localizó el documento solicitado..." & Chr(13) & "El documento no está disponible, o" & Chr(13) & "No se estableció comunicación con el Servidor Jalsanix.", "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Documento instalado" & Chr(13) & "Ya puede consultarlo", "Satus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    bolError = False
                Catch ex As Exception
                    MessageBox.Show("Operación cancelada...", "Status...")
                    bolError = True
                End Try
                ' After a failure a partial file may remain and is deleted. Errors from Kill are
                ' ignored for the case where nothing was written.
                If bolError Then
                    Try
                        Kill(strDes)
                    Catch ex As Exception
                    End Try
                End If
            End If
        Else
            ' A successful download does not open the document; the next click finds it and comes
            ' here.
            Try
                proProc = New Process
                proProc.StartInfo.FileName = strSistema
                proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proProc.Start()
                ' WaitForExit blocks the form's thread, so this window does not respond until the
                ' viewer is closed.
                proProc.WaitForExit()
                proProc.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

End Class
