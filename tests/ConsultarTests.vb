''' <summary>
''' Consultar: the versions authorised for the licence and PC (frmSS_ConsultarVersionesAut, with
''' print and install), and the updates dialog (frmSS_InstalarVersion as information).
''' </summary>
Public Class ConsultarTests
    ''' <summary>
    ''' Folder where the documents fetched by the updates dialog are expected to land; the
    ''' constructor creates it so those copies have somewhere to go.
    ''' </summary>
    Private Const Pdf As String = Entorno.Unidad & "/JalsanixDocs/Pdf/"

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this reset runs before every test and AutAut
    ''' and AutVer start empty, holding only the rows that test inserts.
    ''' </summary>
    Public Sub New()
        Entorno.Limpiar()
        Entorno.Utilerias()
        Directory.CreateDirectory(Pdf)
        For Each strTabla As String In {"AutAut", "AutVer"}
            Entorno.Sql("BDAut", "DELETE FROM " & strTabla)
        Next
    End Sub

    ''' <summary>Answers VB's InputBox with a text.</summary>
    Private Shared Sub Contestar(ByVal frmCaja As Form, ByVal strTexto As String)
        ' Fills the dialog's first TextBox and clicks its accept button; First() throws if the
        ' dialog has no TextBox, which is why the caller only answers dialogs that have an
        ' AcceptButton.
        frmCaja.Controls.OfType(Of TextBox).First().Text = strTexto
        CType(frmCaja.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Seeds three authorisations whose keys split 6+6+2: '00000112345601' is licence 000001, PC
    ''' 123456, module 01. Licence 000001_123456 therefore has two rows and 000002_999999 has one.
    ''' It then opens Versiones Autorizadas from the menu and routes each dialog that appears: the
    ''' versions form goes to the test's action, the report form is recorded and printed, and any
    ''' other dialog with an accept button is answered with strClave.
    ''' </summary>
    Private Function Consultar(ByVal Atender As Action(Of frmSS_ConsultarVersionesAut), ByVal strClave As String, ByVal ParamArray respuestas() As DialogResult) As Respuestas
        Entorno.Sql("BDAut", "INSERT INTO AutAut (AutAut_Cve, AutAut_VerAut, AutAut_FecAut, AutAut_Autsp) VALUES ('00000112345601', '9.9.9.9', '2026-12-01', '1'), ('00000112345605', '0.9', '2020-01-01', '1'), ('00000299999901', '1.0', '2020-01-01', '1')")
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia()
        Using objRespuestas As New Respuestas(respuestas)
            objRespuestas.Atender = Sub(frmDialogo)
                                        If TypeOf frmDialogo Is frmSS_ConsultarVersionesAut Then
                                            Atender(CType(frmDialogo, frmSS_ConsultarVersionesAut))
                                        ElseIf TypeOf frmDialogo Is frmSS_ImpReportes Then
                                            ' Records the report title and its row count; the
                                            ' listing test expects "Licencia  000001_123456 2",
                                            ' the title followed by the two rows of that licence.
                                            objRespuestas.Vistos.Add(mTit & " " & modDataView.Count)
                                            Entorno.Pulsar(CType(frmDialogo, frmSS_ImpReportes).btnImprimir)
                                        ElseIf frmDialogo.AcceptButton IsNot Nothing Then
                                            Contestar(frmDialogo, strClave)
                                        End If
                                    End Sub
            Entorno.Pulsar(frmMenu.VersionesAutorizadasToolStripMenuItem)
            Return objRespuestas
        End Using
    End Function

    ''' <summary>The text of the first PDF the printer stand-in writes to $HOME/PDF after datDesde.</summary>
    Private Shared Function Impreso(ByVal datDesde As Date) As String
        ' Polls up to 50 times, 200 ms apart, for PDFs in $HOME/PDF written since datDesde. Each
        ' one is converted to text with pdftotext -layout to standard output, and the first text
        ' containing "Licencia" is returned. Otherwise it returns the last text converted, or ""
        ' if no file qualified.
        Dim strSalida As String = ""
        For intIntento As Integer = 1 To 50
            For Each strPdf As String In Directory.GetFiles(Environment.GetEnvironmentVariable("HOME") & "/PDF", "*.pdf").Where(Function(strArch) File.GetLastWriteTime(strArch) >= datDesde)
                Using prcTexto As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & strPdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    strSalida = prcTexto.StandardOutput.ReadToEnd()
                End Using
                If strSalida.Contains("Licencia") Then Return strSalida
            Next
            Threading.Thread.Sleep(200)
        Next
        Return strSalida
    End Function

    <Fact>
    Public Sub VersionesAutorizadas_ListaCuentaEimprime()
        ' Starts one second back so that a PDF stamped close to the start of the test still passes
        ' the >= filter in Impreso.
        Dim datDesde As Date = Now.AddSeconds(-1)
        Dim strVistas As New List(Of String)
        Dim objRespuestas As Respuestas = Consultar(Sub(frmVersiones)
                                                        ' Traces the seed data: licence 000001 shows 2 rows
                                                        ' with Contabilidad at row 0, column 5. Typing
                                                        ' 000002/999999 leaves 1 row. Nuevo goes back to
                                                        ' licence 000001 and 2 rows.
                                                        strVistas.Add(frmVersiones.lblTot.Text & " " & frmVersiones.grdAlm.Item(0, 5).ToString)
                                                        frmVersiones.txtClaveLicencia.Text = "000002"
                                                        frmVersiones.txtClaveLicenciaPc.Text = "999999"
                                                        strVistas.Add(frmVersiones.lblTot.Text)
                                                        Entorno.Pulsar(frmVersiones.NuevoToolStripButton)
                                                        strVistas.Add(frmVersiones.lblTot.Text & " " & frmVersiones.txtClaveLicencia.Text)
                                                        Entorno.Pulsar(frmVersiones.ImprimirToolStripButton)
                                                    End Sub, Nothing)
        Assert.Equal({"2 Contabilidad", "1", "2 000001"}, strVistas)
        Assert.Contains("Licencia  000001_123456 2", objRespuestas.Vistos)
        Dim strImpreso As String = Text.RegularExpressions.Regex.Replace(Impreso(datDesde), "\s+", " ")
        ' Whitespace was collapsed to single spaces above, so these strings match the layout
        ' columns: the header and both authorisations of licence 000001.
        For Each strTexto As String In {"Licencia 000001_123456", "00000112345601 01 Contabilidad 9.9.9.9", "00000112345605 05 Conciliación Bancaria 0.9"}
            Assert.Contains(strTexto, strImpreso)
        Next
    End Sub

    <Fact>
    Public Sub ClaveIncorrecta_NoDesbloqueaInstalar()
        ' Starts True so the assertion also fails if the versions form never reaches this handler.
        Dim bolInstalar As Boolean = True
        Dim objRespuestas As Respuestas = Consultar(Sub(frmVersiones)
                                                        ' Clicking the logo asks for a password, which
                                                        ' Contestar answers with "1234"; that is refused, so
                                                        ' GroupBox2, which holds the install controls, must
                                                        ' stay disabled.
                                                        Entorno.Pulsar(frmVersiones.PicLogo)
                                                        bolInstalar = frmVersiones.GroupBox2.Enabled
                                                    End Sub, "1234")
        Assert.Contains("No autorizado...|Contraseña inválida", objRespuestas.Vistos)
        Assert.False(bolInstalar)
    End Sub

    Private Function Instalar(ByVal intRenglon As Integer) As Respuestas
        Entorno.Programa("Program Files\Sistemas JALSANIX\Contabilidad\SieCnt.exe")
        Entorno.Publicar("VersionesDeSoftware/Contabilidad/9.9.9.9_01122026/Instalar.msi", "instalador 9.9.9.9")
        Return Consultar(Sub(frmVersiones)
                             Entorno.Pulsar(frmVersiones.PicLogo)
                             Assert.True(frmVersiones.GroupBox2.Enabled)
                             frmVersiones.grdAlm.CurrentRowIndex = intRenglon
                             Entorno.Pulsar(frmVersiones.InstalarToolStripButton)
                         End Sub, (Now.Year + Now.Month + Now.Day + 1991).ToString, DialogResult.Yes)
    End Function

    <Fact>
    Public Sub Instalar_VersionMasNueva_LaTraeYlaEntregaAlInstalador()
        Dim objRespuestas As Respuestas = Instalar(0)
        ' Entorno.Pedidos holds the requested paths, so this shows the installer was downloaded
        ' even though the install itself reports an error.
        Assert.Contains("/VersionesDeSoftware/Contabilidad/9.9.9.9_01122026/Instalar.msi", Entorno.Pedidos())
        ' Mono does not run the installer (README), so the version is reported as not installed.
        Assert.Contains(objRespuestas.Vistos, Function(strVisto) strVisto.StartsWith("Error al actualizar...|"))
        Assert.DoesNotContain(objRespuestas.Vistos, Function(strVisto) strVisto.StartsWith("Instalación exitosa..."))
    End Sub

    <Fact>
    Public Sub Instalar_VersionNoMasNueva_SeRechaza()
        ' With the Conciliación Bancaria executable present, choosing its 0.9 authorisation must
        ' be refused with the "No autorizado" message naming that system.
        Entorno.Programa("Program Files\Sistemas JALSANIX\Conciliación Bancaria\SieCba.exe")
        Dim objRespuestas As Respuestas = Instalar(1)
        Assert.Contains(objRespuestas.Vistos, Function(strVisto) strVisto.StartsWith("No autorizado...|Sistema de  Conciliación Bancaria  "))
    End Sub

    Private Function Actualizaciones(ByVal ctlControl As Func(Of frmSS_MenuPrincipal, Object), ByVal Atender As Action(Of frmSS_InstalarVersion)) As Respuestas
        Entorno.Programa("Program Files\Programas Vertice\Administrador Vertice\MineLio.exe")
        Entorno.Publicar("JalbeTra/Administrador Vertice/vSft.dat", New EncDecMD5().EncryptPassword("2026-12-01" & "2.0.0.0"))
        Entorno.Publicar("JalsanixDocumentacion/Jalsanix/Actualizaciones/Administracion/Act_AdministradorJalsanix.pdf", "actualización")
        ' Dates are relative to today: module 81 is five days old and module 01 two months old.
        ' With nupMes = 3 both rows count, giving "3 MESES 2"; with nupMes = 1 only the
        ' five-day-old row does, giving "ULTIMO MES 1".
        Entorno.Sql("BDAut", "INSERT INTO AutVer VALUES ('81', 'ERP', '2.0.0.0', 'ADMINISTRADOR', '" & Format(Today.AddDays(-5), "yyyyMMdd") & "', 'Nueva versión'), ('01', 'ERP', '9.9.9.9', 'CONTABILIDAD', '" & Format(Today.AddMonths(-2), "yyyyMMdd") & "', 'Otra')")
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia()
        Using objRespuestas As New Respuestas()
            objRespuestas.Atender = Sub(frmDialogo)
                                        If TypeOf frmDialogo Is frmSS_InstalarVersion Then Atender(CType(frmDialogo, frmSS_InstalarVersion))
                                    End Sub
            Entorno.Pulsar(ctlControl(frmMenu))
            Return objRespuestas
        End Using
    End Function

    <Fact>
    Public Sub ActualizacionesDelAdministrador_InformaTraeDocumentoYmanual()
        Dim strVistas As New List(Of String)
        Dim objRespuestas As Respuestas = Actualizaciones(Function(frmMenu) frmMenu.ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem,
            Sub(frmVersion)
                strVistas.AddRange({frmVersion.lblVerSvr.Text, frmVersion.lblVerPc.Text, frmVersion.lblReg.Text, CStr(frmVersion.GroupBox2.Visible)})
                Entorno.Pulsar(frmVersion.DocumentacionToolStripButton)
                Entorno.Pulsar(frmVersion.InformacionToolStripButton)
            End Sub)
        Assert.Equal({"2.0.0.0", "1.0.0.0", "1", "False"}, strVistas)
        ' The published text "actualización" must arrive as Actualizacion.pdf, and the document
        ' must also be present under its own name.
        Assert.Equal("actualización", File.ReadAllText(Pdf & "Actualizacion.pdf"))
        Assert.True(File.Exists(Pdf & "Act_AdministradorJalsanix.pdf"))
        Assert.Contains("frmSis_Info", objRespuestas.Vistos)
    End Sub

    <Fact>
    Public Sub UltimasActualizaciones_DeTodosLosModulosPorMeses()
        Dim strVistas As New List(Of String)
        ' Records the grid caption and the register count for each run, in call order.
        Dim Leer As Action(Of frmSS_InstalarVersion) = Sub(frmVersion) strVistas.Add(frmVersion.grdAct.CaptionText & " " & frmVersion.lblReg.Text)
        Actualizaciones(Function(frmMenu)
                            frmMenu.nupMes.Value = 3
                            Return frmMenu.btnUltAct
                        End Function, Leer)
        ' Each Actualizaciones call inserts the same two rows again, so AutVer is emptied first or
        ' the second run would count them twice.
        Entorno.Sql("BDAut", "DELETE FROM AutVer")
        Actualizaciones(Function(frmMenu)
                            frmMenu.nupMes.Value = 1
                            Return frmMenu.btnUltAct
                        End Function, Leer)
        Assert.Equal({"ACTUALIZACIONES  EN  LOS  ULTIMOS  3  MESES 2", "ACTUALIZACIONES  EN  EL  ULTIMO  MES 1"}, strVistas)
    End Sub
End Class
