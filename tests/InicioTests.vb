''' <summary>The start: frmSS_MenuPrincipal's Load and its checks in order.</summary>
Public Class InicioTests
    Public Sub New()
        Entorno.Limpiar()
    End Sub

    Private Function Iniciar(ByVal ParamArray respuestas() As DialogResult) As Respuestas
        Dim objRespuestas As New Respuestas(respuestas)
        Dim frmMenu As New frmSS_MenuPrincipal
        frmMenu.Show()
        Application.DoEvents()
        Assert.True(frmMenu.IsDisposed OrElse Not frmMenu.Visible, "la ventana sigue abierta")
        objRespuestas.Dispose()
        Return objRespuestas
    End Function

    <Fact>
    Public Sub SinUtilerias_RechazaConSuMensajeYCierra()
        Dim objRespuestas As Respuestas = Iniciar()
        Assert.Equal({"Utilerias no instaladas...|No tiene instalado Utilerias de Base de Datos SQL."}, objRespuestas.Vistos)
    End Sub
End Class
