<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSS_Manuales
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbManVta As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPreVta As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnConManVta As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbManOpe As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreVta As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnConManAdm As System.Windows.Forms.Button
    Friend WithEvents cmbManAdm As System.Windows.Forms.ComboBox
    Friend WithEvents btnConManOpe As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreAdm As System.Windows.Forms.Button
    Friend WithEvents cmbPreAdm As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreOpe As System.Windows.Forms.Button
    Friend WithEvents cmbPreOpe As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreSolErp As System.Windows.Forms.Button
    Friend WithEvents cmbPreSolErp As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreProCon As System.Windows.Forms.Button
    Friend WithEvents cmbPreProCon As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFolVar As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFolOtr As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFolAdm As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFolOpe As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFolVta As System.Windows.Forms.ComboBox
    Friend WithEvents btnConFolVar As System.Windows.Forms.Button
    Friend WithEvents btnConFolOtr As System.Windows.Forms.Button
    Friend WithEvents btnConFolAdm As System.Windows.Forms.Button
    Friend WithEvents btnConFolOpe As System.Windows.Forms.Button
    Friend WithEvents btnConFolVta As System.Windows.Forms.Button
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFolErp As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbManPos As System.Windows.Forms.ComboBox
    Friend WithEvents btnConManPos As System.Windows.Forms.Button
    Friend WithEvents chkAct As System.Windows.Forms.CheckBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EscucharToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents InstalarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnConFolSolErp As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSS_Manuales))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.cmbManPos = New System.Windows.Forms.ComboBox()
        Me.btnConManPos = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnConManAdm = New System.Windows.Forms.Button()
        Me.cmbManAdm = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnConManOpe = New System.Windows.Forms.Button()
        Me.cmbManOpe = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmbManVta = New System.Windows.Forms.ComboBox()
        Me.btnConManVta = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbPreVta = New System.Windows.Forms.ComboBox()
        Me.btnPreVta = New System.Windows.Forms.Button()
        Me.cmbPreAdm = New System.Windows.Forms.ComboBox()
        Me.cmbPreOpe = New System.Windows.Forms.ComboBox()
        Me.btnPreOpe = New System.Windows.Forms.Button()
        Me.btnPreAdm = New System.Windows.Forms.Button()
        Me.btnPreProCon = New System.Windows.Forms.Button()
        Me.cmbPreProCon = New System.Windows.Forms.ComboBox()
        Me.btnPreSolErp = New System.Windows.Forms.Button()
        Me.cmbPreSolErp = New System.Windows.Forms.ComboBox()
        Me.cmbFolVar = New System.Windows.Forms.ComboBox()
        Me.cmbFolOtr = New System.Windows.Forms.ComboBox()
        Me.cmbFolAdm = New System.Windows.Forms.ComboBox()
        Me.cmbFolOpe = New System.Windows.Forms.ComboBox()
        Me.cmbFolVta = New System.Windows.Forms.ComboBox()
        Me.btnConFolVta = New System.Windows.Forms.Button()
        Me.btnConFolOpe = New System.Windows.Forms.Button()
        Me.btnConFolAdm = New System.Windows.Forms.Button()
        Me.btnConFolOtr = New System.Windows.Forms.Button()
        Me.btnConFolVar = New System.Windows.Forms.Button()
        Me.cmbFolErp = New System.Windows.Forms.ComboBox()
        Me.btnConFolSolErp = New System.Windows.Forms.Button()
        Me.chkAct = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EscucharToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.InstalarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox18)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(324, 258)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MANUALES"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.cmbManPos)
        Me.GroupBox18.Controls.Add(Me.btnConManPos)
        Me.GroupBox18.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(307, 51)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Punto de Venta"
        '
        'cmbManPos
        '
        Me.cmbManPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManPos.Items.AddRange(New Object() {"Administrador de mesas", "Asignar adjetivos a cuentas", "Certificados", "Comisión bancaria", "Consultar catálogo de Skus", "Corresponsal cambiario", "Guia rápida para operar punto de venta", "Imprimir código de barras en nota", "Interfase Front Desk", "Mantenimiento remoto", "Menú del día", "Plu de tiempo", "Plus de números", "Recompensas", "Servidor de respaldo espejo", "Uso de macros", "Video remotos", "Punto de venta Jalsanix"})
        Me.cmbManPos.Location = New System.Drawing.Point(6, 19)
        Me.cmbManPos.Name = "cmbManPos"
        Me.cmbManPos.Size = New System.Drawing.Size(251, 21)
        Me.cmbManPos.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbManPos, "Seleccionar Manual")
        '
        'btnConManPos
        '
        Me.btnConManPos.Image = CType(resources.GetObject("btnConManPos.Image"), System.Drawing.Image)
        Me.btnConManPos.Location = New System.Drawing.Point(263, 12)
        Me.btnConManPos.Name = "btnConManPos"
        Me.btnConManPos.Size = New System.Drawing.Size(34, 33)
        Me.btnConManPos.TabIndex = 57
        Me.btnConManPos.Text = "1"
        Me.ToolTip1.SetToolTip(Me.btnConManPos, "Consultar Manual")
        Me.btnConManPos.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnConManAdm)
        Me.GroupBox6.Controls.Add(Me.cmbManAdm)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 193)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(307, 51)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Administración"
        '
        'btnConManAdm
        '
        Me.btnConManAdm.Image = CType(resources.GetObject("btnConManAdm.Image"), System.Drawing.Image)
        Me.btnConManAdm.Location = New System.Drawing.Point(263, 12)
        Me.btnConManAdm.Name = "btnConManAdm"
        Me.btnConManAdm.Size = New System.Drawing.Size(34, 33)
        Me.btnConManAdm.TabIndex = 59
        Me.btnConManAdm.Text = "1"
        Me.ToolTip1.SetToolTip(Me.btnConManAdm, "Consultar Manual")
        Me.btnConManAdm.UseVisualStyleBackColor = True
        '
        'cmbManAdm
        '
        Me.cmbManAdm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManAdm.Items.AddRange(New Object() {"Activos Fijos", "Análisis Financiero", "Cheques Póliza", "Conciliación Bancaria", "Contabilidad", "Cuentas por Cobrar", "Cuentas Por Pagar", "Diot", "Entradas y Salidas", "Nómina", "Seguridad"})
        Me.cmbManAdm.Location = New System.Drawing.Point(6, 19)
        Me.cmbManAdm.Name = "cmbManAdm"
        Me.cmbManAdm.Size = New System.Drawing.Size(251, 21)
        Me.cmbManAdm.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbManAdm, "Seleccionar Manual")
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnConManOpe)
        Me.GroupBox5.Controls.Add(Me.cmbManOpe)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 136)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(309, 51)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Operación"
        '
        'btnConManOpe
        '
        Me.btnConManOpe.Image = CType(resources.GetObject("btnConManOpe.Image"), System.Drawing.Image)
        Me.btnConManOpe.Location = New System.Drawing.Point(265, 12)
        Me.btnConManOpe.Name = "btnConManOpe"
        Me.btnConManOpe.Size = New System.Drawing.Size(34, 33)
        Me.btnConManOpe.TabIndex = 59
        Me.btnConManOpe.Text = "1"
        Me.ToolTip1.SetToolTip(Me.btnConManOpe, "Consultar Manual")
        Me.btnConManOpe.UseVisualStyleBackColor = True
        '
        'cmbManOpe
        '
        Me.cmbManOpe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManOpe.Items.AddRange(New Object() {"Análisis de Rendimiento", "Auditoría de Operación", "Compras", "Costos", "Facturación  ", "Interfase Argus", "Inventarios", "Ordenes de Compra", "Presupuestos", "Programación de Producción"})
        Me.cmbManOpe.Location = New System.Drawing.Point(6, 19)
        Me.cmbManOpe.Name = "cmbManOpe"
        Me.cmbManOpe.Size = New System.Drawing.Size(251, 21)
        Me.cmbManOpe.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbManOpe, "Seleccionar Manual")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbManVta)
        Me.GroupBox4.Controls.Add(Me.btnConManVta)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 77)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(307, 51)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ventas"
        '
        'cmbManVta
        '
        Me.cmbManVta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManVta.Items.AddRange(New Object() {"Análisis de Ventas", "Auditoría de Ventas", "Certificados", "Cliente Frecuente", "Clubes Sociales y Deportivos", "Comunicación Remota", "Facturación Rfc", "Punto de Venta Jalsanix", "Ventas Pos"})
        Me.cmbManVta.Location = New System.Drawing.Point(6, 19)
        Me.cmbManVta.Name = "cmbManVta"
        Me.cmbManVta.Size = New System.Drawing.Size(251, 21)
        Me.cmbManVta.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbManVta, "Seleccionar Manual")
        '
        'btnConManVta
        '
        Me.btnConManVta.Image = CType(resources.GetObject("btnConManVta.Image"), System.Drawing.Image)
        Me.btnConManVta.Location = New System.Drawing.Point(263, 12)
        Me.btnConManVta.Name = "btnConManVta"
        Me.btnConManVta.Size = New System.Drawing.Size(34, 33)
        Me.btnConManVta.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnConManVta, "Consultar Manual")
        Me.btnConManVta.UseVisualStyleBackColor = True
        '
        'cmbPreVta
        '
        Me.cmbPreVta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreVta.Items.AddRange(New Object() {"Análisis de Ventas", "Auditoría de Ventas", "Certificados", "Cliente Frecuente", "Clubes Sociales y Deportivos", "Comunicación Remota", "Facturación Rfc", "Punto de Venta Jalsanix", "Ventas Pos"})
        Me.cmbPreVta.Location = New System.Drawing.Point(4, 19)
        Me.cmbPreVta.Name = "cmbPreVta"
        Me.cmbPreVta.Size = New System.Drawing.Size(259, 21)
        Me.cmbPreVta.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbPreVta, "Seleccionar Presentación")
        '
        'btnPreVta
        '
        Me.btnPreVta.Image = CType(resources.GetObject("btnPreVta.Image"), System.Drawing.Image)
        Me.btnPreVta.Location = New System.Drawing.Point(269, 12)
        Me.btnPreVta.Name = "btnPreVta"
        Me.btnPreVta.Size = New System.Drawing.Size(34, 33)
        Me.btnPreVta.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnPreVta, "Exhibir presentación")
        Me.btnPreVta.UseVisualStyleBackColor = True
        '
        'cmbPreAdm
        '
        Me.cmbPreAdm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreAdm.Items.AddRange(New Object() {"Activos Fijos", "Análisis Financiero", "Cheques Póliza", "Conciliación Bancaria", "Contabilidad", "Cuentas por Cobrar", "Cuentas Por Pagar", "Diot", "Entradas y Salidas", "Nómina", "Seguridad"})
        Me.cmbPreAdm.Location = New System.Drawing.Point(6, 19)
        Me.cmbPreAdm.Name = "cmbPreAdm"
        Me.cmbPreAdm.Size = New System.Drawing.Size(259, 21)
        Me.cmbPreAdm.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbPreAdm, "Seleccionar Manual")
        '
        'cmbPreOpe
        '
        Me.cmbPreOpe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreOpe.Items.AddRange(New Object() {"Análisis de Rendimiento", "Auditoría de Operación", "Compras", "Costos", "Facturación  ", "Interfase Argus", "Inventarios", "Ordenes de Compra", "Presupuestos", "Programación de Producción"})
        Me.cmbPreOpe.Location = New System.Drawing.Point(6, 19)
        Me.cmbPreOpe.Name = "cmbPreOpe"
        Me.cmbPreOpe.Size = New System.Drawing.Size(259, 21)
        Me.cmbPreOpe.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbPreOpe, "Seleccionar Manual")
        '
        'btnPreOpe
        '
        Me.btnPreOpe.Image = CType(resources.GetObject("btnPreOpe.Image"), System.Drawing.Image)
        Me.btnPreOpe.Location = New System.Drawing.Point(272, 12)
        Me.btnPreOpe.Name = "btnPreOpe"
        Me.btnPreOpe.Size = New System.Drawing.Size(34, 33)
        Me.btnPreOpe.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnPreOpe, "Exhibir presentación")
        Me.btnPreOpe.UseVisualStyleBackColor = True
        '
        'btnPreAdm
        '
        Me.btnPreAdm.Image = CType(resources.GetObject("btnPreAdm.Image"), System.Drawing.Image)
        Me.btnPreAdm.Location = New System.Drawing.Point(269, 12)
        Me.btnPreAdm.Name = "btnPreAdm"
        Me.btnPreAdm.Size = New System.Drawing.Size(34, 33)
        Me.btnPreAdm.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnPreAdm, "Exhibir presentación")
        Me.btnPreAdm.UseVisualStyleBackColor = True
        '
        'btnPreProCon
        '
        Me.btnPreProCon.Image = CType(resources.GetObject("btnPreProCon.Image"), System.Drawing.Image)
        Me.btnPreProCon.Location = New System.Drawing.Point(269, 12)
        Me.btnPreProCon.Name = "btnPreProCon"
        Me.btnPreProCon.Size = New System.Drawing.Size(34, 33)
        Me.btnPreProCon.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnPreProCon, "Exhibir presentación")
        Me.btnPreProCon.UseVisualStyleBackColor = True
        '
        'cmbPreProCon
        '
        Me.cmbPreProCon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreProCon.Items.AddRange(New Object() {"Control de compras", "Control de cancelaciones", "Control de costos", "Control de ingresos", "Control de inventarios", "Control diario", "Diseño de catálogo de plus", "Elementos de operación", "Interfase Argus", "Alta de empleados", "Alta de tipo de cambio"})
        Me.cmbPreProCon.Location = New System.Drawing.Point(6, 19)
        Me.cmbPreProCon.Name = "cmbPreProCon"
        Me.cmbPreProCon.Size = New System.Drawing.Size(259, 21)
        Me.cmbPreProCon.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbPreProCon, "Seleccionar Manual")
        '
        'btnPreSolErp
        '
        Me.btnPreSolErp.Image = CType(resources.GetObject("btnPreSolErp.Image"), System.Drawing.Image)
        Me.btnPreSolErp.Location = New System.Drawing.Point(269, 12)
        Me.btnPreSolErp.Name = "btnPreSolErp"
        Me.btnPreSolErp.Size = New System.Drawing.Size(34, 33)
        Me.btnPreSolErp.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnPreSolErp, "Exhibir presentación")
        Me.btnPreSolErp.UseVisualStyleBackColor = True
        '
        'cmbPreSolErp
        '
        Me.cmbPreSolErp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreSolErp.Items.AddRange(New Object() {"Cheques Póliza", "Compras", "Costo de Ventas", "Cuentas por Cobrar", "Cuentas por Pagar", "Facturación", "Nómina", "Ventas Pos"})
        Me.cmbPreSolErp.Location = New System.Drawing.Point(6, 19)
        Me.cmbPreSolErp.Name = "cmbPreSolErp"
        Me.cmbPreSolErp.Size = New System.Drawing.Size(259, 21)
        Me.cmbPreSolErp.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbPreSolErp, "Seleccionar Manual")
        '
        'cmbFolVar
        '
        Me.cmbFolVar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolVar.Items.AddRange(New Object() {"Diagrama Eléctrico para Pos Jalsanix", "Diagrama de Red Pos Jalsanix", "Folleto de terminal Pos ", "Folleto de Tablet Pc", "Carta Introductoria", "Lista De Proyectos Jalsanix", "Sistemas Jalsanix Erp", "Sistemas Jalsanix", "Jalsanix La Mejor Solución", "Areas de la Solución Jalsanix Erp", "Características de la Solución Jalsanix Erp", "Proyectos de la Solución Jalsanix Erp", "Solución Jalsanix Erp"})
        Me.cmbFolVar.Location = New System.Drawing.Point(6, 19)
        Me.cmbFolVar.Name = "cmbFolVar"
        Me.cmbFolVar.Size = New System.Drawing.Size(251, 21)
        Me.cmbFolVar.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbFolVar, "Seleccionar Folleto")
        '
        'cmbFolOtr
        '
        Me.cmbFolOtr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolOtr.Items.AddRange(New Object() {"Actualizacion De Software Jalsanix Net", "Consultar Documentacion Jalsanix", "Correo Electrónico Jalsanix", "Fotos WebCam", "Respaldos Programados", "Video Monitoreo"})
        Me.cmbFolOtr.Location = New System.Drawing.Point(6, 19)
        Me.cmbFolOtr.Name = "cmbFolOtr"
        Me.cmbFolOtr.Size = New System.Drawing.Size(251, 21)
        Me.cmbFolOtr.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbFolOtr, "Seleccionar Folleto")
        '
        'cmbFolAdm
        '
        Me.cmbFolAdm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolAdm.Items.AddRange(New Object() {"Activos Fijos", "Administrador Jalsanix", "Análisis Financiero", "Cheques Póliza", "Conciliación Bancaria", "Contabilidad", "Cuentas por Cobrar", "Cuentas Por Pagar", "Diot", "Entradas y Salidas", "Identificación de Depósitos", "Nómina", "Seguridad", "Sistemas de Administración"})
        Me.cmbFolAdm.Location = New System.Drawing.Point(6, 19)
        Me.cmbFolAdm.Name = "cmbFolAdm"
        Me.cmbFolAdm.Size = New System.Drawing.Size(251, 21)
        Me.cmbFolAdm.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbFolAdm, "Seleccionar Folleto")
        '
        'cmbFolOpe
        '
        Me.cmbFolOpe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolOpe.Items.AddRange(New Object() {"Análisis de Rendimiento", "Auditoría de Operación", "Compras", "Costos", "Facturación  Electrónica", "Interfase Argus", "Inventarios", "Ordenes de Compra", "Presupuestos", "Programación de Producción", "SistemasDeOperacion"})
        Me.cmbFolOpe.Location = New System.Drawing.Point(6, 19)
        Me.cmbFolOpe.Name = "cmbFolOpe"
        Me.cmbFolOpe.Size = New System.Drawing.Size(251, 21)
        Me.cmbFolOpe.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbFolOpe, "Seleccionar Folleto")
        '
        'cmbFolVta
        '
        Me.cmbFolVta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolVta.Items.AddRange(New Object() {"Analisis De Ventas", "Auditoria De Ventas", "Certificados", "Cliente Frecuente", "Clubes Sociales y Deportivos", "Comunicación Remota", "Facturación Electrónica Rfc", "Kiosco De Facturacion Rfc", "Promotores De Venta", "Sistemas De Ventas", "Ventas a Celular", "Ventas Pos"})
        Me.cmbFolVta.Location = New System.Drawing.Point(4, 19)
        Me.cmbFolVta.Name = "cmbFolVta"
        Me.cmbFolVta.Size = New System.Drawing.Size(251, 21)
        Me.cmbFolVta.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbFolVta, "Seleccionar Folleto")
        '
        'btnConFolVta
        '
        Me.btnConFolVta.Image = CType(resources.GetObject("btnConFolVta.Image"), System.Drawing.Image)
        Me.btnConFolVta.Location = New System.Drawing.Point(263, 12)
        Me.btnConFolVta.Name = "btnConFolVta"
        Me.btnConFolVta.Size = New System.Drawing.Size(34, 33)
        Me.btnConFolVta.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnConFolVta, "Consultar Folleto")
        Me.btnConFolVta.UseVisualStyleBackColor = True
        '
        'btnConFolOpe
        '
        Me.btnConFolOpe.Image = CType(resources.GetObject("btnConFolOpe.Image"), System.Drawing.Image)
        Me.btnConFolOpe.Location = New System.Drawing.Point(265, 12)
        Me.btnConFolOpe.Name = "btnConFolOpe"
        Me.btnConFolOpe.Size = New System.Drawing.Size(34, 33)
        Me.btnConFolOpe.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnConFolOpe, "Consultar Folleto")
        Me.btnConFolOpe.UseVisualStyleBackColor = True
        '
        'btnConFolAdm
        '
        Me.btnConFolAdm.Image = CType(resources.GetObject("btnConFolAdm.Image"), System.Drawing.Image)
        Me.btnConFolAdm.Location = New System.Drawing.Point(263, 12)
        Me.btnConFolAdm.Name = "btnConFolAdm"
        Me.btnConFolAdm.Size = New System.Drawing.Size(34, 33)
        Me.btnConFolAdm.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnConFolAdm, "Consultar Folleto")
        Me.btnConFolAdm.UseVisualStyleBackColor = True
        '
        'btnConFolOtr
        '
        Me.btnConFolOtr.Image = CType(resources.GetObject("btnConFolOtr.Image"), System.Drawing.Image)
        Me.btnConFolOtr.Location = New System.Drawing.Point(263, 12)
        Me.btnConFolOtr.Name = "btnConFolOtr"
        Me.btnConFolOtr.Size = New System.Drawing.Size(34, 33)
        Me.btnConFolOtr.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnConFolOtr, "Consultar Folleto")
        Me.btnConFolOtr.UseVisualStyleBackColor = True
        '
        'btnConFolVar
        '
        Me.btnConFolVar.Image = CType(resources.GetObject("btnConFolVar.Image"), System.Drawing.Image)
        Me.btnConFolVar.Location = New System.Drawing.Point(263, 12)
        Me.btnConFolVar.Name = "btnConFolVar"
        Me.btnConFolVar.Size = New System.Drawing.Size(34, 33)
        Me.btnConFolVar.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnConFolVar, "Consultar Folleto")
        Me.btnConFolVar.UseVisualStyleBackColor = True
        '
        'cmbFolErp
        '
        Me.cmbFolErp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFolErp.Items.AddRange(New Object() {"Solución Jalsanix Erp", "Cheques Póliza", "Compras", "Costo de Ventas", "Cuentas por Cobrar", "Cuentas por Pagar", "Facturación", "Nómina", "Ventas Pos"})
        Me.cmbFolErp.Location = New System.Drawing.Point(6, 19)
        Me.cmbFolErp.Name = "cmbFolErp"
        Me.cmbFolErp.Size = New System.Drawing.Size(251, 21)
        Me.cmbFolErp.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbFolErp, "Seleccionar Folleto")
        '
        'btnConFolSolErp
        '
        Me.btnConFolSolErp.Image = CType(resources.GetObject("btnConFolSolErp.Image"), System.Drawing.Image)
        Me.btnConFolSolErp.Location = New System.Drawing.Point(263, 12)
        Me.btnConFolSolErp.Name = "btnConFolSolErp"
        Me.btnConFolSolErp.Size = New System.Drawing.Size(34, 33)
        Me.btnConFolSolErp.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnConFolSolErp, "Consultar Folleto")
        Me.btnConFolSolErp.UseVisualStyleBackColor = True
        '
        'chkAct
        '
        Me.chkAct.AutoSize = True
        Me.chkAct.ForeColor = System.Drawing.Color.Red
        Me.chkAct.Location = New System.Drawing.Point(386, 609)
        Me.chkAct.Name = "chkAct"
        Me.chkAct.Size = New System.Drawing.Size(128, 17)
        Me.chkAct.TabIndex = 64
        Me.chkAct.Text = "Actualizar documento"
        Me.ToolTip1.SetToolTip(Me.chkAct, "Reemplazar documento existente")
        Me.chkAct.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(607, 615)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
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
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox11)
        Me.GroupBox7.Controls.Add(Me.GroupBox2)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.GroupBox9)
        Me.GroupBox7.Controls.Add(Me.GroupBox10)
        Me.GroupBox7.Location = New System.Drawing.Point(386, 158)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(333, 327)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "PRESENTACIONES"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.btnPreSolErp)
        Me.GroupBox11.Controls.Add(Me.cmbPreSolErp)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 260)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(313, 51)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Solución Jalsanix Erp"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnPreProCon)
        Me.GroupBox2.Controls.Add(Me.cmbPreProCon)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 203)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(313, 51)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Procesos de control"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.btnPreAdm)
        Me.GroupBox8.Controls.Add(Me.cmbPreAdm)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 146)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(313, 51)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Administración"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnPreOpe)
        Me.GroupBox9.Controls.Add(Me.cmbPreOpe)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 89)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(315, 51)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Operación"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cmbPreVta)
        Me.GroupBox10.Controls.Add(Me.btnPreVta)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 30)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(313, 51)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Ventas"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox12)
        Me.GroupBox3.Controls.Add(Me.GroupBox13)
        Me.GroupBox3.Controls.Add(Me.GroupBox14)
        Me.GroupBox3.Controls.Add(Me.GroupBox15)
        Me.GroupBox3.Controls.Add(Me.GroupBox16)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 331)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(324, 327)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "FOLLETOS"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.btnConFolVar)
        Me.GroupBox12.Controls.Add(Me.cmbFolVar)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 260)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(307, 51)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Varios"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btnConFolOtr)
        Me.GroupBox13.Controls.Add(Me.cmbFolOtr)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 203)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(307, 51)
        Me.GroupBox13.TabIndex = 3
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Otros sistemas"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.btnConFolAdm)
        Me.GroupBox14.Controls.Add(Me.cmbFolAdm)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 146)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(307, 51)
        Me.GroupBox14.TabIndex = 2
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Administración"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.btnConFolOpe)
        Me.GroupBox15.Controls.Add(Me.cmbFolOpe)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 89)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(309, 51)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Operación"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.btnConFolVta)
        Me.GroupBox16.Controls.Add(Me.cmbFolVta)
        Me.GroupBox16.Location = New System.Drawing.Point(8, 30)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(307, 51)
        Me.GroupBox16.TabIndex = 0
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Ventas"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.GroupBox20)
        Me.GroupBox17.Location = New System.Drawing.Point(386, 62)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(333, 84)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "SOLUCION JALSANIX ERP"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.cmbFolErp)
        Me.GroupBox20.Controls.Add(Me.btnConFolSolErp)
        Me.GroupBox20.Location = New System.Drawing.Point(14, 19)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(307, 51)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Solución Jalsanix Erp"
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(655, 615)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(52, 22)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 205
        Me.PicLogo.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.EscucharToolStripButton, Me.InstalarToolStripButton, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(729, 44)
        Me.ToolStrip1.TabIndex = 206
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'EscucharToolStripButton
        '
        Me.EscucharToolStripButton.Image = CType(resources.GetObject("EscucharToolStripButton.Image"), System.Drawing.Image)
        Me.EscucharToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EscucharToolStripButton.Name = "EscucharToolStripButton"
        Me.EscucharToolStripButton.Size = New System.Drawing.Size(58, 41)
        Me.EscucharToolStripButton.Text = "&Escuchar"
        Me.EscucharToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.EscucharToolStripButton.ToolTipText = "Escuchar Fondo Musical"
        '
        'InstalarToolStripButton
        '
        Me.InstalarToolStripButton.Image = CType(resources.GetObject("InstalarToolStripButton.Image"), System.Drawing.Image)
        Me.InstalarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InstalarToolStripButton.Name = "InstalarToolStripButton"
        Me.InstalarToolStripButton.Size = New System.Drawing.Size(49, 41)
        Me.InstalarToolStripButton.Text = "&Instalar"
        Me.InstalarToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.InstalarToolStripButton.ToolTipText = "Instalar Fondo Musical"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 44)
        '
        'frmSS_Manuales
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(729, 665)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.chkAct)
        Me.Controls.Add(Me.GroupBox17)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSS_Manuales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Proceso: Instalación de Manuales y Presentaciones"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
