''' <summary>
''' "Preguntar por empresas": PictureBox7 turns it on and off in VerticeDocs\PreEmp.dat, and when
''' it is on, frmSS_AutorizarEmpresa picks the company (SegLicencias of BDSeg) before each launch.
''' </summary>
Public Class EmpresaTests
    ''' <summary>
    ''' Each test starts with the utilities, a contabilidad program to launch, an empty WinLic, the
    ''' ask-for-company setting on ("1") and an empty SegLicencias, so each test inserts only the
    ''' companies it needs.
    ''' </summary>
    Public Sub New()
        Entorno.Limpiar()
        Entorno.Utilerias()
        Entorno.Programa("Program Files\Programas Vertice\Contabilidad\SieCnt.exe")
        Directory.CreateDirectory(Entorno.Unidad & "/WinLic")
        Entorno.Escribir("VerticeDocs\PreEmp.dat", "1")
        Entorno.Sql("BDSeg", "DELETE FROM SegLicencias")
    End Sub

    <Fact>
    Public Sub PreguntarPorEmpresas_SeAlternaYseGuarda()
        ' Overwritten to "0" before the menu loads, so lblAct starts at "No".
        Entorno.Escribir("VerticeDocs\PreEmp.dat", "0")
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia()
        Assert.Equal("No", frmMenu.lblAct.Text)
        ' One click flips the setting both on screen and in PreEmp.dat; the fresh menu below reads
        ' it back from the file.
        Entorno.Pulsar(frmMenu.PictureBox7)
        Assert.Equal({"Si", "1"}, {frmMenu.lblAct.Text, File.ReadAllText(Entorno.Unidad & "/VerticeDocs/PreEmp.dat").Trim})
        Assert.Equal("Si", Entorno.MenuTrasLicencia().lblAct.Text)
    End Sub

    Private Function Lanzar(Optional ByVal Atender As Action(Of Form) = Nothing) As Respuestas
        ' The menu gets the BDAut connection string that the server refuses (CnnCaida).
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia(Entorno.CnnCaida)
        Using objRespuestas As New Respuestas()
            objRespuestas.Atender = Atender
            Entorno.Pulsar(frmMenu.btnCNT)
            ' After a company is chosen, lblAut shows the licence key and the company name
            ' separated by two spaces.
            Assert.Equal(modClaveLicencia & "  " & modNombreEmpresa, frmMenu.lblAut.Text)
            Assert.Contains("SieCnt.exe", Entorno.Ejecutados())
            Return objRespuestas
        End Using
    End Function

    <Fact>
    Public Sub SinEmpresas_LoAvisa()
        Dim objRespuestas As New Respuestas()
        ' Mono's DataGrid fails on the empty grid, before and after the message (README): the host's part.
        Record.Exception(Sub() Entorno.Pulsar(Entorno.MenuTrasLicencia(Entorno.CnnCaida).btnCNT))
        objRespuestas.Dispose()
        Assert.Contains("Error!|No hay empresas dadas de alta en el sistema ", objRespuestas.Vistos)
        ' No company means modClaveLicencia stays empty.
        Assert.Equal("", modClaveLicencia)
    End Sub

    <Fact>
    Public Sub UnaEmpresa_SeEligeSolaYcopiaSuLlave()
        ' With one row, the company is taken without a dialog: no caption|text box appears, and
        ' its key file from JalsanixLics is copied to WinLic\SS000000.key.
        Entorno.Sql("BDSeg", "INSERT INTO SegLicencias VALUES ('000002', 'EMPRESA DOS', 'DOS', 'C2')")
        Entorno.Escribir("JalsanixLics\SS000002.key", "llave de la empresa dos")
        Assert.DoesNotContain(Lanzar().Vistos, Function(strVisto) strVisto.Contains("|"))
        Assert.Equal({"000002", "EMPRESA DOS"}, {modClaveLicencia, modNombreEmpresa})
        Assert.Equal("llave de la empresa dos", File.ReadAllText(Entorno.Unidad & "/WinLic/SS000000.key"))
    End Sub

    <Fact>
    Public Sub VariasEmpresas_SeEligeConAceptar()
        Entorno.Sql("BDSeg", "INSERT INTO SegLicencias VALUES ('000002', 'EMPRESA DOS', 'DOS', 'C2'), ('000003', 'EMPRESA TRES', 'TRES', 'C3')")
        Entorno.Escribir("JalsanixLics\SS000003.key", "llave de la empresa tres")
        Dim objRespuestas As Respuestas = Lanzar(Sub(frmDialogo)
                                                      Dim frmEmpresa As frmSS_AutorizarEmpresa = CType(frmDialogo, frmSS_AutorizarEmpresa)
                                                      ' Selects the second row, which the assertions
                                                      ' expect to be 000003, before Aceptar confirms the
                                                      ' choice.
                                                      frmEmpresa.grdLicencias.CurrentRowIndex = 1
                                                      frmEmpresa.btnAceptar.PerformClick()
                                                  End Sub)
        ' Vistos holds only the dialog's form name, meaning no message box was raised.
        Assert.Equal({"frmSS_AutorizarEmpresa"}, objRespuestas.Vistos)
        Assert.Equal({"000003", "EMPRESA TRES"}, {modClaveLicencia, modNombreEmpresa})
        Assert.Equal("llave de la empresa tres", File.ReadAllText(Entorno.Unidad & "/WinLic/SS000000.key"))
    End Sub
End Class
