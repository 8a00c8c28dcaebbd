''' <summary>
''' Launching, installing and updating a module from the main window (Ejecutar_proceso and
''' Ejecutar_sistema), behind the licence gate, against the SQL Server and download stand-ins.
''' </summary>
Public Class LanzarTests
    Private Const Contabilidad As String = "Program Files\Programas Vertice\Contabilidad\SieCnt.exe"

    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so this constructor resets the shared
    ''' environment before each test, and the tests run one at a time. It clears both licence
    ''' databases and the downloads, so a test only sees the authorisations, versions and installers
    ''' it adds itself.
    ''' </summary>
    Public Sub New()
        Entorno.Limpiar()
        Entorno.Utilerias()
        For Each strTabla As String In {"AutLicencias", "AutAut", "AutAct", "AutVer"}
            Entorno.Sql("BDAut", "DELETE FROM " & strTabla)
        Next
        Entorno.Sql("BDSeg", "DELETE FROM SegLicencias")
        Entorno.Publicar("JalbeTra/Contabilidad/vSft.dat", New EncDecMD5().EncryptPassword("2026-12-01" & "9.9.9.9"))
        ' Without this delete, an installer published by an earlier test would still be there for
        ' the tests that do not publish one.
        File.Delete(Path.Combine(Entorno.Descargas, "JalbeTra/Contabilidad/Instalar.msi"))
    End Sub

    <Fact>
    Public Sub BDAutCaida_ElModuloArrancaEnSeguida()
        Entorno.Programa(Contabilidad)
        ' The licence step runs against a connection that cannot reach BDAut.
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia(Entorno.CnnCaida)
        Using objRespuestas As New Respuestas()
            Entorno.Pulsar(frmMenu.btnCNT)
            ' With BDAut unreachable, no message box or dialog is recorded before the module
            ' starts.
            Assert.Empty(objRespuestas.Vistos)
        End Using
        Assert.Contains("SieCnt.exe", Entorno.Ejecutados())
    End Sub

    <Fact>
    Public Sub PuntoDeVenta_ArrancaConLicenciaYServidor()
        Entorno.Programa("Program Files\Programas Vertice\Punto de Venta\SiePdv.exe")
        Entorno.Pulsar(Entorno.MenuTrasLicencia(Entorno.CnnCaida).btnPdv)
        ' The fixture program writes its path, then its arguments joined by spaces, so this checks
        ' that the exe was given "000001" and "localhost,1433" in that order.
        Assert.Contains("SiePdv.exe 000001 localhost,1433", Entorno.Ejecutados())
    End Sub

    <Fact>
    Public Sub ClienteFrecuente_GrabaLicVipAntesDeArrancar()
        Entorno.Programa("Program Files\Programas Vertice\Cliente Frecuente\SieVip.exe")
        ' The WinLic folder exists before the press; the assert below reads LicVip.key from it.
        Directory.CreateDirectory(Entorno.Unidad & "/WinLic")
        Entorno.Pulsar(Entorno.MenuTrasLicencia(Entorno.CnnCaida).btnVIP)
        Assert.Contains("SieVip.exe", Entorno.Ejecutados())
        ' The first line of the key file must decrypt to "18".
        Assert.Equal("18", New EncDecMD5().DecryptPassword(File.ReadAllLines(Entorno.Unidad & "/WinLic/LicVip.key")(0)))
    End Sub

    <Fact>
    Public Sub SinUtilerias_NoArranca()
        File.Delete(Entorno.ProgramFiles & "/Utilerias JALSANIX/Utilerias de Base de Datos SQL/SieIbd.exe")
        Entorno.Programa(Contabilidad)
        Using objRespuestas As New Respuestas()
            Entorno.Pulsar(Entorno.MenuTrasLicencia().btnCNT)
            Assert.Equal("Utilerias no instaladas...|No tiene instalado Utilerias de Base de Datos SQL.", objRespuestas.Mensajes)
        End Using
        ' Ejecutados(500) comes back empty, so no program was recorded as started.
        Assert.Equal("", Entorno.Ejecutados(500))
    End Sub

    <Fact>
    Public Sub NoInstalado_SinPoliza_RechazaLaInstalacion()
        ' The first message box is answered Yes, which accepts the offer to install; any later box
        ' is closed with OK.
        Using objRespuestas As New Respuestas(DialogResult.Yes)
            Entorno.Pulsar(Entorno.MenuTrasLicencia().btnCNT)
            ' Message boxes are recorded as "caption|text", so the offer must be the first thing
            ' shown.
            Assert.StartsWith("Instalar software...|No tiene instalado este software.", objRespuestas.Vistos(0))
            Assert.Contains(objRespuestas.Vistos, Function(strVisto) strVisto.StartsWith("No está autorizado para instalar el software...|"))
        End Using
    End Sub

    <Fact>
    Public Sub NoInstalado_ConPoliza_TraeElInstaladorYloEntrega()
        ' This is the same authorisation row the no-policy test lacks, plus a published installer;
        ' together they take the install path past the refusal.
        Entorno.Sql("BDAut", "INSERT INTO AutAut (AutAut_Cve, AutAut_Autsp) VALUES ('00000112345601', '1')")
        Entorno.Publicar("JalbeTra/Contabilidad/Instalar.msi", "instalador")
        Using objRespuestas As New Respuestas(DialogResult.Yes)
            Entorno.Pulsar(Entorno.MenuTrasLicencia().btnCNT)
            Assert.DoesNotContain(objRespuestas.Vistos, Function(strVisto) strVisto.StartsWith("No está autorizado"))
            Assert.DoesNotContain(objRespuestas.Vistos, Function(strVisto) strVisto.StartsWith("Software no instalado..."))
            ' The installer came down and was handed to the host, which here refuses to open it.
            Assert.Contains(objRespuestas.Vistos, Function(strVisto) strVisto.StartsWith("Status|Access denied"))
        End Using
    End Sub

    ''' <summary>
    ''' Pressing btnCNT brings up frmSS_InstalarVersion, and the handler answers it Si or No. The
    ''' dialog's server-version and register labels come back through strRenglones as
    ''' "server|register". The returned Respuestas is already disposed, but its Vistos can still be
    ''' read.
    ''' </summary>
    Private Function Actualizar(ByVal bolAceptar As Boolean, ByRef strRenglones As String) As Respuestas
        Entorno.Programa(Contabilidad)
        Entorno.Sql("BDAut", "INSERT INTO AutVer VALUES ('01', 'ERP', '9.9.9.9', 'CONTABILIDAD', '20261201', 'Nueva versión')")
        Dim strVistos As String = ""
        Dim objRespuestas As New Respuestas(DialogResult.Yes)
        ' Respuestas calls this for the first non-message dialog, from a fresh timer, and closes
        ' the form afterwards if it is still visible.
        objRespuestas.Atender = Sub(frmDialogo)
                                    Dim frmVersion As frmSS_InstalarVersion = CType(frmDialogo, frmSS_InstalarVersion)
                                    strVistos = frmVersion.lblVerSvr.Text & "|" & frmVersion.lblReg.Text
                                    If bolAceptar Then frmVersion.btnSi.PerformClick() Else frmVersion.btnNo.PerformClick()
                                End Sub
        Entorno.Pulsar(Entorno.MenuTrasLicencia().btnCNT)
        ' Disposing stops the polling timer before the caller reads Vistos.
        objRespuestas.Dispose()
        strRenglones = strVistos
        Return objRespuestas
    End Function

    <Fact>
    Public Sub Desactualizado_No_ArrancaElInstalado()
        Dim strDialogo As String = Nothing
        Dim objRespuestas As Respuestas = Actualizar(False, strDialogo)
        Assert.Contains("frmSS_InstalarVersion", objRespuestas.Vistos)
        Assert.Equal("9.9.9.9|1", strDialogo)
        ' Declining writes no AutAct row, and the installed module starts anyway.
        Assert.Equal("0", Entorno.Consultar("BDAut", "SELECT count(*) FROM AutAct"))
        Assert.Contains("SieCnt.exe", Entorno.Ejecutados())
    End Sub

    <Fact>
    Public Sub Desactualizado_Si_SinPoliza_RegistraLaActualizacionNoPagada()
        Dim strDialogo As String = Nothing
        Dim objRespuestas As Respuestas = Actualizar(True, strDialogo)
        Assert.Contains(objRespuestas.Vistos, Function(strVisto) strVisto.StartsWith("No está autorizado para actualizar el software...|"))
        Assert.Equal("1", Entorno.Consultar("BDAut", "SELECT AutAct_Sta FROM AutAct WHERE AutAct_Sft = 'CNT' AND AutAct_VerSs = '9.9.9.9'"))
        Assert.Contains("SieCnt.exe", Entorno.Ejecutados())
    End Sub

    <Fact>
    Public Sub Desactualizado_Si_ConPoliza_ActualizaYanotaLaVersionAutorizada()
        Entorno.Sql("BDAut", "INSERT INTO AutAut (AutAut_Cve, AutAut_Autsp) VALUES ('00000112345601', '1')")
        Entorno.Publicar("JalbeTra/Contabilidad/Instalar.msi", "instalador")
        Dim strDialogo As String = Nothing
        Actualizar(True, strDialogo)
        ' With authorisation and installer, the AutAct status ends at "0" and AutAut_VerAut
        ' records 9.9.9.9.
        Assert.Equal("0", Entorno.Consultar("BDAut", "SELECT AutAct_Sta FROM AutAct WHERE AutAct_Sft = 'CNT'"))
        Assert.Equal("9.9.9.9", Entorno.Consultar("BDAut", "SELECT AutAut_VerAut FROM AutAut WHERE AutAut_Cve = '00000112345601'"))
    End Sub

    <Fact>
    Public Sub ConsultaDeVersion_MuestraLaInformacionYgastaLaMarca()
        Entorno.Programa(Contabilidad)
        Entorno.Sql("BDAut", "INSERT INTO AutVer VALUES ('01', 'ERP', '9.9.9.9', 'CONTABILIDAD', '20261201', 'Nueva versión')")
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia()
        ' While this box is checked, pressing the module only shows the version dialog.
        frmMenu.chkConVer.Checked = True
        Using objRespuestas As New Respuestas()
            Entorno.Pulsar(frmMenu.btnCNT)
            Assert.Equal({"frmSS_InstalarVersion"}, objRespuestas.Vistos)
        End Using
        ' The press clears the box, and nothing is started.
        Assert.False(frmMenu.chkConVer.Checked)
        Assert.Equal("", Entorno.Ejecutados(500))
    End Sub

    <Fact>
    Public Sub Autorizaciones_HabilitanSusBotones()
        ' The string is 32 characters long, with "1" only at the first and last characters. The
        ' expected result is btnCNT and btnPOL enabled, and btnCHP and btnBak disabled.
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia(strAutorizaciones:="10" & StrDup(29, "0") & "1")
        Assert.Equal({True, False, False, True}, {frmMenu.btnCNT.Enabled, frmMenu.btnCHP.Enabled, frmMenu.btnBak.Enabled, frmMenu.btnPOL.Enabled})
    End Sub
    <Fact>
    Public Sub OtrosSistemas_HabilitaPorAutorizacionYlanzaConSusRutas()
        Entorno.Programa("Program Files\Utilerias ZENTRIX\Utilerias de Base de Datos SQL\SieIbd.exe")
        Entorno.Programa("Program Files\Utilerias ZENTRIX\Autorizar Licencia\SieKey.exe")
        Entorno.Escribir("ZentrixDocs\SqlServer.txt", "localhost")
        Entorno.Programa("Program Files\ZENTRIX SOFT\Control de Servicios\SiePol.exe")
        Entorno.Publicar("ZentrixSoftware/Control de Servicios/vSft.dat", New EncDecMD5().EncryptPassword("2026-12-01" & "1.0.0.0"))
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia()
        ' This is 50 characters with a single "1" at position 32. It is set after the menu is
        ' built and before btnPOL is pressed.
        modAutorizaciones = StrDup(31, "0") & "1" & StrDup(18, "0")
        Dim bolHabilitados() As Boolean = Nothing
        Using objRespuestas As New Respuestas()
            objRespuestas.Atender = Sub(frmDialogo)
                                        Dim frmOtros As frmSis_OtrosSis = CType(frmDialogo, frmSis_OtrosSis)
                                        bolHabilitados = {frmOtros.btnPol.Enabled, frmOtros.btnTel.Enabled}
                                        ' This press happens inside the dialog handler, and the
                                        ' fresh timer in Respuestas keeps answering anything it
                                        ' opens.
                                        Entorno.Pulsar(frmOtros.btnPol)
                                    End Sub
            Entorno.Pulsar(frmMenu.btnPOL)
            Assert.Contains("frmSis_OtrosSis", objRespuestas.Vistos)
        End Using
        ' Under that string, btnPol is enabled and btnTel is not.
        Assert.Equal({True, False}, bolHabilitados)
        Assert.Contains("SiePol.exe", Entorno.Ejecutados())
    End Sub
End Class
