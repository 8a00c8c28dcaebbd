Partial Public Class frmSS_ImpReportes
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ppcReporte As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents pdcReporte As System.Drawing.Printing.PrintDocument

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ppcReporte = New System.Windows.Forms.PrintPreviewControl
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.pdcReporte = New System.Drawing.Printing.PrintDocument
        Me.SuspendLayout()
        Me.ppcReporte.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ppcReporte.Document = Me.pdcReporte
        Me.ppcReporte.Location = New System.Drawing.Point(0, 36)
        Me.ppcReporte.Name = "ppcReporte"
        Me.ppcReporte.Size = New System.Drawing.Size(700, 520)
        Me.btnImprimir.Location = New System.Drawing.Point(6, 6)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(90, 25)
        Me.btnImprimir.Text = "Imprimir"
        Me.ClientSize = New System.Drawing.Size(700, 556)
        Me.Controls.Add(Me.ppcReporte)
        Me.Controls.Add(Me.btnImprimir)
        Me.Name = "frmSS_ImpReportes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte"
        Me.ResumeLayout(False)
    End Sub
End Class
