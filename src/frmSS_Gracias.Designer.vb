Partial Public Class frmSS_Gracias
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblGracias As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblGracias = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.lblGracias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGracias.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblGracias.Name = "lblGracias"
        Me.lblGracias.Text = "Gracias por usar Software Jalsanix"
        Me.lblGracias.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Timer1.Interval = 2000
        Me.ClientSize = New System.Drawing.Size(420, 120)
        Me.Controls.Add(Me.lblGracias)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSS_Gracias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub
End Class
