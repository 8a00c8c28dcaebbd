''' <summary>
''' Presentations, manuals and brochures: a local copy is handed to the host's viewer (which Mono
''' refuses: README), a missing one is offered from the download server into JalsanixDocs.
''' </summary>
Public Class DocumentosTests
    ''' <summary>
    ''' Local destination folders under the test drive, such as /C/JalsanixDocs/Pps/; the trailing
    ''' slash lets each test append a bare file name.
    ''' </summary>
    Private Const Pps As String = Entorno.Unidad & "/JalsanixDocs/Pps/"
    Private Const Pdf As String = Entorno.Unidad & "/JalsanixDocs/Pdf/"
    ''' <summary>
    ''' Server-side prefix, relative to Entorno.Descargas, under which Publicar places presentations
    ''' for the code to download.
    ''' </summary>
    Private Const Presentaciones As String = "JalsanixDocumentacion/Jalsanix/Presentaciones/"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. Limpiar empties
    ''' /C, so both JalsanixDocs folders are recreated. Descargas lies outside /C and keeps files
    ''' between tests, so the two documents that the download-failure cases rely on being absent are
    ''' deleted here.
    ''' </summary>
    Public Sub New()
        Entorno.Limpiar()
        Directory.CreateDirectory(Pps)
        Directory.CreateDirectory(Pdf)
        For Each strArch As String In {Presentaciones & "Software/Administracion/Pre_Contabilidad.pps", "JalsanixDocumentacion/Jalsanix/Manuales/Software/Ventas/Man_AnalisisDeVentas.pdf"}
            File.Delete(Path.Combine(Entorno.Descargas, strArch))
        Next
    End Sub

    ''' <summary>
    ''' Variant with no dialog handler, for clicks that only raise message boxes.
    ''' </summary>
    Private Function Pulsar(ByVal ctlControl As Object, ByVal ParamArray respuestas() As DialogResult) As Respuestas
        Return PulsarYatender(ctlControl, Nothing, respuestas)
    End Function

    ''' <summary>Clicks, answers the message boxes in order, and lets Atender work the dialog it opens.</summary>
    Private Function PulsarYatender(ByVal ctlControl As Object, ByVal Atender As Action(Of Form), ByVal ParamArray respuestas() As DialogResult) As Respuestas
        ' The answers are queued before the click because the boxes appear while OnClick runs. The
        ' Using block disposes the object once the click has returned, and callers still read
        ' Vistos and Mensajes from it.
        Using objRespuestas As New Respuestas(respuestas)
            objRespuestas.Atender = Atender
            ' Entorno.Pulsar raises OnClick synchronously and then pumps messages, so every box
            ' and dialog from the handler has been answered by the time it returns.
            Entorno.Pulsar(ctlControl)
            Return objRespuestas
        End Using
    End Function

    <Fact>
    Public Sub Informacion_SinPresentacion_SiLaInstalaDelServidor()
        ' Publishing the file lets the single Yes find something to download; without it the test
        ' would take the cancellation path instead.
        Entorno.Publicar(Presentaciones & "Software/Administracion/Pre_Contabilidad.pps", "presentación de contabilidad")
        ' Only the confirmation gets an explicit answer. Vistos records each box as caption|text,
        ' so two entries mean the question followed by the success status.
        Dim objRespuestas As Respuestas = Pulsar(Entorno.MenuTrasLicencia().btnInfCNT, DialogResult.Yes)
        Assert.Equal({"Documento no disponible...|Desea instalarlo del Servidor Jalsanix?" & vbCr & "Nota: Requiere servicio de internet" & vbCr & "Confirmar...",
                      "Satus|Documento instalado" & vbCr & "Ya puede consultarlo"}, objRespuestas.Vistos)
        ' The local copy holds the server's text, which shows that the file was really copied into
        ' Pps.
        Assert.Equal("presentación de contabilidad", File.ReadAllText(Pps & "Pre_Contabilidad.pps"))
    End Sub

    <Fact>
    Public Sub Informacion_ConPresentacion_LaEntregaAlVisor()
        ' Escribir turns backslashes into folders, creating
        ' /C/JalsanixDocs/Pps/Pre_Contabilidad.pps, so the click finds a local copy and asks
        ' nothing.
        Entorno.Escribir("JalsanixDocs\Pps\Pre_Contabilidad.pps", "local")
        ' Mono hands no document to a viewer and reports it (README): the code's own Catch shows that.
        Assert.StartsWith("Error|", Pulsar(Entorno.MenuTrasLicencia().btnInfCNT).Mensajes)
    End Sub

    <Fact>
    Public Sub Informacion_FallaLaDescarga_AvisaYnoDejaArchivo()
        ' Nothing is published and the constructor removed any earlier copy, so the download that
        ' follows Yes fails.
        Dim objRespuestas As Respuestas = Pulsar(Entorno.MenuTrasLicencia().btnInfCNT, DialogResult.Yes)
        Assert.Equal("Status...|Operación cancelada...", objRespuestas.Vistos.Last())
        ' A failed download must leave no file behind in Pps.
        Assert.False(File.Exists(Pps & "Pre_Contabilidad.pps"))
    End Sub

    <Fact>
    Public Sub Informacion_No_NoDescarga()
        ' The file is published, so only the No answer can explain why nothing is downloaded.
        Entorno.Publicar(Presentaciones & "Software/Administracion/Pre_Contabilidad.pps", "presentación de contabilidad")
        ' Assert.Single shows that answering No ends the handler after the confirmation, with no
        ' status box.
        Assert.Single(Pulsar(Entorno.MenuTrasLicencia().btnInfCNT, DialogResult.No).Vistos)
        Assert.False(File.Exists(Pps & "Pre_Contabilidad.pps"))
    End Sub

    <Fact>
    Public Sub Informacion_SinJalsanixDocs_LoAvisa()
        ' The menu is prepared while JalsanixDocs still exists; the folder is deleted afterwards,
        ' so the message can only come from the button's own check.
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia()
        Directory.Delete(Entorno.Unidad & "/JalsanixDocs", True)
        Assert.Equal("JalsanixDocs no instalado...|No tiene instalado JalsanixDocs.", Pulsar(frmMenu.btnInfCNT).Mensajes)
    End Sub

    <Fact>
    Public Sub PuntoDeVentaYproyectoErp_TraenSuPresentacionDeVentas()
        ' The two buttons read from different server folders (Software/Ventas and Ventas), and one
        ' of them fetches a .ppsx file.
        Entorno.Publicar(Presentaciones & "Software/Ventas/Pre_PuntoDeventa.pps", "punto de venta")
        Entorno.Publicar(Presentaciones & "Ventas/Pre_ProgramasVertice.ppsx", "erp")
        Dim frmMenu As frmSS_MenuPrincipal = Entorno.MenuTrasLicencia()
        ' Each click gets one Yes for its own confirmation; the contents are compared in click
        ' order below.
        Pulsar(frmMenu.btnInfPdv, DialogResult.Yes)
        Pulsar(frmMenu.ProyectoJalsanixToolStripMenuItem, DialogResult.Yes)
        Assert.Equal({"punto de venta", "erp"}, {File.ReadAllText(Pps & "Pre_PuntoDeventa.pps"), File.ReadAllText(Pps & "Pre_ProgramasVertice.ppsx")})
    End Sub

    <Fact>
    Public Sub ProcesosDeControl_TraenSusPresentacionesDeSusCarpetas()
        Entorno.Publicar(Presentaciones & "ProcesosDeControl/Pre_ProcesoDeControlDiario.pps", "control diario")
        Entorno.Publicar(Presentaciones & "Ventas/Pre_ElementosDeOperacionEnLosNegocios_03.pps", "elementos")
        ' The menu item opens frmSS_Procesos as a dialog, and Atender clicks two of its buttons.
        ' The four answers are used up in order as Yes/OK for the first download, then Yes/OK for
        ' the second.
        PulsarYatender(Entorno.MenuTrasLicencia().ProcesosDeControlToolStripMenuItem,
                       Sub(frmDialogo)
                           Entorno.Pulsar(CType(frmDialogo, frmSS_Procesos).btnControlDiario)
                           Entorno.Pulsar(CType(frmDialogo, frmSS_Procesos).btnElementos)
                       End Sub, DialogResult.Yes, DialogResult.OK, DialogResult.Yes, DialogResult.OK)
        Assert.Equal({"control diario", "elementos"}, {File.ReadAllText(Pps & "Pre_ProcesoDeControlDiario.pps"), File.ReadAllText(Pps & "Pre_ElementosDeOperacionEnLosNegocios_03.pps")})
    End Sub

    <Fact>
    Public Sub Manuales_LimpiaCopiasViejasYtraeActualizaLosDocumentos()
        ' Stale files in both Pdf and Pps; the assertion below expects them removed by the time
        ' the run ends.
        Entorno.Escribir("JalsanixDocs\Pdf\Manual_viejo.pdf", "viejo")
        Entorno.Escribir("JalsanixDocs\Pps\Sistema_viejo.pps", "viejo")
        Dim strManual As String = "JalsanixDocumentacion/Jalsanix/Manuales/Software/Ventas/Man_AnalisisDeVentas.pdf"
        Entorno.Publicar(strManual, "manual 1")
        Entorno.Publicar("JalsanixDocumentacion/Jalsanix/Publicidad/Introduccion/Pub_CartaIntroductoria.pdf", "carta")
        Dim strTextos As New List(Of String)
        ' Six answers, one Yes/OK pair per download: the first manual, its update, and the
        ' brochure.
        Dim objRespuestas As Respuestas = PulsarYatender(Entorno.MenuTrasLicencia().ManualesPresentacionesYFolletosToolStripMenuItem,
            Sub(frmDialogo)
                Dim frmManuales As frmSS_Manuales = CType(frmDialogo, frmSS_Manuales)
                Entorno.Pulsar(frmManuales.btnConManVta)
                ' The text is captured here because the second download overwrites the same local
                ' file.
                strTextos.Add(File.ReadAllText(Pdf & "Man_AnalisisDeVentas.pdf"))
                ' The server copy changes, and chkAct is ticked, so the next click asks to update
                ' the existing local copy rather than to install it.
                Entorno.Publicar(strManual, "manual 2")
                frmManuales.chkAct.Checked = True
                Entorno.Pulsar(frmManuales.btnConManVta)
                strTextos.Add(File.ReadAllText(Pdf & "Man_AnalisisDeVentas.pdf"))
                ' Selects the fifth entry of cmbFolVar, which the final assertion ties to
                ' Pub_CartaIntroductoria.pdf.
                frmManuales.cmbFolVar.SelectedIndex = 4
                Entorno.Pulsar(frmManuales.btnConFolVar)
            End Sub, DialogResult.Yes, DialogResult.OK, DialogResult.Yes, DialogResult.OK, DialogResult.Yes, DialogResult.OK)
        Assert.False(File.Exists(Pdf & "Manual_viejo.pdf") OrElse File.Exists(Pps & "Sistema_viejo.pps"))
        Assert.Contains("Confirmar actualización...|Desea actualizarlo del Servidor Jalsanix?" & vbCr & "Nota: Requiere servicio de internet" & vbCr & "Confirmar...", objRespuestas.Vistos)
        Assert.Equal({"manual 1", "manual 2", "carta"}, {strTextos(0), strTextos(1), File.ReadAllText(Pdf & "Pub_CartaIntroductoria.pdf")})
    End Sub

    <Fact>
    Public Sub Musica_SeInstalaRenombradaYseEscucha()
        ' The server name 0101Pista1.mp3 is expected locally as "01 01 Pista 1.mp3", with spaces
        ' between the number groups and the words.
        Entorno.Publicar("JalsanixDocumentacion/Pps/0101Pista1.mp3", "pista")
        Dim objRespuestas As Respuestas = PulsarYatender(Entorno.MenuTrasLicencia().ManualesPresentacionesYFolletosToolStripMenuItem,
            Sub(frmDialogo)
                Dim frmManuales As frmSS_Manuales = CType(frmDialogo, frmSS_Manuales)
                ' Listening before installing yields the "not located" status. Installing then
                ' asks for a Yes, and listening again reaches the player. The answers OK, Yes, OK
                ' follow that order.
                Entorno.Pulsar(frmManuales.EscucharToolStripButton)
                Entorno.Pulsar(frmManuales.InstalarToolStripButton)
                Entorno.Pulsar(frmManuales.EscucharToolStripButton)
            End Sub, DialogResult.OK, DialogResult.Yes, DialogResult.OK)
        ' Vistos(1) is the second box recorded, the status from the first listen attempt.
        Assert.StartsWith("Status|No localizó el documento solicitado...", objRespuestas.Vistos(1))
        Assert.Equal("pista", File.ReadAllText(Pps & "01 01 Pista 1.mp3"))
        ' Mono hands the track to no player and reports it (README).
        Assert.StartsWith("Error|", objRespuestas.Vistos.Last())
    End Sub
End Class
