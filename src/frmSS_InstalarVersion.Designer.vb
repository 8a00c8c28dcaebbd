<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSS_InstalarVersion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS_InstalarVersion))
        Me.lblTit = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblDias = New System.Windows.Forms.Label
        Me.lblVerSvr = New System.Windows.Forms.Label
        Me.lblVerPc = New System.Windows.Forms.Label
        Me.lblFecSvr = New System.Windows.Forms.Label
        Me.lblFecPc = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnSi = New System.Windows.Forms.Button
        Me.btnNo = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.grdAct = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblReg = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.DocumentacionToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.InformacionToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.Erp = New MineLio.DataGridTextBoxColumnNoActiveCell
        Me.Ver = New MineLio.DataGridTextBoxColumnNoActiveCell
        Me.NomVer = New MineLio.DataGridTextBoxColumnNoActiveCell
        Me.Fec = New MineLio.DataGridTextBoxColumnNoActiveCell
        Me.Des = New MineLio.DataGridTextBoxColumnNoActiveCell
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdAct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTit
        '
        Me.lblTit.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.Location = New System.Drawing.Point(9, 13)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(671, 18)
        Me.lblTit.TabIndex = 0
        Me.lblTit.Text = "***   HAY UNA NUEVA VERSION DE SOFTWARE DISPONIBLE   ***"
        Me.lblTit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lblDias)
        Me.GroupBox1.Controls.Add(Me.lblVerSvr)
        Me.GroupBox1.Controls.Add(Me.lblVerPc)
        Me.GroupBox1.Controls.Add(Me.lblFecSvr)
        Me.GroupBox1.Controls.Add(Me.lblFecPc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(303, 80)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(207, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Fecha"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Yellow
        Me.Label11.Location = New System.Drawing.Point(127, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Versión"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(164, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "días de diferencia"
        '
        'lblDias
        '
        Me.lblDias.ForeColor = System.Drawing.Color.Red
        Me.lblDias.Location = New System.Drawing.Point(128, 59)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(37, 16)
        Me.lblDias.TabIndex = 6
        Me.lblDias.Text = "28"
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblDias, "Dias de diferencia")
        '
        'lblVerSvr
        '
        Me.lblVerSvr.Location = New System.Drawing.Point(127, 43)
        Me.lblVerSvr.Name = "lblVerSvr"
        Me.lblVerSvr.Size = New System.Drawing.Size(80, 16)
        Me.lblVerSvr.TabIndex = 5
        Me.lblVerSvr.Text = "1.0.1.10520"
        Me.lblVerSvr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblVerSvr, "Versión en servidor Jalsanix")
        '
        'lblVerPc
        '
        Me.lblVerPc.Location = New System.Drawing.Point(127, 27)
        Me.lblVerPc.Name = "lblVerPc"
        Me.lblVerPc.Size = New System.Drawing.Size(80, 16)
        Me.lblVerPc.TabIndex = 4
        Me.lblVerPc.Text = "1.0.1.10519"
        Me.lblVerPc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblVerPc, "Versión en su Pc")
        '
        'lblFecSvr
        '
        Me.lblFecSvr.Location = New System.Drawing.Point(207, 43)
        Me.lblFecSvr.Name = "lblFecSvr"
        Me.lblFecSvr.Size = New System.Drawing.Size(80, 16)
        Me.lblFecSvr.TabIndex = 3
        Me.lblFecSvr.Text = "20/09/2013"
        Me.lblFecSvr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblFecSvr, "Fecha en servidor Jalsanix")
        '
        'lblFecPc
        '
        Me.lblFecPc.Location = New System.Drawing.Point(207, 27)
        Me.lblFecPc.Name = "lblFecPc"
        Me.lblFecPc.Size = New System.Drawing.Size(80, 16)
        Me.lblFecPc.TabIndex = 2
        Me.lblFecPc.Text = "23/08/2013"
        Me.lblFecPc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblFecPc, "Fecha en su Pc")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "En servidor Jalsanix"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(9, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "En su PC"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(93, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(206, 18)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Desea actualizar el software ?"
        '
        'btnSi
        '
        Me.btnSi.BackgroundImage = CType(resources.GetObject("btnSi.BackgroundImage"), System.Drawing.Image)
        Me.btnSi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSi.Location = New System.Drawing.Point(6, 10)
        Me.btnSi.Name = "btnSi"
        Me.btnSi.Size = New System.Drawing.Size(60, 28)
        Me.btnSi.TabIndex = 9
        Me.btnSi.Text = "SI"
        Me.btnSi.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.BackgroundImage = CType(resources.GetObject("btnNo.BackgroundImage"), System.Drawing.Image)
        Me.btnNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNo.Location = New System.Drawing.Point(317, 10)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(60, 28)
        Me.btnNo.TabIndex = 10
        Me.btnNo.Text = "NO"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.btnNo)
        Me.GroupBox2.Controls.Add(Me.btnSi)
        Me.GroupBox2.Location = New System.Drawing.Point(315, 613)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(383, 42)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grdAct)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 186)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(686, 402)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'grdAct
        '
        Me.grdAct.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdAct.CaptionForeColor = System.Drawing.Color.White
        Me.grdAct.CaptionText = "ULTIMAS  ACTUALIZACIONES"
        Me.grdAct.CaptionVisible = False
        Me.grdAct.DataMember = ""
        Me.grdAct.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdAct.Location = New System.Drawing.Point(6, 12)
        Me.grdAct.Name = "grdAct"
        Me.grdAct.ReadOnly = True
        Me.grdAct.Size = New System.Drawing.Size(674, 384)
        Me.grdAct.TabIndex = 1
        Me.grdAct.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AlternatingBackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGridTableStyle1.DataGrid = Me.grdAct
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Erp, Me.Ver, Me.NomVer, Me.Fec, Me.Des})
        Me.DataGridTableStyle1.HeaderBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.Window
        Me.DataGridTableStyle1.MappingName = "tabAct"
        Me.DataGridTableStyle1.ReadOnly = True
        Me.DataGridTableStyle1.RowHeadersVisible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(15, 591)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(233, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Erp 1 = Modifica estructura de la Base de Datos"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(256, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(142, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Sólo para clientes con póliza"
        '
        'lblReg
        '
        Me.lblReg.Location = New System.Drawing.Point(661, 591)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(31, 15)
        Me.lblReg.TabIndex = 10
        Me.lblReg.Text = "999"
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Actualizaciones")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Shell_24.ico")
        Me.ImageList1.Images.SetKeyName(1, "Books 9.ico")
        Me.ImageList1.Images.SetKeyName(2, "INFO.ICO")
        Me.ImageList1.Images.SetKeyName(3, "info.gif")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblTit)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 47)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(686, 55)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Location = New System.Drawing.Point(382, 104)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(316, 80)
        Me.GroupBox5.TabIndex = 16
        Me.GroupBox5.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Soporte
        Me.PictureBox1.Location = New System.Drawing.Point(272, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 49)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(6, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "3.  Cambios de licencia Pc."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(6, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "2.  Actualizaciones al software."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(6, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "1.  Asesoría requerida."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(235, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Pregunte por nuestra póliza de asesoria, incluye:"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(12, 633)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 204
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.DocumentacionToolStripButton, Me.InformacionToolStripButton, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(710, 44)
        Me.ToolStrip1.TabIndex = 205
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'DocumentacionToolStripButton
        '
        Me.DocumentacionToolStripButton.Image = CType(resources.GetObject("DocumentacionToolStripButton.Image"), System.Drawing.Image)
        Me.DocumentacionToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DocumentacionToolStripButton.Name = "DocumentacionToolStripButton"
        Me.DocumentacionToolStripButton.Size = New System.Drawing.Size(93, 41)
        Me.DocumentacionToolStripButton.Text = "&Actualizaciones"
        Me.DocumentacionToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.DocumentacionToolStripButton.ToolTipText = "Actualizaciones"
        '
        'InformacionToolStripButton
        '
        Me.InformacionToolStripButton.Image = CType(resources.GetObject("InformacionToolStripButton.Image"), System.Drawing.Image)
        Me.InformacionToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InformacionToolStripButton.Name = "InformacionToolStripButton"
        Me.InformacionToolStripButton.Size = New System.Drawing.Size(76, 41)
        Me.InformacionToolStripButton.Text = "&Información"
        Me.InformacionToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.InformacionToolStripButton.ToolTipText = "Información de por qué es importante actualizar."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 44)
        '
        'Erp
        '
        Me.Erp.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Erp.Format = ""
        Me.Erp.FormatInfo = Nothing
        Me.Erp.HeaderText = "Erp"
        Me.Erp.MappingName = "aErp"
        Me.Erp.NullText = ""
        Me.Erp.ReadOnly = True
        Me.Erp.Width = 30
        '
        'Ver
        '
        Me.Ver.Format = ""
        Me.Ver.FormatInfo = Nothing
        Me.Ver.HeaderText = "Version"
        Me.Ver.MappingName = "aVer"
        Me.Ver.NullText = ""
        Me.Ver.ReadOnly = True
        Me.Ver.Width = 70
        '
        'NomVer
        '
        Me.NomVer.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.NomVer.Format = ""
        Me.NomVer.FormatInfo = Nothing
        Me.NomVer.HeaderText = "Sis"
        Me.NomVer.MappingName = "aNomSis"
        Me.NomVer.NullText = ""
        Me.NomVer.ReadOnly = True
        Me.NomVer.Width = 40
        '
        'Fec
        '
        Me.Fec.Format = ""
        Me.Fec.FormatInfo = Nothing
        Me.Fec.HeaderText = "Fecha"
        Me.Fec.MappingName = "aFec"
        Me.Fec.NullText = ""
        Me.Fec.ReadOnly = True
        Me.Fec.Width = 67
        '
        'Des
        '
        Me.Des.Format = ""
        Me.Des.FormatInfo = Nothing
        Me.Des.HeaderText = "Descripcion"
        Me.Des.MappingName = "aDes"
        Me.Des.NullText = ""
        Me.Des.ReadOnly = True
        Me.Des.Width = 5160
        '
        'frmSS_InstalarVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(710, 667)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSS_InstalarVersion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ACTUALIZACION DE SOFTWARE"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdAct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTit As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblVerSvr As System.Windows.Forms.Label
    Friend WithEvents lblVerPc As System.Windows.Forms.Label
    Friend WithEvents lblFecSvr As System.Windows.Forms.Label
    Friend WithEvents lblFecPc As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSi As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents grdAct As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Erp As MineLio.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ver As MineLio.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As MineLio.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Des As MineLio.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents NomVer As MineLio.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DocumentacionToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InformacionToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridTextBoxColumn1 As MineLio.DataGridTextBoxColumnNoActiveCell
End Class
