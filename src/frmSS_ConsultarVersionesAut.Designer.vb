<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSS_ConsultarVersionesAut
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Clave As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents LicSie As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents LicPc As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents grdAlm As System.Windows.Forms.DataGrid
    Friend WithEvents NomSis As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Version As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fecha As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NumSis As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents LicCon As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Autsp As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents DesSis As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents txtClaveLicencia As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtClaveLicenciaPc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImprimirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InstalarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
   Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    'REQUERIDO POR EL DISEñADOR DE WINDOWS FORMS
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS_ConsultarVersionesAut))
   Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
   Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
   Me.lblTot = New System.Windows.Forms.Label()
   Me.txtClaveLicencia = New System.Windows.Forms.TextBox()
   Me.txtClaveLicenciaPc = New System.Windows.Forms.TextBox()
   Me.GroupBox1 = New System.Windows.Forms.GroupBox()
   Me.grdAlm = New System.Windows.Forms.DataGrid()
   Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
   Me.LicSie = New DataGridTextBoxColumnNoActiveCell()
   Me.LicPc = New DataGridTextBoxColumnNoActiveCell()
   Me.LicCon = New DataGridTextBoxColumnNoActiveCell()
   Me.NumSis = New DataGridTextBoxColumnNoActiveCell()
   Me.NomSis = New DataGridTextBoxColumnNoActiveCell()
   Me.DesSis = New DataGridTextBoxColumnNoActiveCell()
   Me.Version = New DataGridTextBoxColumnNoActiveCell()
   Me.Fecha = New DataGridTextBoxColumnNoActiveCell()
   Me.Autsp = New DataGridTextBoxColumnNoActiveCell()
   Me.GroupBox2 = New System.Windows.Forms.GroupBox()
   Me.PictureBox1 = New System.Windows.Forms.PictureBox()
   Me.Label2 = New System.Windows.Forms.Label()
   Me.PicLogo = New System.Windows.Forms.PictureBox()
   Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
   Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
   Me.NuevoToolStripButton = New System.Windows.Forms.ToolStripButton()
   Me.ImprimirToolStripButton = New System.Windows.Forms.ToolStripButton()
   Me.InstalarToolStripButton = New System.Windows.Forms.ToolStripButton()
   Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
   Me.GroupBox1.SuspendLayout()
   CType(Me.grdAlm, System.ComponentModel.ISupportInitialize).BeginInit()
   Me.GroupBox2.SuspendLayout()
   CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
   Me.ToolStrip1.SuspendLayout()
   Me.SuspendLayout()
   '
   'imlToolBar
   '
   Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
   Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
   Me.imlToolBar.Images.SetKeyName(0, "")
   Me.imlToolBar.Images.SetKeyName(1, "")
   Me.imlToolBar.Images.SetKeyName(2, "")
   Me.imlToolBar.Images.SetKeyName(3, "")
   Me.imlToolBar.Images.SetKeyName(4, "save.ico")
   Me.imlToolBar.Images.SetKeyName(5, "SETUP1.ICO")
   '
   'lblTot
   '
   Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
   Me.lblTot.Location = New System.Drawing.Point(594, 624)
   Me.lblTot.Name = "lblTot"
   Me.lblTot.Size = New System.Drawing.Size(50, 17)
   Me.lblTot.TabIndex = 67
   Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
   Me.ToolTip1.SetToolTip(Me.lblTot, "Total")
   '
   'txtClaveLicencia
   '
   Me.txtClaveLicencia.Location = New System.Drawing.Point(80, 12)
   Me.txtClaveLicencia.MaxLength = 12
   Me.txtClaveLicencia.Name = "txtClaveLicencia"
   Me.txtClaveLicencia.Size = New System.Drawing.Size(43, 20)
   Me.txtClaveLicencia.TabIndex = 0
   Me.txtClaveLicencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
   Me.ToolTip1.SetToolTip(Me.txtClaveLicencia, "Licencia Jalsanix")
   '
   'txtClaveLicenciaPc
   '
   Me.txtClaveLicenciaPc.Location = New System.Drawing.Point(124, 12)
   Me.txtClaveLicenciaPc.MaxLength = 12
   Me.txtClaveLicenciaPc.Name = "txtClaveLicenciaPc"
   Me.txtClaveLicenciaPc.Size = New System.Drawing.Size(43, 20)
   Me.txtClaveLicenciaPc.TabIndex = 1
   Me.txtClaveLicenciaPc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
   Me.ToolTip1.SetToolTip(Me.txtClaveLicenciaPc, "Licencia Pc")
   '
   'GroupBox1
   '
   Me.GroupBox1.Controls.Add(Me.grdAlm)
   Me.GroupBox1.Location = New System.Drawing.Point(6, 47)
   Me.GroupBox1.Name = "GroupBox1"
   Me.GroupBox1.Size = New System.Drawing.Size(649, 564)
   Me.GroupBox1.TabIndex = 66
   Me.GroupBox1.TabStop = False
   '
   'grdAlm
   '
   Me.grdAlm.BackgroundColor = System.Drawing.SystemColors.Window
   Me.grdAlm.CaptionForeColor = System.Drawing.Color.White
   Me.grdAlm.CaptionVisible = False
   Me.grdAlm.DataMember = ""
   Me.grdAlm.HeaderForeColor = System.Drawing.SystemColors.ControlText
   Me.grdAlm.Location = New System.Drawing.Point(8, 8)
   Me.grdAlm.Name = "grdAlm"
   Me.grdAlm.ReadOnly = True
   Me.grdAlm.Size = New System.Drawing.Size(628, 550)
   Me.grdAlm.TabIndex = 57
   Me.grdAlm.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
   '
   'DataGridTableStyle1
   '
   Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
   Me.DataGridTableStyle1.DataGrid = Me.grdAlm
   Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.LicSie, Me.LicPc, Me.LicCon, Me.NumSis, Me.NomSis, Me.DesSis, Me.Version, Me.Fecha, Me.Autsp})
   Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
   Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
   Me.DataGridTableStyle1.MappingName = "grdAlm"
   Me.DataGridTableStyle1.ReadOnly = True
   Me.DataGridTableStyle1.RowHeadersVisible = False
   '
   'LicSie
   '
   Me.LicSie.Alignment = System.Windows.Forms.HorizontalAlignment.Center
   Me.LicSie.Format = ""
   Me.LicSie.FormatInfo = Nothing
   Me.LicSie.HeaderText = "LicSie"
   Me.LicSie.MappingName = "aLicSie"
   Me.LicSie.NullText = ""
   Me.LicSie.ReadOnly = True
   Me.LicSie.Width = 50
   '
   'LicPc
   '
   Me.LicPc.Alignment = System.Windows.Forms.HorizontalAlignment.Center
   Me.LicPc.Format = ""
   Me.LicPc.FormatInfo = Nothing
   Me.LicPc.HeaderText = "LicPc"
   Me.LicPc.MappingName = "aLicPc"
   Me.LicPc.NullText = ""
   Me.LicPc.ReadOnly = True
   Me.LicPc.Width = 50
   '
   'LicCon
   '
   Me.LicCon.Alignment = System.Windows.Forms.HorizontalAlignment.Center
   Me.LicCon.Format = ""
   Me.LicCon.FormatInfo = Nothing
   Me.LicCon.HeaderText = "LicCon"
   Me.LicCon.MappingName = "aLicCon"
   Me.LicCon.NullText = ""
   Me.LicCon.ReadOnly = True
   Me.LicCon.Width = 50
   '
   'NumSis
   '
   Me.NumSis.Alignment = System.Windows.Forms.HorizontalAlignment.Center
   Me.NumSis.Format = ""
   Me.NumSis.FormatInfo = Nothing
   Me.NumSis.HeaderText = "Sis"
   Me.NumSis.MappingName = "aNumSis"
   Me.NumSis.NullText = ""
   Me.NumSis.ReadOnly = True
   Me.NumSis.Width = 30
   '
   'NomSis
   '
   Me.NomSis.Format = ""
   Me.NomSis.FormatInfo = Nothing
   Me.NomSis.HeaderText = "Sft"
   Me.NomSis.MappingName = "aNomSis"
   Me.NomSis.NullText = ""
   Me.NomSis.ReadOnly = True
   Me.NomSis.Width = 40
   '
   'DesSis
   '
   Me.DesSis.Format = ""
   Me.DesSis.FormatInfo = Nothing
   Me.DesSis.HeaderText = "Nombre del proyecto"
   Me.DesSis.MappingName = "aDesSis"
   Me.DesSis.NullText = ""
   Me.DesSis.ReadOnly = True
   Me.DesSis.Width = 217
   '
   'Version
   '
   Me.Version.Format = ""
   Me.Version.FormatInfo = Nothing
   Me.Version.HeaderText = "Versión"
   Me.Version.MappingName = "aVerAut"
   Me.Version.NullText = ""
   Me.Version.ReadOnly = True
   Me.Version.Width = 70
   '
   'Fecha
   '
   Me.Fecha.Alignment = System.Windows.Forms.HorizontalAlignment.Center
   Me.Fecha.Format = ""
   Me.Fecha.FormatInfo = Nothing
   Me.Fecha.HeaderText = "Fecha"
   Me.Fecha.MappingName = "aFecAut"
   Me.Fecha.NullText = ""
   Me.Fecha.Width = 70
   '
   'Autsp
   '
   Me.Autsp.Alignment = System.Windows.Forms.HorizontalAlignment.Center
   Me.Autsp.Format = ""
   Me.Autsp.FormatInfo = Nothing
   Me.Autsp.HeaderText = "Sta"
   Me.Autsp.MappingName = "aAutsp"
   Me.Autsp.NullText = ""
   Me.Autsp.ReadOnly = True
   Me.Autsp.Width = 34
   '
   'GroupBox2
   '
   Me.GroupBox2.Controls.Add(Me.PictureBox1)
   Me.GroupBox2.Controls.Add(Me.txtClaveLicenciaPc)
   Me.GroupBox2.Controls.Add(Me.Label2)
   Me.GroupBox2.Controls.Add(Me.txtClaveLicencia)
   Me.GroupBox2.Enabled = False
   Me.GroupBox2.Location = New System.Drawing.Point(401, 613)
   Me.GroupBox2.Name = "GroupBox2"
   Me.GroupBox2.Size = New System.Drawing.Size(177, 38)
   Me.GroupBox2.TabIndex = 0
   Me.GroupBox2.TabStop = False
   '
   'PictureBox1
   '
   Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
   Me.PictureBox1.Location = New System.Drawing.Point(7, 13)
   Me.PictureBox1.Name = "PictureBox1"
   Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
   Me.PictureBox1.TabIndex = 71
   Me.PictureBox1.TabStop = False
   '
   'Label2
   '
   Me.Label2.Location = New System.Drawing.Point(29, 13)
   Me.Label2.Name = "Label2"
   Me.Label2.Size = New System.Drawing.Size(48, 16)
   Me.Label2.TabIndex = 70
   Me.Label2.Text = "Licencia"
   '
   'PicLogo
   '
   Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
   Me.PicLogo.Location = New System.Drawing.Point(16, 634)
   Me.PicLogo.Name = "PicLogo"
   Me.PicLogo.Size = New System.Drawing.Size(52, 22)
   Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
   Me.PicLogo.TabIndex = 203
   Me.PicLogo.TabStop = False
   '
   'ToolStrip1
   '
   Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
   Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.NuevoToolStripButton, Me.ImprimirToolStripButton, Me.InstalarToolStripButton, Me.ToolStripSeparator4})
   Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
   Me.ToolStrip1.Name = "ToolStrip1"
   Me.ToolStrip1.Size = New System.Drawing.Size(667, 44)
   Me.ToolStrip1.TabIndex = 204
   Me.ToolStrip1.Text = "ToolStrip1"
   '
   'ToolStripSeparator3
   '
   Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
   Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
   '
   'NuevoToolStripButton
   '
   Me.NuevoToolStripButton.Image = CType(resources.GetObject("NuevoToolStripButton.Image"), System.Drawing.Image)
   Me.NuevoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
   Me.NuevoToolStripButton.Name = "NuevoToolStripButton"
   Me.NuevoToolStripButton.Size = New System.Drawing.Size(46, 41)
   Me.NuevoToolStripButton.Text = "&Nuevo"
   Me.NuevoToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
   '
   'ImprimirToolStripButton
   '
   Me.ImprimirToolStripButton.Image = CType(resources.GetObject("ImprimirToolStripButton.Image"), System.Drawing.Image)
   Me.ImprimirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
   Me.ImprimirToolStripButton.Name = "ImprimirToolStripButton"
   Me.ImprimirToolStripButton.Size = New System.Drawing.Size(57, 41)
   Me.ImprimirToolStripButton.Text = "&Imprimir"
   Me.ImprimirToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
   '
   'InstalarToolStripButton
   '
   Me.InstalarToolStripButton.Image = CType(resources.GetObject("InstalarToolStripButton.Image"), System.Drawing.Image)
   Me.InstalarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
   Me.InstalarToolStripButton.Name = "InstalarToolStripButton"
   Me.InstalarToolStripButton.Size = New System.Drawing.Size(49, 41)
   Me.InstalarToolStripButton.Text = "&Instalar"
   Me.InstalarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
   Me.InstalarToolStripButton.ToolTipText = "Instalar versión de software"
   '
   'ToolStripSeparator4
   '
   Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
   Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 44)
   '
   'frmSS_ConsultarVersionesAut
   '
   Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
   Me.ClientSize = New System.Drawing.Size(667, 668)
   Me.Controls.Add(Me.ToolStrip1)
   Me.Controls.Add(Me.PicLogo)
   Me.Controls.Add(Me.GroupBox2)
   Me.Controls.Add(Me.lblTot)
   Me.Controls.Add(Me.GroupBox1)
   Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
   Me.MaximizeBox = False
   Me.MinimizeBox = False
   Me.Name = "frmSS_ConsultarVersionesAut"
   Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
   Me.Text = "Administrador Jalsanix  - Versiones de software autorizadas"
   Me.GroupBox1.ResumeLayout(False)
   CType(Me.grdAlm, System.ComponentModel.ISupportInitialize).EndInit()
   Me.GroupBox2.ResumeLayout(False)
   Me.GroupBox2.PerformLayout()
   CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
   Me.ToolStrip1.ResumeLayout(False)
   Me.ToolStrip1.PerformLayout()
   Me.ResumeLayout(False)
   Me.PerformLayout()

  End Sub

End Class
