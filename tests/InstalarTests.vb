''' <summary>
''' The Instalar menu (utilities and key tool, SieVer), btnVer, Acerca de, the logo animation, and
''' the end and protocol screens.
''' </summary>
Public Class InstalarTests
    ''' <summary>
    ''' Program Files-relative path of the installed updater; the checks below swap the backslashes
    ''' for slashes.
    ''' </summary>
    Private Const SieVer As String = "Program Files\Cumbre Soft\Actualizar Software Cumbre Net\SieVer.exe"

    ''' <summary>
    ''' Limpiar does not touch Descargas, so the server folders published by earlier tests are
    ''' removed here.
    ''' </summary>
    Public Sub New()
        Entorno.Limpiar()
        Entorno.Utilerias()
        Directory.CreateDirectory(Entorno.Unidad & "/CumbreDocs")
        For Each strArch As String In {"JalsanixUtilerias", "CumbreSoftware"}
            If Directory.Exists(Path.Combine(Entorno.Descargas, strArch)) Then Directory.Delete(Path.Combine(Entorno.Descargas, strArch), True)
        Next
    End Sub

    ''' <summary>
    ''' vSft.dat content is the encryption of a fixed prefix followed by the version, so only the
    ''' version part varies between tests.
    ''' </summary>
    Private Shared Function Version(ByVal strVersion As String) As String
        Return New EncDecMD5().EncryptPassword("2026-12-01" & strVersion)
    End Function

    <Fact>
    Public Sub UtileriasYautorizaLicencia_InstalaSoloLaQueDifiere()
        Entorno.Escribir("JalsanixDocs\SqlServer.txt", "localhost")
        ' This class reads "Utilerias Jalsanix": the exact case, made outside Mono's path mapping.
        Dim strModulo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Modulo.exe")
        Dim strUtilerias As String = Entorno.ProgramFiles & "/Utilerias Jalsanix/"
        Process.Start("sh", String.Format("-c ""mkdir -p '{0}Utilerias de Base de Datos SQL' '{0}Autorizar Licencia' && cp '{1}' '{0}Utilerias de Base de Datos SQL/SieIbd.exe' && cp '{1}' '{0}Autorizar Licencia/SieKey.exe'""", strUtilerias, strModulo)).WaitForExit()
        Entorno.Publicar("JalsanixUtilerias/Utilerias de Base de Datos SQL/vSft.dat", Version("2.0.0.0"))
        Entorno.Publicar("JalsanixUtilerias/Utilerias de Base de Datos SQL/Instalar.msi", "utilerías")
        Entorno.Publicar("JalsanixUtilerias/Autorizar Licencia/vSft.dat", Version("1.0.0.0"))
        Entorno.Publicar("JalsanixUtilerias/Autorizar Licencia/Instalar.msi", "llave")
        ' Yes then No answer the boxes the click raises.
        Using objRespuestas As New Respuestas(DialogResult.Yes, DialogResult.No)
            Entorno.Pulsar(Entorno.MenuTrasLicencia().InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem)
            ' The second is the host's refusal to run the installer (README), which the code reports.
            Assert.Equal({"Verificar nueva versión de software...", "", "Actualizar Software Nubalia Net..."}, objRespuestas.Vistos.Select(Function(strVisto) strVisto.Split("|"c)(0)))
        End Using
        ' Pedidos reads only the server log written since Limpiar, with spaces URL-encoded as %20.
        Assert.Contains("/JalsanixUtilerias/Utilerias%20de%20Base%20de%20Datos%20SQL/Instalar.msi", Entorno.Pedidos())
        Assert.DoesNotContain("/JalsanixUtilerias/Autorizar%20Licencia/Instalar.msi", Entorno.Pedidos())
    End Sub

    ''' <summary>Actualizar software with SieVer 1.0.0.0 installed (unless told) and the given version, with its installer unless told, on the server.</summary>
    Private Function ActualizarSieVer(ByVal strVersion As String, Optional ByVal bolInstalado As Boolean = True, Optional ByVal bolInstalador As Boolean = True) As Respuestas
        If bolInstalado Then Entorno.Programa(SieVer)
        ' This second updater is the program expected to be started afterwards.
        Entorno.Programa("Program Files\Grupo Nubalia\Actualizar Software Nubalia Net\SieVer.exe")
        Entorno.Publicar("CumbreSoftware/Actualizar Software Cumbre Net/vSft.dat", Version(strVersion))
        If bolInstalador Then Entorno.Publicar("CumbreSoftware/Actualizar Software Cumbre Net/Instalar.msi", "sieVer")
        Using objRespuestas As New Respuestas()
            Entorno.Pulsar(Entorno.MenuTrasLicencia().ActualizarSoftwareToolStripMenuItem)
            Return objRespuestas
        End Using
    End Function

    <Fact>
    Public Sub ActualizarSoftware_VersionNueva_TraeElInstaladorRestauraYarranca()
        ' The installer is the host's part; Mono refuses to run it (README), and the code reports that.
        Assert.StartsWith("Status|", ActualizarSieVer("2.0.0.0").Mensajes)
        ' The newer version causes the installer to be requested from the server.
        Assert.Contains("/CumbreSoftware/Actualizar%20Software%20Cumbre%20Net/Instalar.msi", Entorno.Pedidos())
        ' The new SieVer.exe did not appear, so the backup was put back.
        Assert.True(File.Exists(Entorno.Unidad & "/" & SieVer.Replace("\", "/")))
        Assert.Contains("Grupo Nubalia/Actualizar Software Nubalia Net/SieVer.exe", Entorno.Ejecutados().Replace("\", "/"))
    End Sub

    <Fact>
    Public Sub ActualizarSoftware_MismaVersion_NoTraeNadaYarranca()
        ' An equal version raises no box and fetches nothing, yet a SieVer is still started.
        Assert.Empty(ActualizarSieVer("1.0.0.0").Vistos)
        Assert.DoesNotContain("/CumbreSoftware/Actualizar%20Software%20Cumbre%20Net/Instalar.msi", Entorno.Pedidos())
        Assert.Contains("SieVer.exe", Entorno.Ejecutados())
    End Sub

    <Fact>
    Public Sub ActualizarSoftware_SinInstaladorEnElServidor_RestauraSieVer()
        ' With the installer missing on the server, the original SieVer.exe must still be in place
        ' afterwards.
        ActualizarSieVer("2.0.0.0", bolInstalador:=False)
        Assert.True(File.Exists(Entorno.Unidad & "/" & SieVer.Replace("\", "/")))
    End Sub

    <Fact>
    Public Sub ActualizarSoftware_SinSieVer_TraeElInstaladorYarranca()
        ' Without a local SieVer, any server version counts as new, so the installer is fetched.
        ActualizarSieVer("2.0.0.0", bolInstalado:=False)
        Assert.Contains("/CumbreSoftware/Actualizar%20Software%20Cumbre%20Net/Instalar.msi", Entorno.Pedidos())
        Assert.Contains("Grupo Nubalia/Actualizar Software Nubalia Net/SieVer.exe", Entorno.Ejecutados().Replace("\", "/"))
    End Sub

    <Fact>
    Public Sub ActualizarSoftware_SieVerEnEjecucion_NoArrancaOtro()
        ' A running program named SieVer: a copy of sleep, which Mono lists by its name without ".exe".
        Dim strEnEjecucion As String = Path.Combine(Path.GetTempPath(), "SieVer.exe")
        ' The copy runs for 30 seconds; Kill in Finally ends it even when the update call throws.
        File.Copy("/bin/sleep", strEnEjecucion, True)
        Using prcSieVer As Process = Process.Start(strEnEjecucion, "30")
            Try
                ActualizarSieVer("1.0.0.0")
            Finally
                prcSieVer.Kill()
            End Try
        End Using
        ' A short 500 ms wait suffices, since an empty result only has to show that no program was
        ' started.
        Assert.Equal("", Entorno.Ejecutados(500))
    End Sub

    <Fact>
    Public Sub BotonVer_ArrancaSieVerDeLasUtilerias()
        ' The JALSANIX-cased utilities folder is where btnVer looks for SieVer.
        Entorno.Programa("Program Files\Utilerias JALSANIX\Utilerias de Base de Datos SQL\SieVer.exe")
        Entorno.Pulsar(Entorno.MenuTrasLicencia().btnVer)
        Assert.Contains("Utilerias de Base de Datos SQL/SieVer.exe", Entorno.Ejecutados().Replace("\", "/"))
    End Sub

    <Fact>
    Public Sub AcercaDe_MuestraLicenciaYempresa()
        Dim strTexto As String = Nothing
        Using objRespuestas As New Respuestas()
            ' The label is read while the dialog is open, since the Respuestas handler receives it
            ' before it closes.
            objRespuestas.Atender = Sub(frmDialogo) strTexto = CType(frmDialogo, frmSS_AcercaDe).lblAcercaDe.Text
            Entorno.Pulsar(Entorno.MenuTrasLicencia().AcercaDeToolStripMenuItem)
        End Using
        Assert.Contains("000001", strTexto)
        Assert.Contains("EMPRESA DE PRUEBA", strTexto)
    End Sub

    <Fact>
    Public Sub Logo_Timer2EnciendeTimer1QueGiraHasta360()
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia()
        ' Invoking Timer's protected OnTick raises Tick at once, without waiting for the interval.
        Dim Tick As Action(Of Timer) = Sub(tmrReloj) GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tmrReloj, {EventArgs.Empty})
        ' Timer1 must stay off through nine Timer2 ticks and switch on only after the tenth.
        For intI As Integer = 1 To 10
            Assert.False(frmMenu.Timer1.Enabled)
            Tick(frmMenu.Timer2)
        Next
        Assert.True(frmMenu.Timer1.Enabled)
        ' Timer1 keeps running through 359 ticks, and the 360th stops it and leaves intIr at 1.
        For intI As Integer = 1 To 359
            Tick(frmMenu.Timer1)
        Next
        Assert.True(frmMenu.Timer1.Enabled)
        Tick(frmMenu.Timer1)
        Assert.False(frmMenu.Timer1.Enabled)
        Assert.NotNull(frmMenu.PicLogo.Image)
        Assert.Equal(1, Entorno.Campo(frmMenu, "intIr"))
    End Sub

    <Fact>
    Public Sub Fin_SuTemporizadorAbreGraciasYcierra_UnaTeclaCierraEnSeguida()
        Using objRespuestas As New Respuestas()
            Dim frmFin As New frmSS_Fin
            frmFin.Show()
            ' The loop pumps messages for up to 20 seconds so frmSS_Fin's own timer can fire, open
            ' frmSS_Gracias and dispose the form.
            Dim datHasta As Date = Now.AddSeconds(20)
            While Not frmFin.IsDisposed AndAlso Now < datHasta
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.True(frmFin.IsDisposed)
            Assert.Equal({"frmSS_Gracias"}, objRespuestas.Vistos)
        End Using
        Dim frmOtro As New frmSS_Fin
        frmOtro.Show()
        ' A key press raised straight through OnKeyPress must close a second instance without
        ' waiting for its timer.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frmOtro, {New KeyPressEventArgs("x"c)})
        Application.DoEvents()
        Assert.True(frmOtro.IsDisposed)
    End Sub

    <Fact>
    Public Sub FtpHtp_GrabaElProtocoloElegido()
        ' The folder must exist beforehand for Ftp.dat to be written into it.
        Dim strCarpeta As String = Entorno.ProgramFiles & "/Utilerias Nimbo/Utilerias de Base de Datos SQL/"
        Directory.CreateDirectory(strCarpeta)
        For Each bolFtp As Boolean In {True, False}
            Dim frmProtocolo As New frmSS_FtpHtp
            frmProtocolo.Show()
            frmProtocolo.rad1.Checked = bolFtp
            frmProtocolo.rad2.Checked = Not bolFtp
            ' Raising OnButtonClick with the third toolbar button triggers the save of the checked
            ' option.
            GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frmProtocolo.ToolBar1, {New ToolBarButtonClickEventArgs(frmProtocolo.ToolBar1.Buttons(2))})
            ' One random-access record: the string's 2-byte length, then the string.
            Dim bytRegistro As Byte() = File.ReadAllBytes(strCarpeta & "Ftp.dat")
            ' The length read from bytes 0-1 decides how many characters to read from offset 2.
            Assert.Equal(If(bolFtp, "1", "0"), Text.Encoding.ASCII.GetString(bytRegistro, 2, BitConverter.ToInt16(bytRegistro, 0)))
            Assert.Equal(If(bolFtp, "1", "0"), modFtp)
        Next
        ' The last pass saved "0", so a fresh form loads with rad2 checked.
        Dim frmLeido As New frmSS_FtpHtp
        frmLeido.Show()
        Assert.True(frmLeido.rad2.Checked)
        frmLeido.Close()
    End Sub
End Class
