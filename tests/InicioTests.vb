''' <summary>
''' The start: frmSS_MenuPrincipal's Load runs its checks in order against the stand-ins; each
''' refusal shows the code's own message and closes the window. No licence key exists, so a start
''' with everything else present ends at the temporary licence.
''' </summary>
Public Class InicioTests
    ''' <summary>
    ''' ss.dat lives in Descargas, which Limpiar leaves alone, so it is removed here and only tests
    ''' that call Instalacion get a fresh one.
    ''' </summary>
    Public Sub New()
        Entorno.Limpiar()
        File.Delete(Path.Combine(Entorno.Descargas, "ss.dat"))
    End Sub

    ''' <summary>
    ''' Showing the form runs Load and its checks. Every refusal must leave the window disposed or
    ''' hidden, and the recorded messages come back as one string.
    ''' </summary>
    Private Function Iniciar() As String
        Using objRespuestas As New Respuestas()
            Dim frmMenu As New frmSS_MenuPrincipal
            frmMenu.Show()
            Application.DoEvents()
            Assert.True(frmMenu.IsDisposed OrElse Not frmMenu.Visible, "la ventana sigue abierta")
            Return objRespuestas.Mensajes
        End Using
    End Function

    <Fact>
    Public Sub ConTodoSalvoLaLicencia_TerminaEnLicenciaTemporal()
        ' Instalacion provides everything except a licence key, so Load passes each earlier check.
        Entorno.Instalacion()
        Dim strMensajes As String = Iniciar()
        Assert.StartsWith("Acceso no autorizado...|", strMensajes)
        Assert.Contains("Licencia temporal.", strMensajes)
        ' ss.dat came from the download server into the utilities folder.
        Assert.True(File.Exists(Entorno.ProgramFiles & "/Utilerias Cumbre/Utilerias de Base de Datos SQL/ss.dat"))
        ' Load also leaves these module-level values behind, which later code reads.
        Assert.Equal("Red", modNomSvr)
        Assert.Equal("Licencia no autorizada", mMsgLic)
    End Sub

    <Fact>
    Public Sub SinUtilerias_RechazaConSuMensaje()
        ' Nothing is installed, so the first check, for the utilities, refuses.
        Assert.Equal("Utilerias no instaladas...|No tiene instalado Utilerias de Base de Datos SQL.", Iniciar())
    End Sub

    <Theory>
    <InlineData("Program Files/Utilerias JALSANIX/Autorizar Licencia/SieKey.exe", "Autoriza Licencia no instalado...|No tiene instalada la utileria Autoriza Licencia.")>
    <InlineData("JalsanixDocs", "JalsanixDocs no instalado...|No tiene instalado JalsanixDocs.")>
    Public Sub SinLlaveOsinDocumentos_RechazaConSuMensaje(ByVal strFalta As String, ByVal strMensaje As String)
        ' Installs the utilities and then removes one item; strFalta names either a file or a
        ' folder, hence the two delete branches.
        Entorno.Utilerias()
        Dim strRuta As String = Path.Combine(Entorno.Unidad, strFalta)
        If Directory.Exists(strRuta) Then Directory.Delete(strRuta, True) Else File.Delete(strRuta)
        Assert.Equal(strMensaje, Iniciar())
    End Sub

    <Fact>
    Public Sub SinSsDatEnElServidorNiLocal_RechazaConSuMensaje()
        Entorno.Instalacion()
        ' Instalacion had published ss.dat; deleting it leaves neither a server copy nor a local
        ' one.
        File.Delete(Path.Combine(Entorno.Descargas, "ss.dat"))
        Assert.Equal("No autorizado|No localizó el archivo ss.dat" & vbCr & "Comuníquese a Soporte Técnico...", Iniciar())
    End Sub

    <Fact>
    Public Sub FechaAnteriorAlaValidez_RechazaConSuMensaje()
        Entorno.Instalacion()
        ' The validity date follows 80 padded characters and is set to tomorrow, so the computer's
        ' date reads as earlier than the validity and is rejected.
        Entorno.Publicar("ss.dat", New EncDecMD5().EncryptPassword("USUARIO".PadRight(80) & Today.AddDays(1).ToString("yyyy-MM-dd")))
        Assert.Equal("No autorizado|La fecha de su computadora es incorrecta..." & vbCr & "Comuníquese a Soporte Técnico...", Iniciar())
    End Sub

    <Fact>
    Public Sub BDSegCaida_RechazaConSuMensaje()
        ' The server record points at port 1 instead of 1433, so opening BDSeg fails.
        Entorno.Instalacion("localhost,1")
        Assert.Equal("Error...|No puede abrir la Base de Datos " & vbCr & "BDSeg", Iniciar())
    End Sub

    <Fact>
    Public Sub ParametrosDeSeguridad_BDSegCaida_AvisaYcierra()
        ' Leer_Parametros is invoked by reflection on a form that was never shown, against a BDSeg
        ' connection the server refuses.
        Dim frmMenu As New frmSS_MenuPrincipal
        modstrCnnBDSEG = Entorno.CnnCaida
        Using objRespuestas As New Respuestas()
            Entorno.Llamar(frmMenu, "Leer_Parametros")
            Assert.StartsWith("Proceso no autorizado...|Este software no es compatible", objRespuestas.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub LicSvrAntiguo_SeConvierteYseLee()
        ' One 128-byte record of the old random-access file: a variable-length string is stored as
        ' its 2-byte length and its characters.
        Dim strRegistro As String = "SRV01".PadRight(50) & "pw".PadRight(8) & "010110" & "010010"
        ' A 128-byte buffer: bytes 0-1 hold the length (70 = 50 + 8 + 6 + 6), the ASCII text
        ' starts at byte 2, and the rest stays zero.
        Dim bytRegistro(127) As Byte
        BitConverter.GetBytes(CShort(strRegistro.Length)).CopyTo(bytRegistro, 0)
        Text.Encoding.ASCII.GetBytes(strRegistro).CopyTo(bytRegistro, 2)
        Directory.CreateDirectory(Entorno.Unidad & "/WinLic")
        File.WriteAllBytes(Entorno.Unidad & "/WinLic/LicSvr.key", bytRegistro)

        Dim claLic As New claseLicenciamiento
        ' The old-format file is not understood at first, leaving modSvrSql empty.
        ' Actualizar_VersionSft converts it, and the second read gets the fields.
        claLic.Leer_servidor()
        Assert.Equal("", modSvrSql)
        Call New claseActVerSft().Actualizar_VersionSft()
        claLic.Leer_servidor()
        Assert.Equal({"SRV01", "pw", "010110", "SRV01"}, {modSvrSql, modPswSql, modAccBD, modNomSvrSql})
    End Sub
    <Fact>
    Public Sub ValidarAutorizaciones_SinLicenciaActivaNiega_SinBDAutNoCambia()
        ' Validar presets mSta to "1", so any "0" afterwards can only come from
        ' Validar_Autorizaciones itself.
        Entorno.Sql("BDAut", "DELETE FROM AutLicencias")
        modClaveLicencia = "000001" : mLicAutPc = "123456"
        Dim Validar As Func(Of String, String) = Function(strCnn)
                                                     mstrCnnBDAut = strCnn
                                                     mSta = "1"
                                                     Call New claseValidarAutorizaciones().Validar_Autorizaciones()
                                                     Return mSta
                                                 End Function
        Assert.Equal("0", Validar(Entorno.CnnBDAut))
        ' The stored key is the licence and PC codes joined: "000001" & "123456" = "000001123456".
        Entorno.Sql("BDAut", "INSERT INTO AutLicencias (AutLicencias_Cve) VALUES ('000001123456')")
        Assert.Equal("1", Validar(Entorno.CnnBDAut))
        Entorno.Sql("BDAut", "DELETE FROM AutLicencias")
        ' With BDAut unreachable, mSta keeps its preset "1".
        Assert.Equal("1", Validar(Entorno.CnnCaida))
    End Sub
End Class
