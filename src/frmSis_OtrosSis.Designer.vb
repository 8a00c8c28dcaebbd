<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSis_OtrosSis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnVen As System.Windows.Forms.Button
    Friend WithEvents btnPol As System.Windows.Forms.Button
    Friend WithEvents btnSol As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkConVer As System.Windows.Forms.CheckBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnLic As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSis_OtrosSis))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnSol = New System.Windows.Forms.Button()
        Me.btnPol = New System.Windows.Forms.Button()
        Me.btnVen = New System.Windows.Forms.Button()
        Me.btnLic = New System.Windows.Forms.Button()
        Me.btnTel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkConVer = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 88)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(448, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 60
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.Location = New System.Drawing.Point(168, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnSol)
        Me.GroupBox4.Controls.Add(Me.btnPol)
        Me.GroupBox4.Controls.Add(Me.btnVen)
        Me.GroupBox4.Controls.Add(Me.btnLic)
        Me.GroupBox4.Controls.Add(Me.btnTel)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(472, 250)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Otros Sistemas"
        '
        'btnSol
        '
        Me.btnSol.BackgroundImage = CType(resources.GetObject("btnSol.BackgroundImage"), System.Drawing.Image)
        Me.btnSol.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSol.Location = New System.Drawing.Point(55, 129)
        Me.btnSol.Name = "btnSol"
        Me.btnSol.Size = New System.Drawing.Size(120, 60)
        Me.btnSol.TabIndex = 5
        Me.btnSol.Text = "Solicitud de Servicios"
        Me.ToolTip1.SetToolTip(Me.btnSol, "Solicitud de modificaciones a proyectos")
        '
        'btnPol
        '
        Me.btnPol.BackgroundImage = CType(resources.GetObject("btnPol.BackgroundImage"), System.Drawing.Image)
        Me.btnPol.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPol.Location = New System.Drawing.Point(55, 43)
        Me.btnPol.Name = "btnPol"
        Me.btnPol.Size = New System.Drawing.Size(120, 60)
        Me.btnPol.TabIndex = 4
        Me.btnPol.Text = "Control de Servicios"
        Me.ToolTip1.SetToolTip(Me.btnPol, "Control de Servicios")
        '
        'btnVen
        '
        Me.btnVen.BackgroundImage = CType(resources.GetObject("btnVen.BackgroundImage"), System.Drawing.Image)
        Me.btnVen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVen.Location = New System.Drawing.Point(181, 43)
        Me.btnVen.Name = "btnVen"
        Me.btnVen.Size = New System.Drawing.Size(120, 60)
        Me.btnVen.TabIndex = 3
        Me.btnVen.Text = "Ventas"
        Me.ToolTip1.SetToolTip(Me.btnVen, "Ventas")
        '
        'btnLic
        '
        Me.btnLic.BackgroundImage = CType(resources.GetObject("btnLic.BackgroundImage"), System.Drawing.Image)
        Me.btnLic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLic.Location = New System.Drawing.Point(307, 129)
        Me.btnLic.Name = "btnLic"
        Me.btnLic.Size = New System.Drawing.Size(120, 60)
        Me.btnLic.TabIndex = 1
        Me.btnLic.Text = "Solicitud de Licencias"
        Me.ToolTip1.SetToolTip(Me.btnLic, "Solicitud de Licencias")
        '
        'btnTel
        '
        Me.btnTel.BackgroundImage = CType(resources.GetObject("btnTel.BackgroundImage"), System.Drawing.Image)
        Me.btnTel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTel.Location = New System.Drawing.Point(307, 43)
        Me.btnTel.Name = "btnTel"
        Me.btnTel.Size = New System.Drawing.Size(120, 60)
        Me.btnTel.TabIndex = 0
        Me.btnTel.Text = "Asesoria Telefónica"
        Me.ToolTip1.SetToolTip(Me.btnTel, "Asesoria Telefónica")
        '
        'chkConVer
        '
        Me.chkConVer.AutoSize = True
        Me.chkConVer.ForeColor = System.Drawing.Color.Red
        Me.chkConVer.Location = New System.Drawing.Point(136, 360)
        Me.chkConVer.Name = "chkConVer"
        Me.chkConVer.Size = New System.Drawing.Size(200, 17)
        Me.chkConVer.TabIndex = 60
        Me.chkConVer.Text = "Consultar actualizaciones al software"
        Me.ToolTip1.SetToolTip(Me.chkConVer, "Habilite y de clic en el sistema que desea consultar")
        Me.chkConVer.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(317, 405)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 13)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Uso interno de Zentrix Soft"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(8, 396)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 206
        Me.PicLogo.TabStop = False
        '
        'frmSis_OtrosSis
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(486, 430)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.chkConVer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSis_OtrosSis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrador Zentrix - Menú de otros sistemas"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
