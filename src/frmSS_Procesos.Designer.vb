Partial Class frmSS_Procesos
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnControlDiario As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnIngresos As System.Windows.Forms.Button
    Friend WithEvents btnCompras As System.Windows.Forms.Button
    Friend WithEvents btnInventarios As System.Windows.Forms.Button
    Friend WithEvents btnCatalogo As System.Windows.Forms.Button
    Friend WithEvents btnCancelaciones As System.Windows.Forms.Button
    Friend WithEvents btnElementos As System.Windows.Forms.Button
    Friend WithEvents btnCostos As System.Windows.Forms.Button
    Friend WithEvents btnInterfase As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAltTipCam As System.Windows.Forms.Button
    Friend WithEvents btnAltEmp As System.Windows.Forms.Button
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS_Procesos))
        Me.btnControlDiario = New System.Windows.Forms.Button()
        Me.btnIngresos = New System.Windows.Forms.Button()
        Me.btnCompras = New System.Windows.Forms.Button()
        Me.btnInventarios = New System.Windows.Forms.Button()
        Me.btnCatalogo = New System.Windows.Forms.Button()
        Me.btnCancelaciones = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnElementos = New System.Windows.Forms.Button()
        Me.btnCostos = New System.Windows.Forms.Button()
        Me.btnInterfase = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnAltTipCam = New System.Windows.Forms.Button()
        Me.btnAltEmp = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnControlDiario
        '
        Me.btnControlDiario.BackgroundImage = CType(resources.GetObject("btnControlDiario.BackgroundImage"), System.Drawing.Image)
        Me.btnControlDiario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnControlDiario.Location = New System.Drawing.Point(8, 16)
        Me.btnControlDiario.Name = "btnControlDiario"
        Me.btnControlDiario.Size = New System.Drawing.Size(104, 44)
        Me.btnControlDiario.TabIndex = 0
        Me.btnControlDiario.Text = "Control Diario"
        Me.ToolTip1.SetToolTip(Me.btnControlDiario, "Procesos de Control Diario")
        '
        'btnIngresos
        '
        Me.btnIngresos.BackgroundImage = CType(resources.GetObject("btnIngresos.BackgroundImage"), System.Drawing.Image)
        Me.btnIngresos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIngresos.Location = New System.Drawing.Point(8, 16)
        Me.btnIngresos.Name = "btnIngresos"
        Me.btnIngresos.Size = New System.Drawing.Size(104, 44)
        Me.btnIngresos.TabIndex = 1
        Me.btnIngresos.Text = " Ingresos"
        Me.ToolTip1.SetToolTip(Me.btnIngresos, "Proceso de Control de Ingresos")
        '
        'btnCompras
        '
        Me.btnCompras.BackgroundImage = CType(resources.GetObject("btnCompras.BackgroundImage"), System.Drawing.Image)
        Me.btnCompras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCompras.Location = New System.Drawing.Point(8, 62)
        Me.btnCompras.Name = "btnCompras"
        Me.btnCompras.Size = New System.Drawing.Size(104, 44)
        Me.btnCompras.TabIndex = 2
        Me.btnCompras.Text = " Compras"
        Me.ToolTip1.SetToolTip(Me.btnCompras, "Ptroceso de Control de Compras")
        '
        'btnInventarios
        '
        Me.btnInventarios.BackgroundImage = CType(resources.GetObject("btnInventarios.BackgroundImage"), System.Drawing.Image)
        Me.btnInventarios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnInventarios.Location = New System.Drawing.Point(8, 154)
        Me.btnInventarios.Name = "btnInventarios"
        Me.btnInventarios.Size = New System.Drawing.Size(104, 44)
        Me.btnInventarios.TabIndex = 3
        Me.btnInventarios.Text = " Inventarios"
        Me.ToolTip1.SetToolTip(Me.btnInventarios, "Proceso de Control de Inventarios")
        '
        'btnCatalogo
        '
        Me.btnCatalogo.BackgroundImage = CType(resources.GetObject("btnCatalogo.BackgroundImage"), System.Drawing.Image)
        Me.btnCatalogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCatalogo.Location = New System.Drawing.Point(8, 16)
        Me.btnCatalogo.Name = "btnCatalogo"
        Me.btnCatalogo.Size = New System.Drawing.Size(104, 44)
        Me.btnCatalogo.TabIndex = 5
        Me.btnCatalogo.Text = "Diseño de Catálogo de Plus"
        Me.ToolTip1.SetToolTip(Me.btnCatalogo, "La importancia de un buen Diseño del Catálogo de Plus")
        '
        'btnCancelaciones
        '
        Me.btnCancelaciones.BackgroundImage = CType(resources.GetObject("btnCancelaciones.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelaciones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancelaciones.Location = New System.Drawing.Point(8, 62)
        Me.btnCancelaciones.Name = "btnCancelaciones"
        Me.btnCancelaciones.Size = New System.Drawing.Size(104, 44)
        Me.btnCancelaciones.TabIndex = 6
        Me.btnCancelaciones.Text = "Cancelaciones"
        Me.ToolTip1.SetToolTip(Me.btnCancelaciones, "Proceso de Cancelaciones")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(344, 278)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'btnElementos
        '
        Me.btnElementos.BackgroundImage = CType(resources.GetObject("btnElementos.BackgroundImage"), System.Drawing.Image)
        Me.btnElementos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnElementos.Location = New System.Drawing.Point(6, 200)
        Me.btnElementos.Name = "btnElementos"
        Me.btnElementos.Size = New System.Drawing.Size(104, 44)
        Me.btnElementos.TabIndex = 51
        Me.btnElementos.Text = "Elementos de Operación"
        Me.ToolTip1.SetToolTip(Me.btnElementos, "Elementos de Operación")
        '
        'btnCostos
        '
        Me.btnCostos.BackgroundImage = CType(resources.GetObject("btnCostos.BackgroundImage"), System.Drawing.Image)
        Me.btnCostos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCostos.Location = New System.Drawing.Point(8, 108)
        Me.btnCostos.Name = "btnCostos"
        Me.btnCostos.Size = New System.Drawing.Size(104, 44)
        Me.btnCostos.TabIndex = 52
        Me.btnCostos.Text = " Costos"
        Me.ToolTip1.SetToolTip(Me.btnCostos, "Proceso de Control de Costos")
        '
        'btnInterfase
        '
        Me.btnInterfase.BackgroundImage = CType(resources.GetObject("btnInterfase.BackgroundImage"), System.Drawing.Image)
        Me.btnInterfase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnInterfase.Location = New System.Drawing.Point(8, 200)
        Me.btnInterfase.Name = "btnInterfase"
        Me.btnInterfase.Size = New System.Drawing.Size(104, 44)
        Me.btnInterfase.TabIndex = 53
        Me.btnInterfase.Text = "Interfase Argus"
        Me.ToolTip1.SetToolTip(Me.btnInterfase, "Proceso de la Interfase Argus")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnControlDiario)
        Me.GroupBox1.Controls.Add(Me.btnElementos)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(120, 255)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnIngresos)
        Me.GroupBox2.Controls.Add(Me.btnCompras)
        Me.GroupBox2.Controls.Add(Me.btnCostos)
        Me.GroupBox2.Controls.Add(Me.btnInventarios)
        Me.GroupBox2.Controls.Add(Me.btnInterfase)
        Me.GroupBox2.Location = New System.Drawing.Point(136, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 255)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnAltTipCam)
        Me.GroupBox3.Controls.Add(Me.btnAltEmp)
        Me.GroupBox3.Controls.Add(Me.btnCatalogo)
        Me.GroupBox3.Controls.Add(Me.btnCancelaciones)
        Me.GroupBox3.Location = New System.Drawing.Point(264, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(120, 255)
        Me.GroupBox3.TabIndex = 56
        Me.GroupBox3.TabStop = False
        '
        'btnAltTipCam
        '
        Me.btnAltTipCam.BackgroundImage = CType(resources.GetObject("btnAltTipCam.BackgroundImage"), System.Drawing.Image)
        Me.btnAltTipCam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAltTipCam.Location = New System.Drawing.Point(8, 154)
        Me.btnAltTipCam.Name = "btnAltTipCam"
        Me.btnAltTipCam.Size = New System.Drawing.Size(104, 44)
        Me.btnAltTipCam.TabIndex = 8
        Me.btnAltTipCam.Text = "Alta de Tipo de Cambio"
        Me.ToolTip1.SetToolTip(Me.btnAltTipCam, "Alta de Tipo de Cambio")
        '
        'btnAltEmp
        '
        Me.btnAltEmp.BackgroundImage = CType(resources.GetObject("btnAltEmp.BackgroundImage"), System.Drawing.Image)
        Me.btnAltEmp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAltEmp.Location = New System.Drawing.Point(8, 108)
        Me.btnAltEmp.Name = "btnAltEmp"
        Me.btnAltEmp.Size = New System.Drawing.Size(104, 44)
        Me.btnAltEmp.TabIndex = 7
        Me.btnAltEmp.Text = "Alta de Empleados"
        Me.ToolTip1.SetToolTip(Me.btnAltEmp, "Alta de Empleados")
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(8, 285)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 207
        Me.PicLogo.TabStop = False
        '
        'frmSS_Procesos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 319)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSS_Procesos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Información de Procesos de Control"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
