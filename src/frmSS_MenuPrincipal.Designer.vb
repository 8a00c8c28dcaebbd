Option Strict Off
Option Explicit On

Partial Public Class frmSS_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS_MenuPrincipal))
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnInfIDE = New System.Windows.Forms.Button
        Me.btnPOL = New System.Windows.Forms.Button
        Me.btnIDE = New System.Windows.Forms.Button
        Me.btnDot = New System.Windows.Forms.Button
        Me.btnInfDot = New System.Windows.Forms.Button
        Me.btnInfCNT = New System.Windows.Forms.Button
        Me.btnInfCHP = New System.Windows.Forms.Button
        Me.btnInfCXC = New System.Windows.Forms.Button
        Me.btnInfCXP = New System.Windows.Forms.Button
        Me.btnInfAFI = New System.Windows.Forms.Button
        Me.btnInfACT = New System.Windows.Forms.Button
        Me.btnInfNOM = New System.Windows.Forms.Button
        Me.btnInfCBA = New System.Windows.Forms.Button
        Me.btnAFI = New System.Windows.Forms.Button
        Me.btnACT = New System.Windows.Forms.Button
        Me.btnNOM = New System.Windows.Forms.Button
        Me.btnCBA = New System.Windows.Forms.Button
        Me.btnCXP = New System.Windows.Forms.Button
        Me.btnCXC = New System.Windows.Forms.Button
        Me.btnCHP = New System.Windows.Forms.Button
        Me.btnCNT = New System.Windows.Forms.Button
        Me.btnEYS = New System.Windows.Forms.Button
        Me.btnInfEYS = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnInfLis = New System.Windows.Forms.Button
        Me.btnLis = New System.Windows.Forms.Button
        Me.btnInfAud = New System.Windows.Forms.Button
        Me.btnAUD = New System.Windows.Forms.Button
        Me.btnInfPRU = New System.Windows.Forms.Button
        Me.btnInfCOM = New System.Windows.Forms.Button
        Me.btnInfORD = New System.Windows.Forms.Button
        Me.btnInfALM = New System.Windows.Forms.Button
        Me.btnInfIAR = New System.Windows.Forms.Button
        Me.btnInfPDP = New System.Windows.Forms.Button
        Me.btnInfPRE = New System.Windows.Forms.Button
        Me.btnInfANR = New System.Windows.Forms.Button
        Me.btnANR = New System.Windows.Forms.Button
        Me.btnPRE = New System.Windows.Forms.Button
        Me.btnPDP = New System.Windows.Forms.Button
        Me.btnIAR = New System.Windows.Forms.Button
        Me.btnALM = New System.Windows.Forms.Button
        Me.btnORD = New System.Windows.Forms.Button
        Me.btnCOM = New System.Windows.Forms.Button
        Me.btnPRU = New System.Windows.Forms.Button
        Me.btnFAC = New System.Windows.Forms.Button
        Me.btnSEG = New System.Windows.Forms.Button
        Me.btnInfFAC = New System.Windows.Forms.Button
        Me.btnInfSEG = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnInfCrt = New System.Windows.Forms.Button
        Me.btnCrt = New System.Windows.Forms.Button
        Me.btnRec = New System.Windows.Forms.Button
        Me.btnInfRec = New System.Windows.Forms.Button
        Me.btnInfPdv = New System.Windows.Forms.Button
        Me.btnPdv = New System.Windows.Forms.Button
        Me.btnInfAvt = New System.Windows.Forms.Button
        Me.btnAvt = New System.Windows.Forms.Button
        Me.btnInfCer = New System.Windows.Forms.Button
        Me.btnCER = New System.Windows.Forms.Button
        Me.btnInfCNR = New System.Windows.Forms.Button
        Me.btnCNR = New System.Windows.Forms.Button
        Me.btnInfPOS = New System.Windows.Forms.Button
        Me.btnInfANV = New System.Windows.Forms.Button
        Me.btnInfVIP = New System.Windows.Forms.Button
        Me.btnInfRFC = New System.Windows.Forms.Button
        Me.btnInfCSD = New System.Windows.Forms.Button
        Me.btnCSD = New System.Windows.Forms.Button
        Me.btnRFC = New System.Windows.Forms.Button
        Me.btnVIP = New System.Windows.Forms.Button
        Me.btnANV = New System.Windows.Forms.Button
        Me.btnPOS = New System.Windows.Forms.Button
        Me.btnBra = New System.Windows.Forms.Button
        Me.btnInfFBra = New System.Windows.Forms.Button
        Me.btnInfBak = New System.Windows.Forms.Button
        Me.btnVer = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkConVer = New System.Windows.Forms.CheckBox
        Me.nupMes = New System.Windows.Forms.NumericUpDown
        Me.btnUltAct = New System.Windows.Forms.Button
        Me.lblAct = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.btnBak = New System.Windows.Forms.Button
        Me.sbaPrincipal = New System.Windows.Forms.StatusBar
        Me.Licencia = New System.Windows.Forms.StatusBarPanel
        Me.Nombre = New System.Windows.Forms.StatusBarPanel
        Me.Conexion = New System.Windows.Forms.StatusBarPanel
        Me.Servidor = New System.Windows.Forms.StatusBarPanel
        Me.LicPc = New System.Windows.Forms.StatusBarPanel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.PicLogoF = New System.Windows.Forms.PictureBox
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.picLogoM = New System.Windows.Forms.PictureBox
        Me.lblVer = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.AltasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PresentacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProcesosDeControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProyectoJalsanixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConsultarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VersionesAutorizadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InstalarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualesPresentacionesYFolletosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActualizarSoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblAut = New System.Windows.Forms.Label
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nupMes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Licencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nombre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Servidor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicPc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogoM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(223, 83)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(148, 19)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 7
        Me.PictureBox11.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(156, 61)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(262, 19)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 6
        Me.PictureBox10.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.btnInfIDE)
        Me.GroupBox5.Controls.Add(Me.btnPOL)
        Me.GroupBox5.Controls.Add(Me.btnIDE)
        Me.GroupBox5.Controls.Add(Me.btnDot)
        Me.GroupBox5.Controls.Add(Me.btnInfDot)
        Me.GroupBox5.Controls.Add(Me.btnInfCNT)
        Me.GroupBox5.Controls.Add(Me.btnInfCHP)
        Me.GroupBox5.Controls.Add(Me.btnInfCXC)
        Me.GroupBox5.Controls.Add(Me.btnInfCXP)
        Me.GroupBox5.Controls.Add(Me.btnInfAFI)
        Me.GroupBox5.Controls.Add(Me.btnInfACT)
        Me.GroupBox5.Controls.Add(Me.btnInfNOM)
        Me.GroupBox5.Controls.Add(Me.btnInfCBA)
        Me.GroupBox5.Controls.Add(Me.btnAFI)
        Me.GroupBox5.Controls.Add(Me.btnACT)
        Me.GroupBox5.Controls.Add(Me.btnNOM)
        Me.GroupBox5.Controls.Add(Me.btnCBA)
        Me.GroupBox5.Controls.Add(Me.btnCXP)
        Me.GroupBox5.Controls.Add(Me.btnCXC)
        Me.GroupBox5.Controls.Add(Me.btnCHP)
        Me.GroupBox5.Controls.Add(Me.btnCNT)
        Me.GroupBox5.Controls.Add(Me.btnEYS)
        Me.GroupBox5.Controls.Add(Me.btnInfEYS)
        Me.GroupBox5.Location = New System.Drawing.Point(419, 133)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(184, 412)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ADMINISTRACION"
        Me.ToolTip1.SetToolTip(Me.GroupBox5, "Sistemas administrativos")
        '
        'btnInfIDE
        '
        Me.btnInfIDE.Image = CType(resources.GetObject("btnInfIDE.Image"), System.Drawing.Image)
        Me.btnInfIDE.Location = New System.Drawing.Point(144, 187)
        Me.btnInfIDE.Name = "btnInfIDE"
        Me.btnInfIDE.Size = New System.Drawing.Size(24, 24)
        Me.btnInfIDE.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.btnInfIDE, "Información del sistema Identificación de Depósitos")
        '
        'btnPOL
        '
        Me.btnPOL.BackgroundImage = CType(resources.GetObject("btnPOL.BackgroundImage"), System.Drawing.Image)
        Me.btnPOL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPOL.Location = New System.Drawing.Point(16, 375)
        Me.btnPOL.Name = "btnPOL"
        Me.btnPOL.Size = New System.Drawing.Size(120, 30)
        Me.btnPOL.TabIndex = 72
        Me.btnPOL.Text = "Otros Sistemas"
        Me.ToolTip1.SetToolTip(Me.btnPOL, "Otros Sistemas")
        '
        'btnIDE
        '
        Me.btnIDE.BackgroundImage = CType(resources.GetObject("btnIDE.BackgroundImage"), System.Drawing.Image)
        Me.btnIDE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIDE.Location = New System.Drawing.Point(16, 184)
        Me.btnIDE.Name = "btnIDE"
        Me.btnIDE.Size = New System.Drawing.Size(120, 30)
        Me.btnIDE.TabIndex = 81
        Me.btnIDE.Text = "Identifica depósitos"
        Me.ToolTip1.SetToolTip(Me.btnIDE, "Sistema Identificación de depósitos")
        '
        'btnDot
        '
        Me.btnDot.BackgroundImage = CType(resources.GetObject("btnDot.BackgroundImage"), System.Drawing.Image)
        Me.btnDot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDot.Location = New System.Drawing.Point(16, 344)
        Me.btnDot.Name = "btnDot"
        Me.btnDot.Size = New System.Drawing.Size(120, 30)
        Me.btnDot.TabIndex = 79
        Me.btnDot.Text = "Diot"
        Me.ToolTip1.SetToolTip(Me.btnDot, "Sistema Diot - Declaración Informativa de Operaciones con Terceros")
        '
        'btnInfDot
        '
        Me.btnInfDot.Image = CType(resources.GetObject("btnInfDot.Image"), System.Drawing.Image)
        Me.btnInfDot.Location = New System.Drawing.Point(144, 348)
        Me.btnInfDot.Name = "btnInfDot"
        Me.btnInfDot.Size = New System.Drawing.Size(24, 24)
        Me.btnInfDot.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.btnInfDot, "Información del sistema de Diot - Decaración Informativa de Operaciones con Terc" & _
                "eros")
        '
        'btnInfCNT
        '
        Me.btnInfCNT.Image = CType(resources.GetObject("btnInfCNT.Image"), System.Drawing.Image)
        Me.btnInfCNT.Location = New System.Drawing.Point(144, 28)
        Me.btnInfCNT.Name = "btnInfCNT"
        Me.btnInfCNT.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCNT.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.btnInfCNT, "Información del sistema de Contabilidad")
        '
        'btnInfCHP
        '
        Me.btnInfCHP.Image = CType(resources.GetObject("btnInfCHP.Image"), System.Drawing.Image)
        Me.btnInfCHP.Location = New System.Drawing.Point(144, 60)
        Me.btnInfCHP.Name = "btnInfCHP"
        Me.btnInfCHP.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCHP.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.btnInfCHP, "Información del sistema de Cheques Póliza")
        '
        'btnInfCXC
        '
        Me.btnInfCXC.Image = CType(resources.GetObject("btnInfCXC.Image"), System.Drawing.Image)
        Me.btnInfCXC.Location = New System.Drawing.Point(144, 92)
        Me.btnInfCXC.Name = "btnInfCXC"
        Me.btnInfCXC.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCXC.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me.btnInfCXC, "Información del sistema de Cuentas por Cobrar")
        '
        'btnInfCXP
        '
        Me.btnInfCXP.Image = CType(resources.GetObject("btnInfCXP.Image"), System.Drawing.Image)
        Me.btnInfCXP.Location = New System.Drawing.Point(144, 124)
        Me.btnInfCXP.Name = "btnInfCXP"
        Me.btnInfCXP.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCXP.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.btnInfCXP, "Información del sistema de Cuentas por Pagar")
        '
        'btnInfAFI
        '
        Me.btnInfAFI.Image = CType(resources.GetObject("btnInfAFI.Image"), System.Drawing.Image)
        Me.btnInfAFI.Location = New System.Drawing.Point(144, 284)
        Me.btnInfAFI.Name = "btnInfAFI"
        Me.btnInfAFI.Size = New System.Drawing.Size(24, 24)
        Me.btnInfAFI.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.btnInfAFI, "Información del sistema de Análisis Financiero")
        '
        'btnInfACT
        '
        Me.btnInfACT.Image = CType(resources.GetObject("btnInfACT.Image"), System.Drawing.Image)
        Me.btnInfACT.Location = New System.Drawing.Point(144, 252)
        Me.btnInfACT.Name = "btnInfACT"
        Me.btnInfACT.Size = New System.Drawing.Size(24, 24)
        Me.btnInfACT.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.btnInfACT, "Información del sistema de Depreciación de Activos Fijos")
        '
        'btnInfNOM
        '
        Me.btnInfNOM.Image = CType(resources.GetObject("btnInfNOM.Image"), System.Drawing.Image)
        Me.btnInfNOM.Location = New System.Drawing.Point(144, 220)
        Me.btnInfNOM.Name = "btnInfNOM"
        Me.btnInfNOM.Size = New System.Drawing.Size(24, 24)
        Me.btnInfNOM.TabIndex = 75
        Me.ToolTip1.SetToolTip(Me.btnInfNOM, "Información del sistema de Nómina")
        '
        'btnInfCBA
        '
        Me.btnInfCBA.Image = CType(resources.GetObject("btnInfCBA.Image"), System.Drawing.Image)
        Me.btnInfCBA.Location = New System.Drawing.Point(144, 156)
        Me.btnInfCBA.Name = "btnInfCBA"
        Me.btnInfCBA.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCBA.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.btnInfCBA, "Información del sistema de Conciliación Bancaria")
        '
        'btnAFI
        '
        Me.btnAFI.BackgroundImage = CType(resources.GetObject("btnAFI.BackgroundImage"), System.Drawing.Image)
        Me.btnAFI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAFI.Location = New System.Drawing.Point(16, 280)
        Me.btnAFI.Name = "btnAFI"
        Me.btnAFI.Size = New System.Drawing.Size(120, 30)
        Me.btnAFI.TabIndex = 27
        Me.btnAFI.Text = "Análisis financiero"
        Me.ToolTip1.SetToolTip(Me.btnAFI, "Sistema de Análisis Financiero")
        '
        'btnACT
        '
        Me.btnACT.BackgroundImage = CType(resources.GetObject("btnACT.BackgroundImage"), System.Drawing.Image)
        Me.btnACT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnACT.Location = New System.Drawing.Point(16, 248)
        Me.btnACT.Name = "btnACT"
        Me.btnACT.Size = New System.Drawing.Size(120, 30)
        Me.btnACT.TabIndex = 26
        Me.btnACT.Text = "Activos fijos"
        Me.ToolTip1.SetToolTip(Me.btnACT, "Sistema de Depreciación de Activos Fijos")
        '
        'btnNOM
        '
        Me.btnNOM.BackgroundImage = CType(resources.GetObject("btnNOM.BackgroundImage"), System.Drawing.Image)
        Me.btnNOM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNOM.Location = New System.Drawing.Point(16, 216)
        Me.btnNOM.Name = "btnNOM"
        Me.btnNOM.Size = New System.Drawing.Size(120, 30)
        Me.btnNOM.TabIndex = 25
        Me.btnNOM.Text = "Nómina"
        Me.ToolTip1.SetToolTip(Me.btnNOM, "Sistema de Nómina")
        '
        'btnCBA
        '
        Me.btnCBA.BackgroundImage = CType(resources.GetObject("btnCBA.BackgroundImage"), System.Drawing.Image)
        Me.btnCBA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCBA.Location = New System.Drawing.Point(16, 152)
        Me.btnCBA.Name = "btnCBA"
        Me.btnCBA.Size = New System.Drawing.Size(120, 30)
        Me.btnCBA.TabIndex = 24
        Me.btnCBA.Text = "Conciliación bancos"
        Me.ToolTip1.SetToolTip(Me.btnCBA, "Sistema de Conciliación Bancaria")
        '
        'btnCXP
        '
        Me.btnCXP.BackgroundImage = CType(resources.GetObject("btnCXP.BackgroundImage"), System.Drawing.Image)
        Me.btnCXP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCXP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCXP.Location = New System.Drawing.Point(16, 120)
        Me.btnCXP.Name = "btnCXP"
        Me.btnCXP.Size = New System.Drawing.Size(120, 30)
        Me.btnCXP.TabIndex = 23
        Me.btnCXP.Text = "Cuentas por pagar"
        Me.ToolTip1.SetToolTip(Me.btnCXP, "Sistema de Cuentas por Pagar")
        '
        'btnCXC
        '
        Me.btnCXC.BackgroundImage = CType(resources.GetObject("btnCXC.BackgroundImage"), System.Drawing.Image)
        Me.btnCXC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCXC.Location = New System.Drawing.Point(16, 88)
        Me.btnCXC.Name = "btnCXC"
        Me.btnCXC.Size = New System.Drawing.Size(120, 30)
        Me.btnCXC.TabIndex = 22
        Me.btnCXC.Text = "Cuentas por cobrar"
        Me.ToolTip1.SetToolTip(Me.btnCXC, "Sistema de Cuentas por Cobrar")
        '
        'btnCHP
        '
        Me.btnCHP.BackgroundImage = CType(resources.GetObject("btnCHP.BackgroundImage"), System.Drawing.Image)
        Me.btnCHP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCHP.Location = New System.Drawing.Point(16, 56)
        Me.btnCHP.Name = "btnCHP"
        Me.btnCHP.Size = New System.Drawing.Size(120, 30)
        Me.btnCHP.TabIndex = 21
        Me.btnCHP.Text = "Cheques póliza"
        Me.ToolTip1.SetToolTip(Me.btnCHP, "Sistema de Cheques Póliza")
        '
        'btnCNT
        '
        Me.btnCNT.BackColor = System.Drawing.Color.Transparent
        Me.btnCNT.BackgroundImage = CType(resources.GetObject("btnCNT.BackgroundImage"), System.Drawing.Image)
        Me.btnCNT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCNT.Location = New System.Drawing.Point(16, 24)
        Me.btnCNT.Name = "btnCNT"
        Me.btnCNT.Size = New System.Drawing.Size(120, 30)
        Me.btnCNT.TabIndex = 20
        Me.btnCNT.Text = "Contabilidad"
        Me.ToolTip1.SetToolTip(Me.btnCNT, "Sistema de Contabilidad")
        Me.btnCNT.UseVisualStyleBackColor = False
        '
        'btnEYS
        '
        Me.btnEYS.BackgroundImage = CType(resources.GetObject("btnEYS.BackgroundImage"), System.Drawing.Image)
        Me.btnEYS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEYS.Location = New System.Drawing.Point(16, 312)
        Me.btnEYS.Name = "btnEYS"
        Me.btnEYS.Size = New System.Drawing.Size(120, 30)
        Me.btnEYS.TabIndex = 28
        Me.btnEYS.Text = "Entradas y Salidas"
        Me.ToolTip1.SetToolTip(Me.btnEYS, "Sistema de Entradas y Salidas")
        '
        'btnInfEYS
        '
        Me.btnInfEYS.Image = CType(resources.GetObject("btnInfEYS.Image"), System.Drawing.Image)
        Me.btnInfEYS.Location = New System.Drawing.Point(144, 316)
        Me.btnInfEYS.Name = "btnInfEYS"
        Me.btnInfEYS.Size = New System.Drawing.Size(24, 24)
        Me.btnInfEYS.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.btnInfEYS, "Información del sistema de Entradas y Salidas")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnInfLis)
        Me.GroupBox2.Controls.Add(Me.btnLis)
        Me.GroupBox2.Controls.Add(Me.btnInfAud)
        Me.GroupBox2.Controls.Add(Me.btnAUD)
        Me.GroupBox2.Controls.Add(Me.btnInfPRU)
        Me.GroupBox2.Controls.Add(Me.btnInfCOM)
        Me.GroupBox2.Controls.Add(Me.btnInfORD)
        Me.GroupBox2.Controls.Add(Me.btnInfALM)
        Me.GroupBox2.Controls.Add(Me.btnInfIAR)
        Me.GroupBox2.Controls.Add(Me.btnInfPDP)
        Me.GroupBox2.Controls.Add(Me.btnInfPRE)
        Me.GroupBox2.Controls.Add(Me.btnInfANR)
        Me.GroupBox2.Controls.Add(Me.btnANR)
        Me.GroupBox2.Controls.Add(Me.btnPRE)
        Me.GroupBox2.Controls.Add(Me.btnPDP)
        Me.GroupBox2.Controls.Add(Me.btnIAR)
        Me.GroupBox2.Controls.Add(Me.btnALM)
        Me.GroupBox2.Controls.Add(Me.btnORD)
        Me.GroupBox2.Controls.Add(Me.btnCOM)
        Me.GroupBox2.Controls.Add(Me.btnPRU)
        Me.GroupBox2.Controls.Add(Me.btnFAC)
        Me.GroupBox2.Controls.Add(Me.btnSEG)
        Me.GroupBox2.Controls.Add(Me.btnInfFAC)
        Me.GroupBox2.Controls.Add(Me.btnInfSEG)
        Me.GroupBox2.Location = New System.Drawing.Point(214, 133)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(184, 412)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "OPERACION"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "Sistemas de operación")
        '
        'btnInfLis
        '
        Me.btnInfLis.Image = CType(resources.GetObject("btnInfLis.Image"), System.Drawing.Image)
        Me.btnInfLis.Location = New System.Drawing.Point(144, 348)
        Me.btnInfLis.Name = "btnInfLis"
        Me.btnInfLis.Size = New System.Drawing.Size(24, 24)
        Me.btnInfLis.TabIndex = 86
        Me.ToolTip1.SetToolTip(Me.btnInfLis, "Información del sistema de Auditoría de Recompensas")
        '
        'btnLis
        '
        Me.btnLis.BackgroundImage = CType(resources.GetObject("btnLis.BackgroundImage"), System.Drawing.Image)
        Me.btnLis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLis.Location = New System.Drawing.Point(16, 345)
        Me.btnLis.Name = "btnLis"
        Me.btnLis.Size = New System.Drawing.Size(120, 30)
        Me.btnLis.TabIndex = 85
        Me.btnLis.Text = "Lista de Espera"
        Me.ToolTip1.SetToolTip(Me.btnLis, "Sistema de Recompensas")
        '
        'btnInfAud
        '
        Me.btnInfAud.Image = CType(resources.GetObject("btnInfAud.Image"), System.Drawing.Image)
        Me.btnInfAud.Location = New System.Drawing.Point(144, 315)
        Me.btnInfAud.Name = "btnInfAud"
        Me.btnInfAud.Size = New System.Drawing.Size(24, 24)
        Me.btnInfAud.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.btnInfAud, "Información del sistema de Auditoría de Operación")
        '
        'btnAUD
        '
        Me.btnAUD.BackgroundImage = CType(resources.GetObject("btnAUD.BackgroundImage"), System.Drawing.Image)
        Me.btnAUD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAUD.Location = New System.Drawing.Point(16, 312)
        Me.btnAUD.Name = "btnAUD"
        Me.btnAUD.Size = New System.Drawing.Size(120, 30)
        Me.btnAUD.TabIndex = 70
        Me.btnAUD.Text = "Auditoría operación"
        Me.ToolTip1.SetToolTip(Me.btnAUD, "Sistema de Auditoría de Operación")
        '
        'btnInfPRU
        '
        Me.btnInfPRU.Image = CType(resources.GetObject("btnInfPRU.Image"), System.Drawing.Image)
        Me.btnInfPRU.Location = New System.Drawing.Point(144, 28)
        Me.btnInfPRU.Name = "btnInfPRU"
        Me.btnInfPRU.Size = New System.Drawing.Size(24, 24)
        Me.btnInfPRU.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.btnInfPRU, "Información del sistema de Costeo de Recetas")
        '
        'btnInfCOM
        '
        Me.btnInfCOM.Image = CType(resources.GetObject("btnInfCOM.Image"), System.Drawing.Image)
        Me.btnInfCOM.Location = New System.Drawing.Point(144, 92)
        Me.btnInfCOM.Name = "btnInfCOM"
        Me.btnInfCOM.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCOM.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.btnInfCOM, "Información del sistema de Compras")
        '
        'btnInfORD
        '
        Me.btnInfORD.Image = CType(resources.GetObject("btnInfORD.Image"), System.Drawing.Image)
        Me.btnInfORD.Location = New System.Drawing.Point(144, 220)
        Me.btnInfORD.Name = "btnInfORD"
        Me.btnInfORD.Size = New System.Drawing.Size(24, 24)
        Me.btnInfORD.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.btnInfORD, "Información del sistema Ordenes de Compra")
        '
        'btnInfALM
        '
        Me.btnInfALM.Image = CType(resources.GetObject("btnInfALM.Image"), System.Drawing.Image)
        Me.btnInfALM.Location = New System.Drawing.Point(144, 60)
        Me.btnInfALM.Name = "btnInfALM"
        Me.btnInfALM.Size = New System.Drawing.Size(24, 24)
        Me.btnInfALM.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.btnInfALM, "Información del sistema de Inventarios")
        '
        'btnInfIAR
        '
        Me.btnInfIAR.Image = CType(resources.GetObject("btnInfIAR.Image"), System.Drawing.Image)
        Me.btnInfIAR.Location = New System.Drawing.Point(144, 124)
        Me.btnInfIAR.Name = "btnInfIAR"
        Me.btnInfIAR.Size = New System.Drawing.Size(24, 24)
        Me.btnInfIAR.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.btnInfIAR, "Información del sistema Interfase Argus")
        '
        'btnInfPDP
        '
        Me.btnInfPDP.Image = CType(resources.GetObject("btnInfPDP.Image"), System.Drawing.Image)
        Me.btnInfPDP.Location = New System.Drawing.Point(144, 188)
        Me.btnInfPDP.Name = "btnInfPDP"
        Me.btnInfPDP.Size = New System.Drawing.Size(24, 24)
        Me.btnInfPDP.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.btnInfPDP, "Información del sistema Programación de Producción")
        '
        'btnInfPRE
        '
        Me.btnInfPRE.Image = CType(resources.GetObject("btnInfPRE.Image"), System.Drawing.Image)
        Me.btnInfPRE.Location = New System.Drawing.Point(144, 284)
        Me.btnInfPRE.Name = "btnInfPRE"
        Me.btnInfPRE.Size = New System.Drawing.Size(24, 24)
        Me.btnInfPRE.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.btnInfPRE, "Información del sistema de Presupuestos")
        '
        'btnInfANR
        '
        Me.btnInfANR.Image = CType(resources.GetObject("btnInfANR.Image"), System.Drawing.Image)
        Me.btnInfANR.Location = New System.Drawing.Point(144, 156)
        Me.btnInfANR.Name = "btnInfANR"
        Me.btnInfANR.Size = New System.Drawing.Size(24, 24)
        Me.btnInfANR.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.btnInfANR, "Información del sistema de Análisis de Rendimiento")
        '
        'btnANR
        '
        Me.btnANR.BackgroundImage = CType(resources.GetObject("btnANR.BackgroundImage"), System.Drawing.Image)
        Me.btnANR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnANR.Location = New System.Drawing.Point(16, 152)
        Me.btnANR.Name = "btnANR"
        Me.btnANR.Size = New System.Drawing.Size(120, 30)
        Me.btnANR.TabIndex = 17
        Me.btnANR.Text = "Análisis rendimiento"
        Me.ToolTip1.SetToolTip(Me.btnANR, "Sistema Análisis de Rendimiento")
        '
        'btnPRE
        '
        Me.btnPRE.BackgroundImage = CType(resources.GetObject("btnPRE.BackgroundImage"), System.Drawing.Image)
        Me.btnPRE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPRE.Location = New System.Drawing.Point(16, 280)
        Me.btnPRE.Name = "btnPRE"
        Me.btnPRE.Size = New System.Drawing.Size(120, 30)
        Me.btnPRE.TabIndex = 16
        Me.btnPRE.Text = "Presupuestos"
        Me.ToolTip1.SetToolTip(Me.btnPRE, "Sistema de Presupuestos")
        '
        'btnPDP
        '
        Me.btnPDP.BackgroundImage = CType(resources.GetObject("btnPDP.BackgroundImage"), System.Drawing.Image)
        Me.btnPDP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPDP.Location = New System.Drawing.Point(16, 184)
        Me.btnPDP.Name = "btnPDP"
        Me.btnPDP.Size = New System.Drawing.Size(120, 30)
        Me.btnPDP.TabIndex = 15
        Me.btnPDP.Text = "Prog de producción"
        Me.ToolTip1.SetToolTip(Me.btnPDP, "Sistema Programación de Producción")
        '
        'btnIAR
        '
        Me.btnIAR.BackgroundImage = CType(resources.GetObject("btnIAR.BackgroundImage"), System.Drawing.Image)
        Me.btnIAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIAR.Location = New System.Drawing.Point(16, 120)
        Me.btnIAR.Name = "btnIAR"
        Me.btnIAR.Size = New System.Drawing.Size(120, 30)
        Me.btnIAR.TabIndex = 14
        Me.btnIAR.Text = "Interfase Argus"
        Me.ToolTip1.SetToolTip(Me.btnIAR, "Sistema Interfase Argus")
        '
        'btnALM
        '
        Me.btnALM.BackgroundImage = CType(resources.GetObject("btnALM.BackgroundImage"), System.Drawing.Image)
        Me.btnALM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnALM.Location = New System.Drawing.Point(16, 56)
        Me.btnALM.Name = "btnALM"
        Me.btnALM.Size = New System.Drawing.Size(120, 30)
        Me.btnALM.TabIndex = 13
        Me.btnALM.Text = "Inventarios"
        Me.ToolTip1.SetToolTip(Me.btnALM, "Sistema de Inventarios")
        '
        'btnORD
        '
        Me.btnORD.BackgroundImage = CType(resources.GetObject("btnORD.BackgroundImage"), System.Drawing.Image)
        Me.btnORD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnORD.Location = New System.Drawing.Point(16, 216)
        Me.btnORD.Name = "btnORD"
        Me.btnORD.Size = New System.Drawing.Size(120, 30)
        Me.btnORD.TabIndex = 12
        Me.btnORD.Text = "Ordenes de compra"
        Me.ToolTip1.SetToolTip(Me.btnORD, "Sistema Ordenes de Compra")
        '
        'btnCOM
        '
        Me.btnCOM.BackgroundImage = CType(resources.GetObject("btnCOM.BackgroundImage"), System.Drawing.Image)
        Me.btnCOM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCOM.Location = New System.Drawing.Point(16, 88)
        Me.btnCOM.Name = "btnCOM"
        Me.btnCOM.Size = New System.Drawing.Size(120, 30)
        Me.btnCOM.TabIndex = 11
        Me.btnCOM.Text = "Compras"
        Me.ToolTip1.SetToolTip(Me.btnCOM, "Sistema de Compras")
        '
        'btnPRU
        '
        Me.btnPRU.BackColor = System.Drawing.Color.Transparent
        Me.btnPRU.BackgroundImage = CType(resources.GetObject("btnPRU.BackgroundImage"), System.Drawing.Image)
        Me.btnPRU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPRU.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPRU.Location = New System.Drawing.Point(16, 24)
        Me.btnPRU.Name = "btnPRU"
        Me.btnPRU.Size = New System.Drawing.Size(120, 30)
        Me.btnPRU.TabIndex = 10
        Me.btnPRU.Text = "Costos"
        Me.ToolTip1.SetToolTip(Me.btnPRU, "Sistema de Costeo de Recetas")
        Me.btnPRU.UseVisualStyleBackColor = False
        '
        'btnFAC
        '
        Me.btnFAC.BackgroundImage = CType(resources.GetObject("btnFAC.BackgroundImage"), System.Drawing.Image)
        Me.btnFAC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFAC.Location = New System.Drawing.Point(16, 248)
        Me.btnFAC.Name = "btnFAC"
        Me.btnFAC.Size = New System.Drawing.Size(120, 30)
        Me.btnFAC.TabIndex = 3
        Me.btnFAC.Text = "Facturación"
        Me.ToolTip1.SetToolTip(Me.btnFAC, "Sistema de Facturación")
        '
        'btnSEG
        '
        Me.btnSEG.BackColor = System.Drawing.Color.Transparent
        Me.btnSEG.BackgroundImage = CType(resources.GetObject("btnSEG.BackgroundImage"), System.Drawing.Image)
        Me.btnSEG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSEG.ForeColor = System.Drawing.Color.White
        Me.btnSEG.Location = New System.Drawing.Point(16, 375)
        Me.btnSEG.Name = "btnSEG"
        Me.btnSEG.Size = New System.Drawing.Size(120, 30)
        Me.btnSEG.TabIndex = 19
        Me.btnSEG.Text = "Seguridad"
        Me.ToolTip1.SetToolTip(Me.btnSEG, "Sistema de Seguridad - Sólo supervisor")
        Me.btnSEG.UseVisualStyleBackColor = False
        '
        'btnInfFAC
        '
        Me.btnInfFAC.Image = CType(resources.GetObject("btnInfFAC.Image"), System.Drawing.Image)
        Me.btnInfFAC.Location = New System.Drawing.Point(144, 252)
        Me.btnInfFAC.Name = "btnInfFAC"
        Me.btnInfFAC.Size = New System.Drawing.Size(24, 24)
        Me.btnInfFAC.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.btnInfFAC, "Información del sistema de Facturación")
        '
        'btnInfSEG
        '
        Me.btnInfSEG.Image = CType(resources.GetObject("btnInfSEG.Image"), System.Drawing.Image)
        Me.btnInfSEG.Location = New System.Drawing.Point(144, 378)
        Me.btnInfSEG.Name = "btnInfSEG"
        Me.btnInfSEG.Size = New System.Drawing.Size(24, 24)
        Me.btnInfSEG.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.btnInfSEG, "Información del sistema de Seguridad")
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btnInfCrt)
        Me.GroupBox4.Controls.Add(Me.btnCrt)
        Me.GroupBox4.Controls.Add(Me.btnRec)
        Me.GroupBox4.Controls.Add(Me.btnInfRec)
        Me.GroupBox4.Controls.Add(Me.btnInfPdv)
        Me.GroupBox4.Controls.Add(Me.btnPdv)
        Me.GroupBox4.Controls.Add(Me.btnInfAvt)
        Me.GroupBox4.Controls.Add(Me.btnAvt)
        Me.GroupBox4.Controls.Add(Me.btnInfCer)
        Me.GroupBox4.Controls.Add(Me.btnCER)
        Me.GroupBox4.Controls.Add(Me.btnInfCNR)
        Me.GroupBox4.Controls.Add(Me.btnCNR)
        Me.GroupBox4.Controls.Add(Me.btnInfPOS)
        Me.GroupBox4.Controls.Add(Me.btnInfANV)
        Me.GroupBox4.Controls.Add(Me.btnInfVIP)
        Me.GroupBox4.Controls.Add(Me.btnInfRFC)
        Me.GroupBox4.Controls.Add(Me.btnInfCSD)
        Me.GroupBox4.Controls.Add(Me.btnCSD)
        Me.GroupBox4.Controls.Add(Me.btnRFC)
        Me.GroupBox4.Controls.Add(Me.btnVIP)
        Me.GroupBox4.Controls.Add(Me.btnANV)
        Me.GroupBox4.Controls.Add(Me.btnPOS)
        Me.GroupBox4.Controls.Add(Me.btnBra)
        Me.GroupBox4.Controls.Add(Me.btnInfFBra)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 133)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(184, 412)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "VENTAS"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, "Sistemas de ventas")
        '
        'btnInfCrt
        '
        Me.btnInfCrt.Image = CType(resources.GetObject("btnInfCrt.Image"), System.Drawing.Image)
        Me.btnInfCrt.Location = New System.Drawing.Point(144, 379)
        Me.btnInfCrt.Name = "btnInfCrt"
        Me.btnInfCrt.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCrt.TabIndex = 86
        Me.ToolTip1.SetToolTip(Me.btnInfCrt, "Información del sistema de Certificados Pdv")
        '
        'btnCrt
        '
        Me.btnCrt.BackColor = System.Drawing.Color.Transparent
        Me.btnCrt.BackgroundImage = CType(resources.GetObject("btnCrt.BackgroundImage"), System.Drawing.Image)
        Me.btnCrt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCrt.Location = New System.Drawing.Point(16, 376)
        Me.btnCrt.Name = "btnCrt"
        Me.btnCrt.Size = New System.Drawing.Size(120, 30)
        Me.btnCrt.TabIndex = 85
        Me.btnCrt.Text = "Certificados Pdv"
        Me.ToolTip1.SetToolTip(Me.btnCrt, "Sistema de Certificados Pdv")
        Me.btnCrt.UseVisualStyleBackColor = False
        '
        'btnRec
        '
        Me.btnRec.BackColor = System.Drawing.Color.Transparent
        Me.btnRec.BackgroundImage = CType(resources.GetObject("btnRec.BackgroundImage"), System.Drawing.Image)
        Me.btnRec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRec.Location = New System.Drawing.Point(16, 344)
        Me.btnRec.Name = "btnRec"
        Me.btnRec.Size = New System.Drawing.Size(120, 30)
        Me.btnRec.TabIndex = 84
        Me.btnRec.Text = "Recompensas Pdv"
        Me.ToolTip1.SetToolTip(Me.btnRec, "Sistema de Recompensas Pdv")
        Me.btnRec.UseVisualStyleBackColor = False
        '
        'btnInfRec
        '
        Me.btnInfRec.Image = CType(resources.GetObject("btnInfRec.Image"), System.Drawing.Image)
        Me.btnInfRec.Location = New System.Drawing.Point(144, 348)
        Me.btnInfRec.Name = "btnInfRec"
        Me.btnInfRec.Size = New System.Drawing.Size(24, 24)
        Me.btnInfRec.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.btnInfRec, "Información del sistema de Recompensas Pdv")
        '
        'btnInfPdv
        '
        Me.btnInfPdv.Image = CType(resources.GetObject("btnInfPdv.Image"), System.Drawing.Image)
        Me.btnInfPdv.Location = New System.Drawing.Point(144, 316)
        Me.btnInfPdv.Name = "btnInfPdv"
        Me.btnInfPdv.Size = New System.Drawing.Size(24, 24)
        Me.btnInfPdv.TabIndex = 83
        Me.ToolTip1.SetToolTip(Me.btnInfPdv, "Información del sistema de Seguridad")
        '
        'btnPdv
        '
        Me.btnPdv.BackColor = System.Drawing.Color.Transparent
        Me.btnPdv.BackgroundImage = CType(resources.GetObject("btnPdv.BackgroundImage"), System.Drawing.Image)
        Me.btnPdv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPdv.Location = New System.Drawing.Point(16, 312)
        Me.btnPdv.Name = "btnPdv"
        Me.btnPdv.Size = New System.Drawing.Size(120, 30)
        Me.btnPdv.TabIndex = 82
        Me.btnPdv.Text = "Punto de Venta"
        Me.ToolTip1.SetToolTip(Me.btnPdv, "Sistema Punto de Venta Jalsanix")
        Me.btnPdv.UseVisualStyleBackColor = False
        '
        'btnInfAvt
        '
        Me.btnInfAvt.Image = CType(resources.GetObject("btnInfAvt.Image"), System.Drawing.Image)
        Me.btnInfAvt.Location = New System.Drawing.Point(144, 284)
        Me.btnInfAvt.Name = "btnInfAvt"
        Me.btnInfAvt.Size = New System.Drawing.Size(24, 24)
        Me.btnInfAvt.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.btnInfAvt, "Información del sistema Auditoría de ventas")
        '
        'btnAvt
        '
        Me.btnAvt.BackColor = System.Drawing.Color.Transparent
        Me.btnAvt.BackgroundImage = CType(resources.GetObject("btnAvt.BackgroundImage"), System.Drawing.Image)
        Me.btnAvt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAvt.Location = New System.Drawing.Point(16, 280)
        Me.btnAvt.Name = "btnAvt"
        Me.btnAvt.Size = New System.Drawing.Size(120, 30)
        Me.btnAvt.TabIndex = 60
        Me.btnAvt.Text = "Auditoría de ventas"
        Me.ToolTip1.SetToolTip(Me.btnAvt, "Sistema Auditoría de ventas")
        Me.btnAvt.UseVisualStyleBackColor = False
        '
        'btnInfCer
        '
        Me.btnInfCer.Image = CType(resources.GetObject("btnInfCer.Image"), System.Drawing.Image)
        Me.btnInfCer.Location = New System.Drawing.Point(144, 124)
        Me.btnInfCer.Name = "btnInfCer"
        Me.btnInfCer.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCer.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.btnInfCer, "Información del sistema de Certificados")
        '
        'btnCER
        '
        Me.btnCER.BackColor = System.Drawing.Color.Transparent
        Me.btnCER.BackgroundImage = CType(resources.GetObject("btnCER.BackgroundImage"), System.Drawing.Image)
        Me.btnCER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCER.Location = New System.Drawing.Point(16, 120)
        Me.btnCER.Name = "btnCER"
        Me.btnCER.Size = New System.Drawing.Size(120, 30)
        Me.btnCER.TabIndex = 8
        Me.btnCER.Text = "Certificados"
        Me.ToolTip1.SetToolTip(Me.btnCER, "Sistema de Certificados")
        Me.btnCER.UseVisualStyleBackColor = False
        '
        'btnInfCNR
        '
        Me.btnInfCNR.Image = CType(resources.GetObject("btnInfCNR.Image"), System.Drawing.Image)
        Me.btnInfCNR.Location = New System.Drawing.Point(144, 188)
        Me.btnInfCNR.Name = "btnInfCNR"
        Me.btnInfCNR.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCNR.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.btnInfCNR, "Información del sistema de comunicación remota")
        '
        'btnCNR
        '
        Me.btnCNR.BackColor = System.Drawing.Color.Transparent
        Me.btnCNR.BackgroundImage = CType(resources.GetObject("btnCNR.BackgroundImage"), System.Drawing.Image)
        Me.btnCNR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCNR.Location = New System.Drawing.Point(16, 184)
        Me.btnCNR.Name = "btnCNR"
        Me.btnCNR.Size = New System.Drawing.Size(120, 30)
        Me.btnCNR.TabIndex = 7
        Me.btnCNR.Text = "Comunic Remota"
        Me.ToolTip1.SetToolTip(Me.btnCNR, "Sistema de comunicación remota")
        Me.btnCNR.UseVisualStyleBackColor = False
        '
        'btnInfPOS
        '
        Me.btnInfPOS.Image = CType(resources.GetObject("btnInfPOS.Image"), System.Drawing.Image)
        Me.btnInfPOS.Location = New System.Drawing.Point(144, 28)
        Me.btnInfPOS.Name = "btnInfPOS"
        Me.btnInfPOS.Size = New System.Drawing.Size(24, 24)
        Me.btnInfPOS.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.btnInfPOS, "Información del sistema Ventas POS")
        '
        'btnInfANV
        '
        Me.btnInfANV.Image = CType(resources.GetObject("btnInfANV.Image"), System.Drawing.Image)
        Me.btnInfANV.Location = New System.Drawing.Point(144, 60)
        Me.btnInfANV.Name = "btnInfANV"
        Me.btnInfANV.Size = New System.Drawing.Size(24, 24)
        Me.btnInfANV.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.btnInfANV, "Información del sistema Análisis de Ventas")
        '
        'btnInfVIP
        '
        Me.btnInfVIP.Image = CType(resources.GetObject("btnInfVIP.Image"), System.Drawing.Image)
        Me.btnInfVIP.Location = New System.Drawing.Point(144, 92)
        Me.btnInfVIP.Name = "btnInfVIP"
        Me.btnInfVIP.Size = New System.Drawing.Size(24, 24)
        Me.btnInfVIP.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.btnInfVIP, "Información del sistema de Cliente Frecuente")
        '
        'btnInfRFC
        '
        Me.btnInfRFC.Image = CType(resources.GetObject("btnInfRFC.Image"), System.Drawing.Image)
        Me.btnInfRFC.Location = New System.Drawing.Point(144, 156)
        Me.btnInfRFC.Name = "btnInfRFC"
        Me.btnInfRFC.Size = New System.Drawing.Size(24, 24)
        Me.btnInfRFC.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.btnInfRFC, "Información del sistema de Facturación RFC")
        '
        'btnInfCSD
        '
        Me.btnInfCSD.Image = CType(resources.GetObject("btnInfCSD.Image"), System.Drawing.Image)
        Me.btnInfCSD.Location = New System.Drawing.Point(144, 220)
        Me.btnInfCSD.Name = "btnInfCSD"
        Me.btnInfCSD.Size = New System.Drawing.Size(24, 24)
        Me.btnInfCSD.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.btnInfCSD, "Información del sistema de Clubes Sociales y Deportivos")
        '
        'btnCSD
        '
        Me.btnCSD.BackColor = System.Drawing.Color.Transparent
        Me.btnCSD.BackgroundImage = CType(resources.GetObject("btnCSD.BackgroundImage"), System.Drawing.Image)
        Me.btnCSD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCSD.Location = New System.Drawing.Point(16, 216)
        Me.btnCSD.Name = "btnCSD"
        Me.btnCSD.Size = New System.Drawing.Size(120, 30)
        Me.btnCSD.TabIndex = 5
        Me.btnCSD.Text = "Clubes Soc y Dep"
        Me.ToolTip1.SetToolTip(Me.btnCSD, "Sistema de Clubes Sociales y Deportivos")
        Me.btnCSD.UseVisualStyleBackColor = False
        '
        'btnRFC
        '
        Me.btnRFC.BackColor = System.Drawing.Color.Transparent
        Me.btnRFC.BackgroundImage = CType(resources.GetObject("btnRFC.BackgroundImage"), System.Drawing.Image)
        Me.btnRFC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRFC.Location = New System.Drawing.Point(16, 152)
        Me.btnRFC.Name = "btnRFC"
        Me.btnRFC.Size = New System.Drawing.Size(120, 30)
        Me.btnRFC.TabIndex = 4
        Me.btnRFC.Text = "Facturación RFC"
        Me.ToolTip1.SetToolTip(Me.btnRFC, "Sistema de Facturación RFC")
        Me.btnRFC.UseVisualStyleBackColor = False
        '
        'btnVIP
        '
        Me.btnVIP.BackColor = System.Drawing.Color.Transparent
        Me.btnVIP.BackgroundImage = CType(resources.GetObject("btnVIP.BackgroundImage"), System.Drawing.Image)
        Me.btnVIP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVIP.Location = New System.Drawing.Point(16, 88)
        Me.btnVIP.Name = "btnVIP"
        Me.btnVIP.Size = New System.Drawing.Size(120, 30)
        Me.btnVIP.TabIndex = 2
        Me.btnVIP.Text = "Cliente Frecuente"
        Me.ToolTip1.SetToolTip(Me.btnVIP, "Sistema Cliente Frecuente")
        Me.btnVIP.UseVisualStyleBackColor = False
        '
        'btnANV
        '
        Me.btnANV.BackColor = System.Drawing.Color.Transparent
        Me.btnANV.BackgroundImage = CType(resources.GetObject("btnANV.BackgroundImage"), System.Drawing.Image)
        Me.btnANV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnANV.Location = New System.Drawing.Point(16, 56)
        Me.btnANV.Name = "btnANV"
        Me.btnANV.Size = New System.Drawing.Size(120, 30)
        Me.btnANV.TabIndex = 1
        Me.btnANV.Text = "Análisis de ventas"
        Me.ToolTip1.SetToolTip(Me.btnANV, "Sistema de Análisis de Ventas")
        Me.btnANV.UseVisualStyleBackColor = False
        '
        'btnPOS
        '
        Me.btnPOS.BackColor = System.Drawing.SystemColors.Control
        Me.btnPOS.BackgroundImage = CType(resources.GetObject("btnPOS.BackgroundImage"), System.Drawing.Image)
        Me.btnPOS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPOS.Location = New System.Drawing.Point(16, 24)
        Me.btnPOS.Name = "btnPOS"
        Me.btnPOS.Size = New System.Drawing.Size(120, 30)
        Me.btnPOS.TabIndex = 0
        Me.btnPOS.Text = "Ventas POS"
        Me.ToolTip1.SetToolTip(Me.btnPOS, "Sistema de Ventas POS")
        Me.btnPOS.UseVisualStyleBackColor = False
        '
        'btnBra
        '
        Me.btnBra.BackColor = System.Drawing.Color.Transparent
        Me.btnBra.BackgroundImage = CType(resources.GetObject("btnBra.BackgroundImage"), System.Drawing.Image)
        Me.btnBra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBra.Location = New System.Drawing.Point(16, 248)
        Me.btnBra.Name = "btnBra"
        Me.btnBra.Size = New System.Drawing.Size(120, 30)
        Me.btnBra.TabIndex = 9
        Me.btnBra.Text = "Brazaletes"
        Me.ToolTip1.SetToolTip(Me.btnBra, "Sistema de Brazaletes")
        Me.btnBra.UseVisualStyleBackColor = False
        '
        'btnInfFBra
        '
        Me.btnInfFBra.Image = CType(resources.GetObject("btnInfFBra.Image"), System.Drawing.Image)
        Me.btnInfFBra.Location = New System.Drawing.Point(144, 252)
        Me.btnInfFBra.Name = "btnInfFBra"
        Me.btnInfFBra.Size = New System.Drawing.Size(24, 24)
        Me.btnInfFBra.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.btnInfFBra, "Información del sistema de Declaración de Front Desk Hotelero")
        '
        'btnInfBak
        '
        Me.btnInfBak.Image = CType(resources.GetObject("btnInfBak.Image"), System.Drawing.Image)
        Me.btnInfBak.Location = New System.Drawing.Point(379, 550)
        Me.btnInfBak.Name = "btnInfBak"
        Me.btnInfBak.Size = New System.Drawing.Size(24, 24)
        Me.btnInfBak.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.btnInfBak, "Información del sistema Auditoría de ventas")
        Me.btnInfBak.Visible = False
        '
        'btnVer
        '
        Me.btnVer.Image = CType(resources.GetObject("btnVer.Image"), System.Drawing.Image)
        Me.btnVer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVer.Location = New System.Drawing.Point(264, 553)
        Me.btnVer.Name = "btnVer"
        Me.btnVer.Size = New System.Drawing.Size(80, 24)
        Me.btnVer.TabIndex = 73
        Me.btnVer.Text = "Instalar SieVer"
        Me.ToolTip1.SetToolTip(Me.btnVer, "Instalar actualizador de versiones de software SieVer")
        Me.btnVer.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'chkConVer
        '
        Me.chkConVer.AutoSize = True
        Me.chkConVer.ForeColor = System.Drawing.Color.Red
        Me.chkConVer.Location = New System.Drawing.Point(88, 20)
        Me.chkConVer.Name = "chkConVer"
        Me.chkConVer.Size = New System.Drawing.Size(55, 17)
        Me.chkConVer.TabIndex = 9
        Me.chkConVer.Text = "ActSft"
        Me.ToolTip1.SetToolTip(Me.chkConVer, "Consultar actualización:  Habilite y de clic en el sistema que desea consultar")
        Me.chkConVer.UseVisualStyleBackColor = True
        '
        'nupMes
        '
        Me.nupMes.Location = New System.Drawing.Point(42, 18)
        Me.nupMes.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.nupMes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupMes.Name = "nupMes"
        Me.nupMes.Size = New System.Drawing.Size(40, 20)
        Me.nupMes.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nupMes, "Meses de antiguedad")
        Me.nupMes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnUltAct
        '
        Me.btnUltAct.Image = CType(resources.GetObject("btnUltAct.Image"), System.Drawing.Image)
        Me.btnUltAct.Location = New System.Drawing.Point(6, 17)
        Me.btnUltAct.Name = "btnUltAct"
        Me.btnUltAct.Size = New System.Drawing.Size(30, 23)
        Me.btnUltAct.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btnUltAct, "Exhibir últimas actualizaciones de todos los proyectos")
        Me.btnUltAct.UseVisualStyleBackColor = True
        '
        'lblAct
        '
        Me.lblAct.BackColor = System.Drawing.Color.Transparent
        Me.lblAct.ForeColor = System.Drawing.Color.Red
        Me.lblAct.Location = New System.Drawing.Point(568, 563)
        Me.lblAct.Name = "lblAct"
        Me.lblAct.Size = New System.Drawing.Size(32, 13)
        Me.lblAct.TabIndex = 136
        Me.lblAct.Text = "Si"
        Me.lblAct.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblAct, "Preguntar por empresas")
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Location = New System.Drawing.Point(568, 579)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 34
        Me.PictureBox7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox7, "Preguntar por empresas")
        '
        'btnBak
        '
        Me.btnBak.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBak.Location = New System.Drawing.Point(345, 551)
        Me.btnBak.Name = "btnBak"
        Me.btnBak.Size = New System.Drawing.Size(32, 24)
        Me.btnBak.TabIndex = 80
        Me.btnBak.Text = "Bak"
        Me.ToolTip1.SetToolTip(Me.btnBak, "Sistema Bak - Respaldos")
        Me.btnBak.Visible = False
        '
        'sbaPrincipal
        '
        Me.sbaPrincipal.Location = New System.Drawing.Point(0, 615)
        Me.sbaPrincipal.Name = "sbaPrincipal"
        Me.sbaPrincipal.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Licencia, Me.Nombre, Me.Conexion, Me.Servidor, Me.LicPc})
        Me.sbaPrincipal.ShowPanels = True
        Me.sbaPrincipal.Size = New System.Drawing.Size(613, 22)
        Me.sbaPrincipal.TabIndex = 26
        Me.sbaPrincipal.Visible = False
        '
        'Licencia
        '
        Me.Licencia.Icon = CType(resources.GetObject("Licencia.Icon"), System.Drawing.Icon)
        Me.Licencia.Name = "Licencia"
        Me.Licencia.ToolTipText = "Licencia autorizada"
        Me.Licencia.Width = 65
        '
        'Nombre
        '
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ToolTipText = "Empresa autorizada"
        Me.Nombre.Width = 310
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
        Me.Servidor.Width = 205
        '
        'LicPc
        '
        Me.LicPc.Name = "LicPc"
        Me.LicPc.ToolTipText = "Licencia Pc autorizada"
        Me.LicPc.Width = 50
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "AdobeReader.ico")
        Me.ImageList1.Images.SetKeyName(11, "Books 9.ico")
        Me.ImageList1.Images.SetKeyName(12, "Service3.png")
        Me.ImageList1.Images.SetKeyName(13, "ATLDLG.ico")
        Me.ImageList1.Images.SetKeyName(14, "SistemasJalsanix.jpg")
        Me.ImageList1.Images.SetKeyName(15, "jalsanix6-2.jpg")
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.nupMes)
        Me.GroupBox7.Controls.Add(Me.chkConVer)
        Me.GroupBox7.Controls.Add(Me.btnUltAct)
        Me.GroupBox7.Location = New System.Drawing.Point(395, 580)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(21, 21)
        Me.GroupBox7.TabIndex = 135
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Actualizaciones"
        Me.GroupBox7.Visible = False
        '
        'PicLogoF
        '
        Me.PicLogoF.Image = CType(resources.GetObject("PicLogoF.Image"), System.Drawing.Image)
        Me.PicLogoF.Location = New System.Drawing.Point(234, 556)
        Me.PicLogoF.Name = "PicLogoF"
        Me.PicLogoF.Size = New System.Drawing.Size(24, 19)
        Me.PicLogoF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoF.TabIndex = 12
        Me.PicLogoF.TabStop = False
        Me.PicLogoF.Visible = False
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(204, 556)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(25, 19)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 11
        Me.PicLogo.TabStop = False
        Me.PicLogo.Visible = False
        '
        'picLogoM
        '
        Me.picLogoM.BackColor = System.Drawing.Color.Transparent
        Me.picLogoM.BackgroundImage = CType(resources.GetObject("picLogoM.BackgroundImage"), System.Drawing.Image)
        Me.picLogoM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLogoM.Location = New System.Drawing.Point(20, 556)
        Me.picLogoM.Name = "picLogoM"
        Me.picLogoM.Size = New System.Drawing.Size(168, 62)
        Me.picLogoM.TabIndex = 149
        Me.picLogoM.TabStop = False
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.BackColor = System.Drawing.Color.Transparent
        Me.lblVer.Font = New System.Drawing.Font("Roboto", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVer.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblVer.Location = New System.Drawing.Point(243, 594)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(144, 18)
        Me.lblVer.TabIndex = 150
        Me.lblVer.Text = "Versión  1.1.2.10501"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltasToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(613, 27)
        Me.MenuStrip1.TabIndex = 151
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AltasToolStripMenuItem
        '
        Me.AltasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PresentacionesToolStripMenuItem, Me.ConsultarToolStripMenuItem, Me.InstalarToolStripMenuItem, Me.ToolStripMenuItem1, Me.AcercaDeToolStripMenuItem})
        Me.AltasToolStripMenuItem.Image = CType(resources.GetObject("AltasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AltasToolStripMenuItem.Name = "AltasToolStripMenuItem"
        Me.AltasToolStripMenuItem.Size = New System.Drawing.Size(73, 23)
        Me.AltasToolStripMenuItem.Text = "&Menú"
        '
        'PresentacionesToolStripMenuItem
        '
        Me.PresentacionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcesosDeControlToolStripMenuItem, Me.ProyectoJalsanixToolStripMenuItem})
        Me.PresentacionesToolStripMenuItem.Image = CType(resources.GetObject("PresentacionesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PresentacionesToolStripMenuItem.Name = "PresentacionesToolStripMenuItem"
        Me.PresentacionesToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.PresentacionesToolStripMenuItem.Text = "&Presentaciones"
        '
        'ProcesosDeControlToolStripMenuItem
        '
        Me.ProcesosDeControlToolStripMenuItem.Image = CType(resources.GetObject("ProcesosDeControlToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProcesosDeControlToolStripMenuItem.Name = "ProcesosDeControlToolStripMenuItem"
        Me.ProcesosDeControlToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.ProcesosDeControlToolStripMenuItem.Text = "&Procesos de control"
        '
        'ProyectoJalsanixToolStripMenuItem
        '
        Me.ProyectoJalsanixToolStripMenuItem.Image = CType(resources.GetObject("ProyectoJalsanixToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProyectoJalsanixToolStripMenuItem.Name = "ProyectoJalsanixToolStripMenuItem"
        Me.ProyectoJalsanixToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.ProyectoJalsanixToolStripMenuItem.Text = "Proyecto &Jalsanix ERP"
        '
        'ConsultarToolStripMenuItem
        '
        Me.ConsultarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionesAutorizadasToolStripMenuItem, Me.ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem})
        Me.ConsultarToolStripMenuItem.Image = CType(resources.GetObject("ConsultarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConsultarToolStripMenuItem.Name = "ConsultarToolStripMenuItem"
        Me.ConsultarToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.ConsultarToolStripMenuItem.Text = "&Consultar"
        '
        'VersionesAutorizadasToolStripMenuItem
        '
        Me.VersionesAutorizadasToolStripMenuItem.Image = CType(resources.GetObject("VersionesAutorizadasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VersionesAutorizadasToolStripMenuItem.Name = "VersionesAutorizadasToolStripMenuItem"
        Me.VersionesAutorizadasToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.VersionesAutorizadasToolStripMenuItem.Text = "&Versiones autorizadas"
        '
        'ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem
        '
        Me.ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem.Image = CType(resources.GetObject("ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem.Name = "ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem"
        Me.ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem.Size = New System.Drawing.Size(321, 24)
        Me.ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem.Text = "&Actualizaciones del Administrador Jalsanix"
        '
        'InstalarToolStripMenuItem
        '
        Me.InstalarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualesPresentacionesYFolletosToolStripMenuItem, Me.InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem, Me.ActualizarSoftwareToolStripMenuItem})
        Me.InstalarToolStripMenuItem.Image = CType(resources.GetObject("InstalarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InstalarToolStripMenuItem.Name = "InstalarToolStripMenuItem"
        Me.InstalarToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.InstalarToolStripMenuItem.Text = "&Instalar"
        '
        'ManualesPresentacionesYFolletosToolStripMenuItem
        '
        Me.ManualesPresentacionesYFolletosToolStripMenuItem.Name = "ManualesPresentacionesYFolletosToolStripMenuItem"
        Me.ManualesPresentacionesYFolletosToolStripMenuItem.Size = New System.Drawing.Size(307, 24)
        Me.ManualesPresentacionesYFolletosToolStripMenuItem.Text = "&Manuales, presentaciones y folletos"
        Me.ManualesPresentacionesYFolletosToolStripMenuItem.Visible = False
        '
        'InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem
        '
        Me.InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem.Name = "InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem"
        Me.InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem.Size = New System.Drawing.Size(307, 24)
        Me.InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem.Text = "&Utilerias de BD Sql y Autoriza Licencia"
        '
        'ActualizarSoftwareToolStripMenuItem
        '
        Me.ActualizarSoftwareToolStripMenuItem.Name = "ActualizarSoftwareToolStripMenuItem"
        Me.ActualizarSoftwareToolStripMenuItem.Size = New System.Drawing.Size(307, 24)
        Me.ActualizarSoftwareToolStripMenuItem.Text = "&Actualizar software"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(166, 6)
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Image = CType(resources.GetObject("AcercaDeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(169, 24)
        Me.AcercaDeToolStripMenuItem.Text = "&Acerca De"
        '
        'lblAut
        '
        Me.lblAut.BackColor = System.Drawing.Color.Transparent
        Me.lblAut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblAut.Location = New System.Drawing.Point(20, 615)
        Me.lblAut.Name = "lblAut"
        Me.lblAut.Size = New System.Drawing.Size(583, 23)
        Me.lblAut.TabIndex = 152
        Me.lblAut.Text = "000999  EMPRESA EJEMPLO SA DE CV"
        Me.lblAut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblAut, "Licencia autorizada")
        '
        'frmSS_MenuPrincipal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(613, 637)
        Me.Controls.Add(Me.lblAut)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.picLogoM)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnBak)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblAct)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnInfBak)
        Me.Controls.Add(Me.PicLogoF)
        Me.Controls.Add(Me.btnVer)
        Me.Controls.Add(Me.sbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.PictureBox7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSS_MenuPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADMINISTRADOR  JALSANIX"
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.nupMes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Licencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nombre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Servidor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicPc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogoM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
