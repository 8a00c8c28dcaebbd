''' <summary>
''' Thank-you screen shown by frmSS_Fin: closes by itself after Timer1's interval, or on a click.
''' </summary>
Public Class frmSS_Gracias
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmSS_Gracias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub lblGracias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGracias.Click
        Me.Close()
    End Sub
End Class
