Partial Class frmSS_AutorizarEmpresa
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdLicencias As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents DataGridTextBoxColumn1 As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DataGridTextBoxColumn2 As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents sbaPrincipal As System.Windows.Forms.StatusBar
    Friend WithEvents Nada As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Conexion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Servidor As System.Windows.Forms.StatusBarPanel
    Friend WithEvents DataGridTextBoxColumn3 As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LicPc As System.Windows.Forms.StatusBarPanel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS_AutorizarEmpresa))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdLicencias = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sbaPrincipal = New System.Windows.Forms.StatusBar
        Me.Nada = New System.Windows.Forms.StatusBarPanel
        Me.Conexion = New System.Windows.Forms.StatusBarPanel
        Me.Servidor = New System.Windows.Forms.StatusBarPanel
        Me.LicPc = New System.Windows.Forms.StatusBarPanel
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.DataGridTextBoxColumn1 = New DataGridTextBoxColumnNoActiveCell
        Me.DataGridTextBoxColumn2 = New DataGridTextBoxColumnNoActiveCell
        Me.DataGridTextBoxColumn3 = New DataGridTextBoxColumnNoActiveCell
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdLicencias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Servidor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicPc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdLicencias)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(578, 434)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'grdLicencias
        '
        Me.grdLicencias.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdLicencias.CaptionForeColor = System.Drawing.Color.White
        Me.grdLicencias.CaptionVisible = False
        Me.grdLicencias.DataMember = ""
        Me.grdLicencias.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdLicencias.Location = New System.Drawing.Point(8, 16)
        Me.grdLicencias.Name = "grdLicencias"
        Me.grdLicencias.ReadOnly = True
        Me.grdLicencias.Size = New System.Drawing.Size(562, 412)
        Me.grdLicencias.TabIndex = 0
        Me.grdLicencias.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdLicencias
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "SegLicencias"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(506, 448)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(72, 32)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "&Aceptar"
        Me.ToolTip1.SetToolTip(Me.btnAceptar, "Aceptar empresa ")
        '
        'sbaPrincipal
        '
        Me.sbaPrincipal.Location = New System.Drawing.Point(0, 486)
        Me.sbaPrincipal.Name = "sbaPrincipal"
        Me.sbaPrincipal.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Nada, Me.Conexion, Me.Servidor, Me.LicPc})
        Me.sbaPrincipal.ShowPanels = True
        Me.sbaPrincipal.Size = New System.Drawing.Size(595, 22)
        Me.sbaPrincipal.TabIndex = 50
        Me.sbaPrincipal.Visible = False
        '
        'Nada
        '
        Me.Nada.Name = "Nada"
        Me.Nada.Width = 60
        '
        'Conexion
        '
        Me.Conexion.Icon = CType(resources.GetObject("Conexion.Icon"), System.Drawing.Icon)
        Me.Conexion.Name = "Conexion"
        Me.Conexion.ToolTipText = "Conexión"
        Me.Conexion.Width = 70
        '
        'Servidor
        '
        Me.Servidor.Icon = CType(resources.GetObject("Servidor.Icon"), System.Drawing.Icon)
        Me.Servidor.Name = "Servidor"
        Me.Servidor.ToolTipText = "Servidor autorizado"
        Me.Servidor.Width = 400
        '
        'LicPc
        '
        Me.LicPc.Name = "LicPc"
        Me.LicPc.ToolTipText = "Licencia Pc autorizada"
        Me.LicPc.Width = 50
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(8, 458)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 202
        Me.PicLogo.TabStop = False
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "Licencia"
        Me.DataGridTextBoxColumn1.MappingName = "SegLicencias_ClaveLicencia"
        Me.DataGridTextBoxColumn1.NullText = ""
        Me.DataGridTextBoxColumn1.ReadOnly = True
        Me.DataGridTextBoxColumn1.Width = 66
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "Empresa Autorizada"
        Me.DataGridTextBoxColumn2.MappingName = "SegLicencias_NombreFiscal"
        Me.DataGridTextBoxColumn2.NullText = ""
        Me.DataGridTextBoxColumn2.ReadOnly = True
        Me.DataGridTextBoxColumn2.Width = 265
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "Nombre comercial"
        Me.DataGridTextBoxColumn3.MappingName = "SegLicencias_NomCom"
        Me.DataGridTextBoxColumn3.NullText = ""
        Me.DataGridTextBoxColumn3.ReadOnly = True
        Me.DataGridTextBoxColumn3.Width = 215
        '
        'frmSS_AutorizarEmpresa
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(595, 508)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.sbaPrincipal)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSS_AutorizarEmpresa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADMINISTRADOR  JALSANIX - Autorizar empresa"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdLicencias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Servidor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicPc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
