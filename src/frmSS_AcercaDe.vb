''' <summary>
''' About box: the program, its version, and the licence and company in use.
''' </summary>
Public Class frmSS_AcercaDe
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmSS_AcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblAcercaDe.Text = Application.ProductName & Chr(13) &
                           "Versión  " & Application.ProductVersion & Chr(13) & Chr(13) &
                           "Licencia  " & modClaveLicencia & Chr(13) &
                           modNombreEmpresa
    End Sub
End Class
