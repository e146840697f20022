Partial Class frmActions
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActions))
        Me.scFinder = New System.Windows.Forms.SplitContainer()
        Me.gbFiltroResumen = New System.Windows.Forms.GroupBox()
        Me.flpFiltroResumen = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpFiltroResumenDominio = New System.Windows.Forms.Panel()
        Me.lblFiltroResumenDominioValor = New System.Windows.Forms.Label()
        Me.lblFiltroResumenDominio = New System.Windows.Forms.Label()
        Me.flpFiltroResumenExtension = New System.Windows.Forms.Panel()
        Me.lblFiltroResumenExtensionValor = New System.Windows.Forms.Label()
        Me.lblFiltroResumenExtension = New System.Windows.Forms.Label()
        Me.flpFiltroResumenEstado = New System.Windows.Forms.Panel()
        Me.lblFiltroResumenEstadoValor = New System.Windows.Forms.Label()
        Me.lblFiltroResumenEstado = New System.Windows.Forms.Label()
        Me.flpFiltroResumenDNS = New System.Windows.Forms.Panel()
        Me.lblFiltroResumenDNSValor = New System.Windows.Forms.Label()
        Me.lblFiltroResumenDNS = New System.Windows.Forms.Label()
        Me.flpFiltroResumenContacto = New System.Windows.Forms.Panel()
        Me.lblFiltroResumenContactoValor = New System.Windows.Forms.Label()
        Me.lblFiltroResumenContacto = New System.Windows.Forms.Label()
        Me.flpFiltroResumenFecha = New System.Windows.Forms.Panel()
        Me.lblFiltroResumenFechaValor = New System.Windows.Forms.Label()
        Me.lblFiltroResumenFecha = New System.Windows.Forms.Label()
        Me.flpFiltroResumenExpiracion = New System.Windows.Forms.Panel()
        Me.lblFiltroResumenExpiracionValor = New System.Windows.Forms.Label()
        Me.lblFiltroResumenExpiracion = New System.Windows.Forms.Label()
        Me.flpFiltroResumenEtiquetas = New System.Windows.Forms.Panel()
        Me.lblFiltroResumenEtiquetasValor = New System.Windows.Forms.Label()
        Me.lblFiltroResumenEtiquetas = New System.Windows.Forms.Label()
        Me.lblFiltroResumenEmpty = New System.Windows.Forms.Label()
        Me.gbParametrosBusqueda = New System.Windows.Forms.GroupBox()
        Me.cbEtiquetas = New System.Windows.Forms.ComboBox()
        Me.chkEtiquetas = New System.Windows.Forms.CheckBox()
        Me.chkDominio = New System.Windows.Forms.CheckBox()
        Me.gbEtiquetas = New System.Windows.Forms.GroupBox()
        Me.lvEtiquetas = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chkFechaExpiracion = New System.Windows.Forms.CheckBox()
        Me.cbDominio = New System.Windows.Forms.ComboBox()
        Me.chkFechaDominio = New System.Windows.Forms.CheckBox()
        Me.cbContactoFiltro = New System.Windows.Forms.ComboBox()
        Me.cbDNS = New System.Windows.Forms.ComboBox()
        Me.chkContacto = New System.Windows.Forms.CheckBox()
        Me.cbContactoTipo = New System.Windows.Forms.ComboBox()
        Me.txContacto = New System.Windows.Forms.TextBox()
        Me.chkExtension = New System.Windows.Forms.CheckBox()
        Me.txDominio = New System.Windows.Forms.TextBox()
        Me.chkEstado = New System.Windows.Forms.CheckBox()
        Me.cbExtension = New System.Windows.Forms.ComboBox()
        Me.cbEstado = New System.Windows.Forms.ComboBox()
        Me.chkDNS = New System.Windows.Forms.CheckBox()
        Me.gbFechaDominio = New System.Windows.Forms.GroupBox()
        Me.pnFechaDominioEntre = New System.Windows.Forms.Panel()
        Me.lblFechaDominioEntre = New System.Windows.Forms.Label()
        Me.dtpFechaDominioEntreIni = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaDominioEntreFin = New System.Windows.Forms.DateTimePicker()
        Me.rbFechaDominioMes = New System.Windows.Forms.RadioButton()
        Me.rbFechaDominioSemana = New System.Windows.Forms.RadioButton()
        Me.rbFechaDominioMeses = New System.Windows.Forms.RadioButton()
        Me.rbFechaDominioEntre = New System.Windows.Forms.RadioButton()
        Me.rbFechaDominioAno = New System.Windows.Forms.RadioButton()
        Me.gbFechaExpiracion = New System.Windows.Forms.GroupBox()
        Me.pnFechaExpiracionEntre = New System.Windows.Forms.Panel()
        Me.lblFechaExpiracionEntre = New System.Windows.Forms.Label()
        Me.dtpFechaExpiracionEntreIni = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaExpiracionEntreFin = New System.Windows.Forms.DateTimePicker()
        Me.rbFechaExpiracionMes = New System.Windows.Forms.RadioButton()
        Me.rbFechaExpiracionSemana = New System.Windows.Forms.RadioButton()
        Me.rbFechaExpiracionMeses = New System.Windows.Forms.RadioButton()
        Me.rbFechaExpiracionEntre = New System.Windows.Forms.RadioButton()
        Me.rbFechaExpiracionAno = New System.Windows.Forms.RadioButton()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.scActions = New System.Windows.Forms.SplitContainer()
        Me.ssActions = New System.Windows.Forms.StatusStrip()
        Me.tsslRows = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslPendingTasks = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lvResults = New System.Windows.Forms.ListView()
        Me.cbMostrar = New System.Windows.Forms.ComboBox()
        Me.lblMostrar = New System.Windows.Forms.Label()
        Me.buMostrar = New System.Windows.Forms.Button()
        Me.buDelTasks = New System.Windows.Forms.Button()
        Me.tcActions = New System.Windows.Forms.TabControl()
        Me.tpDNS = New System.Windows.Forms.TabPage()
        Me.cbDNSOld = New System.Windows.Forms.ComboBox()
        Me.cbDNSNew = New System.Windows.Forms.ComboBox()
        Me.lblDNSChange = New System.Windows.Forms.Label()
        Me.chkDNSDel = New System.Windows.Forms.CheckBox()
        Me.chkDNSServers = New System.Windows.Forms.CheckBox()
        Me.chkDNSSearch = New System.Windows.Forms.CheckBox()
        Me.gbDNSServers = New System.Windows.Forms.GroupBox()
        Me.lblDNSServers = New System.Windows.Forms.Label()
        Me.buDNSDel = New System.Windows.Forms.Button()
        Me.buDNSAdd = New System.Windows.Forms.Button()
        Me.flpDNSs = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblDNS = New System.Windows.Forms.Label()
        Me.txDNSChange1 = New System.Windows.Forms.TextBox()
        Me.tpContacts = New System.Windows.Forms.TabPage()
        Me.chkContactNic = New System.Windows.Forms.CheckBox()
        Me.buContactBilling = New System.Windows.Forms.Button()
        Me.buContactTech = New System.Windows.Forms.Button()
        Me.buContactAdmin = New System.Windows.Forms.Button()
        Me.buContactRegistrant = New System.Windows.Forms.Button()
        Me.gbContactNic = New System.Windows.Forms.GroupBox()
        Me.lblContactNicBilling = New System.Windows.Forms.Label()
        Me.lblContactNicTech = New System.Windows.Forms.Label()
        Me.lblContactNicAdmin = New System.Windows.Forms.Label()
        Me.txContactNicBilling = New System.Windows.Forms.TextBox()
        Me.txContactNicTech = New System.Windows.Forms.TextBox()
        Me.txContactNicAdmin = New System.Windows.Forms.TextBox()
        Me.tpEtiquetas = New System.Windows.Forms.TabPage()
        Me.gbCategories = New System.Windows.Forms.GroupBox()
        Me.lblCategorieDel = New System.Windows.Forms.Label()
        Me.buCategorieAdd = New System.Windows.Forms.Button()
        Me.lblCategoriesNew = New System.Windows.Forms.Label()
        Me.lvCategorias = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txCategorieNew = New System.Windows.Forms.TextBox()
        Me.tpOtras = New System.Windows.Forms.TabPage()
        Me.gbNota = New System.Windows.Forms.GroupBox()
        Me.lblNota = New System.Windows.Forms.Label()
        Me.chkWhois = New System.Windows.Forms.CheckBox()
        Me.gbWhois = New System.Windows.Forms.GroupBox()
        Me.rbWhoisDes = New System.Windows.Forms.RadioButton()
        Me.rbWhoisAct = New System.Windows.Forms.RadioButton()
        Me.chkLock = New System.Windows.Forms.CheckBox()
        Me.gbLock = New System.Windows.Forms.GroupBox()
        Me.rbLockDes = New System.Windows.Forms.RadioButton()
        Me.rbLockAct = New System.Windows.Forms.RadioButton()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.gbAuto = New System.Windows.Forms.GroupBox()
        Me.buAutoPayMethod = New System.Windows.Forms.Button()
        Me.lblAutoAnos = New System.Windows.Forms.Label()
        Me.nudAutoAnos = New System.Windows.Forms.NumericUpDown()
        Me.rbAutoDes = New System.Windows.Forms.RadioButton()
        Me.rbAutoAct = New System.Windows.Forms.RadioButton()
        Me.bwSaver = New System.ComponentModel.BackgroundWorker()
        Me.bwLoader = New System.ComponentModel.BackgroundWorker()
        Me.ttHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.buFinder = New System.Windows.Forms.Button()
        Me.scFinder.Panel1.SuspendLayout()
        Me.scFinder.Panel2.SuspendLayout()
        Me.scFinder.SuspendLayout()
        Me.gbFiltroResumen.SuspendLayout()
        Me.flpFiltroResumen.SuspendLayout()
        Me.flpFiltroResumenDominio.SuspendLayout()
        Me.flpFiltroResumenExtension.SuspendLayout()
        Me.flpFiltroResumenEstado.SuspendLayout()
        Me.flpFiltroResumenDNS.SuspendLayout()
        Me.flpFiltroResumenContacto.SuspendLayout()
        Me.flpFiltroResumenFecha.SuspendLayout()
        Me.flpFiltroResumenExpiracion.SuspendLayout()
        Me.flpFiltroResumenEtiquetas.SuspendLayout()
        Me.gbParametrosBusqueda.SuspendLayout()
        Me.gbEtiquetas.SuspendLayout()
        Me.gbFechaDominio.SuspendLayout()
        Me.pnFechaDominioEntre.SuspendLayout()
        Me.gbFechaExpiracion.SuspendLayout()
        Me.pnFechaExpiracionEntre.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.scActions.Panel1.SuspendLayout()
        Me.scActions.Panel2.SuspendLayout()
        Me.scActions.SuspendLayout()
        Me.ssActions.SuspendLayout()
        Me.tcActions.SuspendLayout()
        Me.tpDNS.SuspendLayout()
        Me.gbDNSServers.SuspendLayout()
        Me.flpDNSs.SuspendLayout()
        Me.tpContacts.SuspendLayout()
        Me.gbContactNic.SuspendLayout()
        Me.tpEtiquetas.SuspendLayout()
        Me.gbCategories.SuspendLayout()
        Me.tpOtras.SuspendLayout()
        Me.gbNota.SuspendLayout()
        Me.gbWhois.SuspendLayout()
        Me.gbLock.SuspendLayout()
        Me.gbAuto.SuspendLayout()
        CType(Me.nudAutoAnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'scFinder
        '
        Me.scFinder.AccessibleDescription = Nothing
        Me.scFinder.AccessibleName = Nothing
        resources.ApplyResources(Me.scFinder, "scFinder")
        Me.scFinder.BackgroundImage = Nothing
        Me.scFinder.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scFinder.Font = Nothing
        Me.scFinder.Name = "scFinder"
        '
        'scFinder.Panel1
        '
        Me.scFinder.Panel1.AccessibleDescription = Nothing
        Me.scFinder.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.scFinder.Panel1, "scFinder.Panel1")
        Me.scFinder.Panel1.BackgroundImage = Nothing
        Me.scFinder.Panel1.Controls.Add(Me.gbFiltroResumen)
        Me.scFinder.Panel1.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scFinder.Panel1, resources.GetString("scFinder.Panel1.ToolTip"))
        '
        'scFinder.Panel2
        '
        Me.scFinder.Panel2.AccessibleDescription = Nothing
        Me.scFinder.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.scFinder.Panel2, "scFinder.Panel2")
        Me.scFinder.Panel2.BackgroundImage = Nothing
        Me.scFinder.Panel2.Controls.Add(Me.gbParametrosBusqueda)
        Me.scFinder.Panel2.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scFinder.Panel2, resources.GetString("scFinder.Panel2.ToolTip"))
        Me.scFinder.Panel2Collapsed = True
        Me.ttHelp.SetToolTip(Me.scFinder, resources.GetString("scFinder.ToolTip"))
        '
        'gbFiltroResumen
        '
        Me.gbFiltroResumen.AccessibleDescription = Nothing
        Me.gbFiltroResumen.AccessibleName = Nothing
        resources.ApplyResources(Me.gbFiltroResumen, "gbFiltroResumen")
        Me.gbFiltroResumen.BackgroundImage = Nothing
        Me.gbFiltroResumen.Controls.Add(Me.flpFiltroResumen)
        Me.gbFiltroResumen.Font = Nothing
        Me.gbFiltroResumen.Name = "gbFiltroResumen"
        Me.gbFiltroResumen.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbFiltroResumen, resources.GetString("gbFiltroResumen.ToolTip"))
        '
        'flpFiltroResumen
        '
        Me.flpFiltroResumen.AccessibleDescription = Nothing
        Me.flpFiltroResumen.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumen, "flpFiltroResumen")
        Me.flpFiltroResumen.BackgroundImage = Nothing
        Me.flpFiltroResumen.Controls.Add(Me.flpFiltroResumenDominio)
        Me.flpFiltroResumen.Controls.Add(Me.flpFiltroResumenExtension)
        Me.flpFiltroResumen.Controls.Add(Me.flpFiltroResumenEstado)
        Me.flpFiltroResumen.Controls.Add(Me.flpFiltroResumenDNS)
        Me.flpFiltroResumen.Controls.Add(Me.flpFiltroResumenContacto)
        Me.flpFiltroResumen.Controls.Add(Me.flpFiltroResumenFecha)
        Me.flpFiltroResumen.Controls.Add(Me.flpFiltroResumenExpiracion)
        Me.flpFiltroResumen.Controls.Add(Me.flpFiltroResumenEtiquetas)
        Me.flpFiltroResumen.Controls.Add(Me.lblFiltroResumenEmpty)
        Me.flpFiltroResumen.Font = Nothing
        Me.flpFiltroResumen.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumen.Name = "flpFiltroResumen"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumen, resources.GetString("flpFiltroResumen.ToolTip"))
        '
        'flpFiltroResumenDominio
        '
        Me.flpFiltroResumenDominio.AccessibleDescription = Nothing
        Me.flpFiltroResumenDominio.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumenDominio, "flpFiltroResumenDominio")
        Me.flpFiltroResumenDominio.BackgroundImage = Nothing
        Me.flpFiltroResumenDominio.Controls.Add(Me.lblFiltroResumenDominioValor)
        Me.flpFiltroResumenDominio.Controls.Add(Me.lblFiltroResumenDominio)
        Me.flpFiltroResumenDominio.Font = Nothing
        Me.flpFiltroResumenDominio.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumenDominio.Name = "flpFiltroResumenDominio"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumenDominio, resources.GetString("flpFiltroResumenDominio.ToolTip"))
        '
        'lblFiltroResumenDominioValor
        '
        Me.lblFiltroResumenDominioValor.AccessibleDescription = Nothing
        Me.lblFiltroResumenDominioValor.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenDominioValor, "lblFiltroResumenDominioValor")
        Me.lblFiltroResumenDominioValor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblFiltroResumenDominioValor.Name = "lblFiltroResumenDominioValor"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenDominioValor, resources.GetString("lblFiltroResumenDominioValor.ToolTip"))
        '
        'lblFiltroResumenDominio
        '
        Me.lblFiltroResumenDominio.AccessibleDescription = Nothing
        Me.lblFiltroResumenDominio.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenDominio, "lblFiltroResumenDominio")
        Me.lblFiltroResumenDominio.Font = Nothing
        Me.lblFiltroResumenDominio.Name = "lblFiltroResumenDominio"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenDominio, resources.GetString("lblFiltroResumenDominio.ToolTip"))
        '
        'flpFiltroResumenExtension
        '
        Me.flpFiltroResumenExtension.AccessibleDescription = Nothing
        Me.flpFiltroResumenExtension.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumenExtension, "flpFiltroResumenExtension")
        Me.flpFiltroResumenExtension.BackgroundImage = Nothing
        Me.flpFiltroResumenExtension.Controls.Add(Me.lblFiltroResumenExtensionValor)
        Me.flpFiltroResumenExtension.Controls.Add(Me.lblFiltroResumenExtension)
        Me.flpFiltroResumenExtension.Font = Nothing
        Me.flpFiltroResumenExtension.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumenExtension.Name = "flpFiltroResumenExtension"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumenExtension, resources.GetString("flpFiltroResumenExtension.ToolTip"))
        '
        'lblFiltroResumenExtensionValor
        '
        Me.lblFiltroResumenExtensionValor.AccessibleDescription = Nothing
        Me.lblFiltroResumenExtensionValor.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenExtensionValor, "lblFiltroResumenExtensionValor")
        Me.lblFiltroResumenExtensionValor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblFiltroResumenExtensionValor.Name = "lblFiltroResumenExtensionValor"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenExtensionValor, resources.GetString("lblFiltroResumenExtensionValor.ToolTip"))
        '
        'lblFiltroResumenExtension
        '
        Me.lblFiltroResumenExtension.AccessibleDescription = Nothing
        Me.lblFiltroResumenExtension.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenExtension, "lblFiltroResumenExtension")
        Me.lblFiltroResumenExtension.Font = Nothing
        Me.lblFiltroResumenExtension.Name = "lblFiltroResumenExtension"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenExtension, resources.GetString("lblFiltroResumenExtension.ToolTip"))
        '
        'flpFiltroResumenEstado
        '
        Me.flpFiltroResumenEstado.AccessibleDescription = Nothing
        Me.flpFiltroResumenEstado.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumenEstado, "flpFiltroResumenEstado")
        Me.flpFiltroResumenEstado.BackgroundImage = Nothing
        Me.flpFiltroResumenEstado.Controls.Add(Me.lblFiltroResumenEstadoValor)
        Me.flpFiltroResumenEstado.Controls.Add(Me.lblFiltroResumenEstado)
        Me.flpFiltroResumenEstado.Font = Nothing
        Me.flpFiltroResumenEstado.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumenEstado.Name = "flpFiltroResumenEstado"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumenEstado, resources.GetString("flpFiltroResumenEstado.ToolTip"))
        '
        'lblFiltroResumenEstadoValor
        '
        Me.lblFiltroResumenEstadoValor.AccessibleDescription = Nothing
        Me.lblFiltroResumenEstadoValor.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenEstadoValor, "lblFiltroResumenEstadoValor")
        Me.lblFiltroResumenEstadoValor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblFiltroResumenEstadoValor.Name = "lblFiltroResumenEstadoValor"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenEstadoValor, resources.GetString("lblFiltroResumenEstadoValor.ToolTip"))
        '
        'lblFiltroResumenEstado
        '
        Me.lblFiltroResumenEstado.AccessibleDescription = Nothing
        Me.lblFiltroResumenEstado.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenEstado, "lblFiltroResumenEstado")
        Me.lblFiltroResumenEstado.Font = Nothing
        Me.lblFiltroResumenEstado.Name = "lblFiltroResumenEstado"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenEstado, resources.GetString("lblFiltroResumenEstado.ToolTip"))
        '
        'flpFiltroResumenDNS
        '
        Me.flpFiltroResumenDNS.AccessibleDescription = Nothing
        Me.flpFiltroResumenDNS.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumenDNS, "flpFiltroResumenDNS")
        Me.flpFiltroResumenDNS.BackgroundImage = Nothing
        Me.flpFiltroResumenDNS.Controls.Add(Me.lblFiltroResumenDNSValor)
        Me.flpFiltroResumenDNS.Controls.Add(Me.lblFiltroResumenDNS)
        Me.flpFiltroResumenDNS.Font = Nothing
        Me.flpFiltroResumenDNS.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumenDNS.Name = "flpFiltroResumenDNS"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumenDNS, resources.GetString("flpFiltroResumenDNS.ToolTip"))
        '
        'lblFiltroResumenDNSValor
        '
        Me.lblFiltroResumenDNSValor.AccessibleDescription = Nothing
        Me.lblFiltroResumenDNSValor.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenDNSValor, "lblFiltroResumenDNSValor")
        Me.lblFiltroResumenDNSValor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblFiltroResumenDNSValor.Name = "lblFiltroResumenDNSValor"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenDNSValor, resources.GetString("lblFiltroResumenDNSValor.ToolTip"))
        '
        'lblFiltroResumenDNS
        '
        Me.lblFiltroResumenDNS.AccessibleDescription = Nothing
        Me.lblFiltroResumenDNS.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenDNS, "lblFiltroResumenDNS")
        Me.lblFiltroResumenDNS.Font = Nothing
        Me.lblFiltroResumenDNS.Name = "lblFiltroResumenDNS"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenDNS, resources.GetString("lblFiltroResumenDNS.ToolTip"))
        '
        'flpFiltroResumenContacto
        '
        Me.flpFiltroResumenContacto.AccessibleDescription = Nothing
        Me.flpFiltroResumenContacto.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumenContacto, "flpFiltroResumenContacto")
        Me.flpFiltroResumenContacto.BackgroundImage = Nothing
        Me.flpFiltroResumenContacto.Controls.Add(Me.lblFiltroResumenContactoValor)
        Me.flpFiltroResumenContacto.Controls.Add(Me.lblFiltroResumenContacto)
        Me.flpFiltroResumenContacto.Font = Nothing
        Me.flpFiltroResumenContacto.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumenContacto.Name = "flpFiltroResumenContacto"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumenContacto, resources.GetString("flpFiltroResumenContacto.ToolTip"))
        '
        'lblFiltroResumenContactoValor
        '
        Me.lblFiltroResumenContactoValor.AccessibleDescription = Nothing
        Me.lblFiltroResumenContactoValor.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenContactoValor, "lblFiltroResumenContactoValor")
        Me.lblFiltroResumenContactoValor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblFiltroResumenContactoValor.Name = "lblFiltroResumenContactoValor"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenContactoValor, resources.GetString("lblFiltroResumenContactoValor.ToolTip"))
        '
        'lblFiltroResumenContacto
        '
        Me.lblFiltroResumenContacto.AccessibleDescription = Nothing
        Me.lblFiltroResumenContacto.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenContacto, "lblFiltroResumenContacto")
        Me.lblFiltroResumenContacto.Font = Nothing
        Me.lblFiltroResumenContacto.Name = "lblFiltroResumenContacto"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenContacto, resources.GetString("lblFiltroResumenContacto.ToolTip"))
        '
        'flpFiltroResumenFecha
        '
        Me.flpFiltroResumenFecha.AccessibleDescription = Nothing
        Me.flpFiltroResumenFecha.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumenFecha, "flpFiltroResumenFecha")
        Me.flpFiltroResumenFecha.BackgroundImage = Nothing
        Me.flpFiltroResumenFecha.Controls.Add(Me.lblFiltroResumenFechaValor)
        Me.flpFiltroResumenFecha.Controls.Add(Me.lblFiltroResumenFecha)
        Me.flpFiltroResumenFecha.Font = Nothing
        Me.flpFiltroResumenFecha.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumenFecha.Name = "flpFiltroResumenFecha"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumenFecha, resources.GetString("flpFiltroResumenFecha.ToolTip"))
        '
        'lblFiltroResumenFechaValor
        '
        Me.lblFiltroResumenFechaValor.AccessibleDescription = Nothing
        Me.lblFiltroResumenFechaValor.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenFechaValor, "lblFiltroResumenFechaValor")
        Me.lblFiltroResumenFechaValor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblFiltroResumenFechaValor.Name = "lblFiltroResumenFechaValor"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenFechaValor, resources.GetString("lblFiltroResumenFechaValor.ToolTip"))
        '
        'lblFiltroResumenFecha
        '
        Me.lblFiltroResumenFecha.AccessibleDescription = Nothing
        Me.lblFiltroResumenFecha.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenFecha, "lblFiltroResumenFecha")
        Me.lblFiltroResumenFecha.Font = Nothing
        Me.lblFiltroResumenFecha.Name = "lblFiltroResumenFecha"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenFecha, resources.GetString("lblFiltroResumenFecha.ToolTip"))
        '
        'flpFiltroResumenExpiracion
        '
        Me.flpFiltroResumenExpiracion.AccessibleDescription = Nothing
        Me.flpFiltroResumenExpiracion.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumenExpiracion, "flpFiltroResumenExpiracion")
        Me.flpFiltroResumenExpiracion.BackgroundImage = Nothing
        Me.flpFiltroResumenExpiracion.Controls.Add(Me.lblFiltroResumenExpiracionValor)
        Me.flpFiltroResumenExpiracion.Controls.Add(Me.lblFiltroResumenExpiracion)
        Me.flpFiltroResumenExpiracion.Font = Nothing
        Me.flpFiltroResumenExpiracion.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumenExpiracion.Name = "flpFiltroResumenExpiracion"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumenExpiracion, resources.GetString("flpFiltroResumenExpiracion.ToolTip"))
        '
        'lblFiltroResumenExpiracionValor
        '
        Me.lblFiltroResumenExpiracionValor.AccessibleDescription = Nothing
        Me.lblFiltroResumenExpiracionValor.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenExpiracionValor, "lblFiltroResumenExpiracionValor")
        Me.lblFiltroResumenExpiracionValor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblFiltroResumenExpiracionValor.Name = "lblFiltroResumenExpiracionValor"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenExpiracionValor, resources.GetString("lblFiltroResumenExpiracionValor.ToolTip"))
        '
        'lblFiltroResumenExpiracion
        '
        Me.lblFiltroResumenExpiracion.AccessibleDescription = Nothing
        Me.lblFiltroResumenExpiracion.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenExpiracion, "lblFiltroResumenExpiracion")
        Me.lblFiltroResumenExpiracion.Font = Nothing
        Me.lblFiltroResumenExpiracion.Name = "lblFiltroResumenExpiracion"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenExpiracion, resources.GetString("lblFiltroResumenExpiracion.ToolTip"))
        '
        'flpFiltroResumenEtiquetas
        '
        Me.flpFiltroResumenEtiquetas.AccessibleDescription = Nothing
        Me.flpFiltroResumenEtiquetas.AccessibleName = Nothing
        resources.ApplyResources(Me.flpFiltroResumenEtiquetas, "flpFiltroResumenEtiquetas")
        Me.flpFiltroResumenEtiquetas.BackgroundImage = Nothing
        Me.flpFiltroResumenEtiquetas.Controls.Add(Me.lblFiltroResumenEtiquetasValor)
        Me.flpFiltroResumenEtiquetas.Controls.Add(Me.lblFiltroResumenEtiquetas)
        Me.flpFiltroResumenEtiquetas.Font = Nothing
        Me.flpFiltroResumenEtiquetas.MaximumSize = New System.Drawing.Size(736, 400)
        Me.flpFiltroResumenEtiquetas.Name = "flpFiltroResumenEtiquetas"
        Me.ttHelp.SetToolTip(Me.flpFiltroResumenEtiquetas, resources.GetString("flpFiltroResumenEtiquetas.ToolTip"))
        '
        'lblFiltroResumenEtiquetasValor
        '
        Me.lblFiltroResumenEtiquetasValor.AccessibleDescription = Nothing
        Me.lblFiltroResumenEtiquetasValor.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenEtiquetasValor, "lblFiltroResumenEtiquetasValor")
        Me.lblFiltroResumenEtiquetasValor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblFiltroResumenEtiquetasValor.Name = "lblFiltroResumenEtiquetasValor"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenEtiquetasValor, resources.GetString("lblFiltroResumenEtiquetasValor.ToolTip"))
        '
        'lblFiltroResumenEtiquetas
        '
        Me.lblFiltroResumenEtiquetas.AccessibleDescription = Nothing
        Me.lblFiltroResumenEtiquetas.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenEtiquetas, "lblFiltroResumenEtiquetas")
        Me.lblFiltroResumenEtiquetas.Font = Nothing
        Me.lblFiltroResumenEtiquetas.Name = "lblFiltroResumenEtiquetas"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenEtiquetas, resources.GetString("lblFiltroResumenEtiquetas.ToolTip"))
        '
        'lblFiltroResumenEmpty
        '
        Me.lblFiltroResumenEmpty.AccessibleDescription = Nothing
        Me.lblFiltroResumenEmpty.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFiltroResumenEmpty, "lblFiltroResumenEmpty")
        Me.lblFiltroResumenEmpty.Font = Nothing
        Me.lblFiltroResumenEmpty.Name = "lblFiltroResumenEmpty"
        Me.ttHelp.SetToolTip(Me.lblFiltroResumenEmpty, resources.GetString("lblFiltroResumenEmpty.ToolTip"))
        '
        'gbParametrosBusqueda
        '
        Me.gbParametrosBusqueda.AccessibleDescription = Nothing
        Me.gbParametrosBusqueda.AccessibleName = Nothing
        resources.ApplyResources(Me.gbParametrosBusqueda, "gbParametrosBusqueda")
        Me.gbParametrosBusqueda.BackgroundImage = Nothing
        Me.gbParametrosBusqueda.Controls.Add(Me.cbEtiquetas)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkEtiquetas)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkDominio)
        Me.gbParametrosBusqueda.Controls.Add(Me.gbEtiquetas)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkFechaExpiracion)
        Me.gbParametrosBusqueda.Controls.Add(Me.cbDominio)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkFechaDominio)
        Me.gbParametrosBusqueda.Controls.Add(Me.cbContactoFiltro)
        Me.gbParametrosBusqueda.Controls.Add(Me.cbDNS)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkContacto)
        Me.gbParametrosBusqueda.Controls.Add(Me.cbContactoTipo)
        Me.gbParametrosBusqueda.Controls.Add(Me.txContacto)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkExtension)
        Me.gbParametrosBusqueda.Controls.Add(Me.txDominio)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkEstado)
        Me.gbParametrosBusqueda.Controls.Add(Me.cbExtension)
        Me.gbParametrosBusqueda.Controls.Add(Me.cbEstado)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkDNS)
        Me.gbParametrosBusqueda.Controls.Add(Me.gbFechaDominio)
        Me.gbParametrosBusqueda.Controls.Add(Me.gbFechaExpiracion)
        Me.gbParametrosBusqueda.Font = Nothing
        Me.gbParametrosBusqueda.Name = "gbParametrosBusqueda"
        Me.gbParametrosBusqueda.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbParametrosBusqueda, resources.GetString("gbParametrosBusqueda.ToolTip"))
        '
        'cbEtiquetas
        '
        Me.cbEtiquetas.AccessibleDescription = Nothing
        Me.cbEtiquetas.AccessibleName = Nothing
        resources.ApplyResources(Me.cbEtiquetas, "cbEtiquetas")
        Me.cbEtiquetas.BackgroundImage = Nothing
        Me.cbEtiquetas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEtiquetas.Font = Nothing
        Me.cbEtiquetas.FormattingEnabled = True
        Me.cbEtiquetas.Items.AddRange(New Object() {resources.GetString("cbEtiquetas.Items"), resources.GetString("cbEtiquetas.Items1"), resources.GetString("cbEtiquetas.Items2")})
        Me.cbEtiquetas.Name = "cbEtiquetas"
        Me.ttHelp.SetToolTip(Me.cbEtiquetas, resources.GetString("cbEtiquetas.ToolTip"))
        '
        'chkEtiquetas
        '
        Me.chkEtiquetas.AccessibleDescription = Nothing
        Me.chkEtiquetas.AccessibleName = Nothing
        resources.ApplyResources(Me.chkEtiquetas, "chkEtiquetas")
        Me.chkEtiquetas.BackgroundImage = Nothing
        Me.chkEtiquetas.Font = Nothing
        Me.chkEtiquetas.Name = "chkEtiquetas"
        Me.ttHelp.SetToolTip(Me.chkEtiquetas, resources.GetString("chkEtiquetas.ToolTip"))
        Me.chkEtiquetas.UseVisualStyleBackColor = True
        '
        'chkDominio
        '
        Me.chkDominio.AccessibleDescription = Nothing
        Me.chkDominio.AccessibleName = Nothing
        resources.ApplyResources(Me.chkDominio, "chkDominio")
        Me.chkDominio.BackgroundImage = Nothing
        Me.chkDominio.Font = Nothing
        Me.chkDominio.Name = "chkDominio"
        Me.ttHelp.SetToolTip(Me.chkDominio, resources.GetString("chkDominio.ToolTip"))
        Me.chkDominio.UseVisualStyleBackColor = True
        '
        'gbEtiquetas
        '
        Me.gbEtiquetas.AccessibleDescription = Nothing
        Me.gbEtiquetas.AccessibleName = Nothing
        resources.ApplyResources(Me.gbEtiquetas, "gbEtiquetas")
        Me.gbEtiquetas.BackgroundImage = Nothing
        Me.gbEtiquetas.Controls.Add(Me.lvEtiquetas)
        Me.gbEtiquetas.Font = Nothing
        Me.gbEtiquetas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbEtiquetas.Name = "gbEtiquetas"
        Me.gbEtiquetas.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbEtiquetas, resources.GetString("gbEtiquetas.ToolTip"))
        '
        'lvEtiquetas
        '
        Me.lvEtiquetas.AccessibleDescription = Nothing
        Me.lvEtiquetas.AccessibleName = Nothing
        resources.ApplyResources(Me.lvEtiquetas, "lvEtiquetas")
        Me.lvEtiquetas.BackgroundImage = Nothing
        Me.lvEtiquetas.CheckBoxes = True
        Me.lvEtiquetas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvEtiquetas.Font = Nothing
        Me.lvEtiquetas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvEtiquetas.Name = "lvEtiquetas"
        Me.ttHelp.SetToolTip(Me.lvEtiquetas, resources.GetString("lvEtiquetas.ToolTip"))
        Me.lvEtiquetas.UseCompatibleStateImageBehavior = False
        Me.lvEtiquetas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'chkFechaExpiracion
        '
        Me.chkFechaExpiracion.AccessibleDescription = Nothing
        Me.chkFechaExpiracion.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFechaExpiracion, "chkFechaExpiracion")
        Me.chkFechaExpiracion.BackgroundImage = Nothing
        Me.chkFechaExpiracion.Font = Nothing
        Me.chkFechaExpiracion.Name = "chkFechaExpiracion"
        Me.ttHelp.SetToolTip(Me.chkFechaExpiracion, resources.GetString("chkFechaExpiracion.ToolTip"))
        Me.chkFechaExpiracion.UseVisualStyleBackColor = True
        '
        'cbDominio
        '
        Me.cbDominio.AccessibleDescription = Nothing
        Me.cbDominio.AccessibleName = Nothing
        resources.ApplyResources(Me.cbDominio, "cbDominio")
        Me.cbDominio.BackgroundImage = Nothing
        Me.cbDominio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDominio.Font = Nothing
        Me.cbDominio.FormattingEnabled = True
        Me.cbDominio.Name = "cbDominio"
        Me.ttHelp.SetToolTip(Me.cbDominio, resources.GetString("cbDominio.ToolTip"))
        '
        'chkFechaDominio
        '
        Me.chkFechaDominio.AccessibleDescription = Nothing
        Me.chkFechaDominio.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFechaDominio, "chkFechaDominio")
        Me.chkFechaDominio.BackgroundImage = Nothing
        Me.chkFechaDominio.Font = Nothing
        Me.chkFechaDominio.Name = "chkFechaDominio"
        Me.ttHelp.SetToolTip(Me.chkFechaDominio, resources.GetString("chkFechaDominio.ToolTip"))
        Me.chkFechaDominio.UseVisualStyleBackColor = True
        '
        'cbContactoFiltro
        '
        Me.cbContactoFiltro.AccessibleDescription = Nothing
        Me.cbContactoFiltro.AccessibleName = Nothing
        resources.ApplyResources(Me.cbContactoFiltro, "cbContactoFiltro")
        Me.cbContactoFiltro.BackgroundImage = Nothing
        Me.cbContactoFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContactoFiltro.Font = Nothing
        Me.cbContactoFiltro.FormattingEnabled = True
        Me.cbContactoFiltro.Name = "cbContactoFiltro"
        Me.ttHelp.SetToolTip(Me.cbContactoFiltro, resources.GetString("cbContactoFiltro.ToolTip"))
        '
        'cbDNS
        '
        Me.cbDNS.AccessibleDescription = Nothing
        Me.cbDNS.AccessibleName = Nothing
        resources.ApplyResources(Me.cbDNS, "cbDNS")
        Me.cbDNS.BackgroundImage = Nothing
        Me.cbDNS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDNS.Font = Nothing
        Me.cbDNS.FormattingEnabled = True
        Me.cbDNS.Name = "cbDNS"
        Me.ttHelp.SetToolTip(Me.cbDNS, resources.GetString("cbDNS.ToolTip"))
        '
        'chkContacto
        '
        Me.chkContacto.AccessibleDescription = Nothing
        Me.chkContacto.AccessibleName = Nothing
        resources.ApplyResources(Me.chkContacto, "chkContacto")
        Me.chkContacto.BackgroundImage = Nothing
        Me.chkContacto.Font = Nothing
        Me.chkContacto.Name = "chkContacto"
        Me.ttHelp.SetToolTip(Me.chkContacto, resources.GetString("chkContacto.ToolTip"))
        Me.chkContacto.UseVisualStyleBackColor = True
        '
        'cbContactoTipo
        '
        Me.cbContactoTipo.AccessibleDescription = Nothing
        Me.cbContactoTipo.AccessibleName = Nothing
        resources.ApplyResources(Me.cbContactoTipo, "cbContactoTipo")
        Me.cbContactoTipo.BackgroundImage = Nothing
        Me.cbContactoTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContactoTipo.Font = Nothing
        Me.cbContactoTipo.FormattingEnabled = True
        Me.cbContactoTipo.Name = "cbContactoTipo"
        Me.ttHelp.SetToolTip(Me.cbContactoTipo, resources.GetString("cbContactoTipo.ToolTip"))
        '
        'txContacto
        '
        Me.txContacto.AccessibleDescription = Nothing
        Me.txContacto.AccessibleName = Nothing
        resources.ApplyResources(Me.txContacto, "txContacto")
        Me.txContacto.BackgroundImage = Nothing
        Me.txContacto.Font = Nothing
        Me.txContacto.Name = "txContacto"
        Me.ttHelp.SetToolTip(Me.txContacto, resources.GetString("txContacto.ToolTip"))
        '
        'chkExtension
        '
        Me.chkExtension.AccessibleDescription = Nothing
        Me.chkExtension.AccessibleName = Nothing
        resources.ApplyResources(Me.chkExtension, "chkExtension")
        Me.chkExtension.BackgroundImage = Nothing
        Me.chkExtension.Font = Nothing
        Me.chkExtension.Name = "chkExtension"
        Me.ttHelp.SetToolTip(Me.chkExtension, resources.GetString("chkExtension.ToolTip"))
        Me.chkExtension.UseVisualStyleBackColor = True
        '
        'txDominio
        '
        Me.txDominio.AccessibleDescription = Nothing
        Me.txDominio.AccessibleName = Nothing
        resources.ApplyResources(Me.txDominio, "txDominio")
        Me.txDominio.BackgroundImage = Nothing
        Me.txDominio.Font = Nothing
        Me.txDominio.Name = "txDominio"
        Me.ttHelp.SetToolTip(Me.txDominio, resources.GetString("txDominio.ToolTip"))
        '
        'chkEstado
        '
        Me.chkEstado.AccessibleDescription = Nothing
        Me.chkEstado.AccessibleName = Nothing
        resources.ApplyResources(Me.chkEstado, "chkEstado")
        Me.chkEstado.BackgroundImage = Nothing
        Me.chkEstado.Font = Nothing
        Me.chkEstado.Name = "chkEstado"
        Me.ttHelp.SetToolTip(Me.chkEstado, resources.GetString("chkEstado.ToolTip"))
        Me.chkEstado.UseVisualStyleBackColor = True
        '
        'cbExtension
        '
        Me.cbExtension.AccessibleDescription = Nothing
        Me.cbExtension.AccessibleName = Nothing
        resources.ApplyResources(Me.cbExtension, "cbExtension")
        Me.cbExtension.BackgroundImage = Nothing
        Me.cbExtension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbExtension.Font = Nothing
        Me.cbExtension.FormattingEnabled = True
        Me.cbExtension.Name = "cbExtension"
        Me.ttHelp.SetToolTip(Me.cbExtension, resources.GetString("cbExtension.ToolTip"))
        '
        'cbEstado
        '
        Me.cbEstado.AccessibleDescription = Nothing
        Me.cbEstado.AccessibleName = Nothing
        resources.ApplyResources(Me.cbEstado, "cbEstado")
        Me.cbEstado.BackgroundImage = Nothing
        Me.cbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEstado.Font = Nothing
        Me.cbEstado.FormattingEnabled = True
        Me.cbEstado.Name = "cbEstado"
        Me.ttHelp.SetToolTip(Me.cbEstado, resources.GetString("cbEstado.ToolTip"))
        '
        'chkDNS
        '
        Me.chkDNS.AccessibleDescription = Nothing
        Me.chkDNS.AccessibleName = Nothing
        resources.ApplyResources(Me.chkDNS, "chkDNS")
        Me.chkDNS.BackgroundImage = Nothing
        Me.chkDNS.Font = Nothing
        Me.chkDNS.Name = "chkDNS"
        Me.ttHelp.SetToolTip(Me.chkDNS, resources.GetString("chkDNS.ToolTip"))
        Me.chkDNS.UseVisualStyleBackColor = True
        '
        'gbFechaDominio
        '
        Me.gbFechaDominio.AccessibleDescription = Nothing
        Me.gbFechaDominio.AccessibleName = Nothing
        resources.ApplyResources(Me.gbFechaDominio, "gbFechaDominio")
        Me.gbFechaDominio.BackgroundImage = Nothing
        Me.gbFechaDominio.Controls.Add(Me.pnFechaDominioEntre)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioMes)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioSemana)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioMeses)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioEntre)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioAno)
        Me.gbFechaDominio.Font = Nothing
        Me.gbFechaDominio.Name = "gbFechaDominio"
        Me.gbFechaDominio.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbFechaDominio, resources.GetString("gbFechaDominio.ToolTip"))
        '
        'pnFechaDominioEntre
        '
        Me.pnFechaDominioEntre.AccessibleDescription = Nothing
        Me.pnFechaDominioEntre.AccessibleName = Nothing
        resources.ApplyResources(Me.pnFechaDominioEntre, "pnFechaDominioEntre")
        Me.pnFechaDominioEntre.BackgroundImage = Nothing
        Me.pnFechaDominioEntre.Controls.Add(Me.lblFechaDominioEntre)
        Me.pnFechaDominioEntre.Controls.Add(Me.dtpFechaDominioEntreIni)
        Me.pnFechaDominioEntre.Controls.Add(Me.dtpFechaDominioEntreFin)
        Me.pnFechaDominioEntre.Font = Nothing
        Me.pnFechaDominioEntre.Name = "pnFechaDominioEntre"
        Me.ttHelp.SetToolTip(Me.pnFechaDominioEntre, resources.GetString("pnFechaDominioEntre.ToolTip"))
        '
        'lblFechaDominioEntre
        '
        Me.lblFechaDominioEntre.AccessibleDescription = Nothing
        Me.lblFechaDominioEntre.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFechaDominioEntre, "lblFechaDominioEntre")
        Me.lblFechaDominioEntre.Font = Nothing
        Me.lblFechaDominioEntre.Name = "lblFechaDominioEntre"
        Me.ttHelp.SetToolTip(Me.lblFechaDominioEntre, resources.GetString("lblFechaDominioEntre.ToolTip"))
        '
        'dtpFechaDominioEntreIni
        '
        Me.dtpFechaDominioEntreIni.AccessibleDescription = Nothing
        Me.dtpFechaDominioEntreIni.AccessibleName = Nothing
        resources.ApplyResources(Me.dtpFechaDominioEntreIni, "dtpFechaDominioEntreIni")
        Me.dtpFechaDominioEntreIni.BackgroundImage = Nothing
        Me.dtpFechaDominioEntreIni.CalendarFont = Nothing
        Me.dtpFechaDominioEntreIni.CustomFormat = Nothing
        Me.dtpFechaDominioEntreIni.Font = Nothing
        Me.dtpFechaDominioEntreIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDominioEntreIni.Name = "dtpFechaDominioEntreIni"
        Me.ttHelp.SetToolTip(Me.dtpFechaDominioEntreIni, resources.GetString("dtpFechaDominioEntreIni.ToolTip"))
        '
        'dtpFechaDominioEntreFin
        '
        Me.dtpFechaDominioEntreFin.AccessibleDescription = Nothing
        Me.dtpFechaDominioEntreFin.AccessibleName = Nothing
        resources.ApplyResources(Me.dtpFechaDominioEntreFin, "dtpFechaDominioEntreFin")
        Me.dtpFechaDominioEntreFin.BackgroundImage = Nothing
        Me.dtpFechaDominioEntreFin.CalendarFont = Nothing
        Me.dtpFechaDominioEntreFin.CustomFormat = Nothing
        Me.dtpFechaDominioEntreFin.Font = Nothing
        Me.dtpFechaDominioEntreFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDominioEntreFin.Name = "dtpFechaDominioEntreFin"
        Me.ttHelp.SetToolTip(Me.dtpFechaDominioEntreFin, resources.GetString("dtpFechaDominioEntreFin.ToolTip"))
        '
        'rbFechaDominioMes
        '
        Me.rbFechaDominioMes.AccessibleDescription = Nothing
        Me.rbFechaDominioMes.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaDominioMes, "rbFechaDominioMes")
        Me.rbFechaDominioMes.BackgroundImage = Nothing
        Me.rbFechaDominioMes.Font = Nothing
        Me.rbFechaDominioMes.Name = "rbFechaDominioMes"
        Me.rbFechaDominioMes.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaDominioMes, resources.GetString("rbFechaDominioMes.ToolTip"))
        Me.rbFechaDominioMes.UseVisualStyleBackColor = True
        '
        'rbFechaDominioSemana
        '
        Me.rbFechaDominioSemana.AccessibleDescription = Nothing
        Me.rbFechaDominioSemana.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaDominioSemana, "rbFechaDominioSemana")
        Me.rbFechaDominioSemana.BackgroundImage = Nothing
        Me.rbFechaDominioSemana.Font = Nothing
        Me.rbFechaDominioSemana.Name = "rbFechaDominioSemana"
        Me.rbFechaDominioSemana.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaDominioSemana, resources.GetString("rbFechaDominioSemana.ToolTip"))
        Me.rbFechaDominioSemana.UseVisualStyleBackColor = True
        '
        'rbFechaDominioMeses
        '
        Me.rbFechaDominioMeses.AccessibleDescription = Nothing
        Me.rbFechaDominioMeses.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaDominioMeses, "rbFechaDominioMeses")
        Me.rbFechaDominioMeses.BackgroundImage = Nothing
        Me.rbFechaDominioMeses.Font = Nothing
        Me.rbFechaDominioMeses.Name = "rbFechaDominioMeses"
        Me.rbFechaDominioMeses.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaDominioMeses, resources.GetString("rbFechaDominioMeses.ToolTip"))
        Me.rbFechaDominioMeses.UseVisualStyleBackColor = True
        '
        'rbFechaDominioEntre
        '
        Me.rbFechaDominioEntre.AccessibleDescription = Nothing
        Me.rbFechaDominioEntre.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaDominioEntre, "rbFechaDominioEntre")
        Me.rbFechaDominioEntre.BackgroundImage = Nothing
        Me.rbFechaDominioEntre.Font = Nothing
        Me.rbFechaDominioEntre.Name = "rbFechaDominioEntre"
        Me.rbFechaDominioEntre.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaDominioEntre, resources.GetString("rbFechaDominioEntre.ToolTip"))
        Me.rbFechaDominioEntre.UseVisualStyleBackColor = True
        '
        'rbFechaDominioAno
        '
        Me.rbFechaDominioAno.AccessibleDescription = Nothing
        Me.rbFechaDominioAno.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaDominioAno, "rbFechaDominioAno")
        Me.rbFechaDominioAno.BackgroundImage = Nothing
        Me.rbFechaDominioAno.Font = Nothing
        Me.rbFechaDominioAno.Name = "rbFechaDominioAno"
        Me.rbFechaDominioAno.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaDominioAno, resources.GetString("rbFechaDominioAno.ToolTip"))
        Me.rbFechaDominioAno.UseVisualStyleBackColor = True
        '
        'gbFechaExpiracion
        '
        Me.gbFechaExpiracion.AccessibleDescription = Nothing
        Me.gbFechaExpiracion.AccessibleName = Nothing
        resources.ApplyResources(Me.gbFechaExpiracion, "gbFechaExpiracion")
        Me.gbFechaExpiracion.BackgroundImage = Nothing
        Me.gbFechaExpiracion.Controls.Add(Me.pnFechaExpiracionEntre)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionMes)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionSemana)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionMeses)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionEntre)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionAno)
        Me.gbFechaExpiracion.Font = Nothing
        Me.gbFechaExpiracion.Name = "gbFechaExpiracion"
        Me.gbFechaExpiracion.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbFechaExpiracion, resources.GetString("gbFechaExpiracion.ToolTip"))
        '
        'pnFechaExpiracionEntre
        '
        Me.pnFechaExpiracionEntre.AccessibleDescription = Nothing
        Me.pnFechaExpiracionEntre.AccessibleName = Nothing
        resources.ApplyResources(Me.pnFechaExpiracionEntre, "pnFechaExpiracionEntre")
        Me.pnFechaExpiracionEntre.BackgroundImage = Nothing
        Me.pnFechaExpiracionEntre.Controls.Add(Me.lblFechaExpiracionEntre)
        Me.pnFechaExpiracionEntre.Controls.Add(Me.dtpFechaExpiracionEntreIni)
        Me.pnFechaExpiracionEntre.Controls.Add(Me.dtpFechaExpiracionEntreFin)
        Me.pnFechaExpiracionEntre.Font = Nothing
        Me.pnFechaExpiracionEntre.Name = "pnFechaExpiracionEntre"
        Me.ttHelp.SetToolTip(Me.pnFechaExpiracionEntre, resources.GetString("pnFechaExpiracionEntre.ToolTip"))
        '
        'lblFechaExpiracionEntre
        '
        Me.lblFechaExpiracionEntre.AccessibleDescription = Nothing
        Me.lblFechaExpiracionEntre.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFechaExpiracionEntre, "lblFechaExpiracionEntre")
        Me.lblFechaExpiracionEntre.Font = Nothing
        Me.lblFechaExpiracionEntre.Name = "lblFechaExpiracionEntre"
        Me.ttHelp.SetToolTip(Me.lblFechaExpiracionEntre, resources.GetString("lblFechaExpiracionEntre.ToolTip"))
        '
        'dtpFechaExpiracionEntreIni
        '
        Me.dtpFechaExpiracionEntreIni.AccessibleDescription = Nothing
        Me.dtpFechaExpiracionEntreIni.AccessibleName = Nothing
        resources.ApplyResources(Me.dtpFechaExpiracionEntreIni, "dtpFechaExpiracionEntreIni")
        Me.dtpFechaExpiracionEntreIni.BackgroundImage = Nothing
        Me.dtpFechaExpiracionEntreIni.CalendarFont = Nothing
        Me.dtpFechaExpiracionEntreIni.CustomFormat = Nothing
        Me.dtpFechaExpiracionEntreIni.Font = Nothing
        Me.dtpFechaExpiracionEntreIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaExpiracionEntreIni.Name = "dtpFechaExpiracionEntreIni"
        Me.ttHelp.SetToolTip(Me.dtpFechaExpiracionEntreIni, resources.GetString("dtpFechaExpiracionEntreIni.ToolTip"))
        '
        'dtpFechaExpiracionEntreFin
        '
        Me.dtpFechaExpiracionEntreFin.AccessibleDescription = Nothing
        Me.dtpFechaExpiracionEntreFin.AccessibleName = Nothing
        resources.ApplyResources(Me.dtpFechaExpiracionEntreFin, "dtpFechaExpiracionEntreFin")
        Me.dtpFechaExpiracionEntreFin.BackgroundImage = Nothing
        Me.dtpFechaExpiracionEntreFin.CalendarFont = Nothing
        Me.dtpFechaExpiracionEntreFin.CustomFormat = Nothing
        Me.dtpFechaExpiracionEntreFin.Font = Nothing
        Me.dtpFechaExpiracionEntreFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaExpiracionEntreFin.Name = "dtpFechaExpiracionEntreFin"
        Me.ttHelp.SetToolTip(Me.dtpFechaExpiracionEntreFin, resources.GetString("dtpFechaExpiracionEntreFin.ToolTip"))
        '
        'rbFechaExpiracionMes
        '
        Me.rbFechaExpiracionMes.AccessibleDescription = Nothing
        Me.rbFechaExpiracionMes.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaExpiracionMes, "rbFechaExpiracionMes")
        Me.rbFechaExpiracionMes.BackgroundImage = Nothing
        Me.rbFechaExpiracionMes.Font = Nothing
        Me.rbFechaExpiracionMes.Name = "rbFechaExpiracionMes"
        Me.rbFechaExpiracionMes.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaExpiracionMes, resources.GetString("rbFechaExpiracionMes.ToolTip"))
        Me.rbFechaExpiracionMes.UseVisualStyleBackColor = True
        '
        'rbFechaExpiracionSemana
        '
        Me.rbFechaExpiracionSemana.AccessibleDescription = Nothing
        Me.rbFechaExpiracionSemana.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaExpiracionSemana, "rbFechaExpiracionSemana")
        Me.rbFechaExpiracionSemana.BackgroundImage = Nothing
        Me.rbFechaExpiracionSemana.Font = Nothing
        Me.rbFechaExpiracionSemana.Name = "rbFechaExpiracionSemana"
        Me.rbFechaExpiracionSemana.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaExpiracionSemana, resources.GetString("rbFechaExpiracionSemana.ToolTip"))
        Me.rbFechaExpiracionSemana.UseVisualStyleBackColor = True
        '
        'rbFechaExpiracionMeses
        '
        Me.rbFechaExpiracionMeses.AccessibleDescription = Nothing
        Me.rbFechaExpiracionMeses.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaExpiracionMeses, "rbFechaExpiracionMeses")
        Me.rbFechaExpiracionMeses.BackgroundImage = Nothing
        Me.rbFechaExpiracionMeses.Font = Nothing
        Me.rbFechaExpiracionMeses.Name = "rbFechaExpiracionMeses"
        Me.rbFechaExpiracionMeses.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaExpiracionMeses, resources.GetString("rbFechaExpiracionMeses.ToolTip"))
        Me.rbFechaExpiracionMeses.UseVisualStyleBackColor = True
        '
        'rbFechaExpiracionEntre
        '
        Me.rbFechaExpiracionEntre.AccessibleDescription = Nothing
        Me.rbFechaExpiracionEntre.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaExpiracionEntre, "rbFechaExpiracionEntre")
        Me.rbFechaExpiracionEntre.BackgroundImage = Nothing
        Me.rbFechaExpiracionEntre.Font = Nothing
        Me.rbFechaExpiracionEntre.Name = "rbFechaExpiracionEntre"
        Me.rbFechaExpiracionEntre.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaExpiracionEntre, resources.GetString("rbFechaExpiracionEntre.ToolTip"))
        Me.rbFechaExpiracionEntre.UseVisualStyleBackColor = True
        '
        'rbFechaExpiracionAno
        '
        Me.rbFechaExpiracionAno.AccessibleDescription = Nothing
        Me.rbFechaExpiracionAno.AccessibleName = Nothing
        resources.ApplyResources(Me.rbFechaExpiracionAno, "rbFechaExpiracionAno")
        Me.rbFechaExpiracionAno.BackgroundImage = Nothing
        Me.rbFechaExpiracionAno.Font = Nothing
        Me.rbFechaExpiracionAno.Name = "rbFechaExpiracionAno"
        Me.rbFechaExpiracionAno.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbFechaExpiracionAno, resources.GetString("rbFechaExpiracionAno.ToolTip"))
        Me.rbFechaExpiracionAno.UseVisualStyleBackColor = True
        '
        'scMain
        '
        Me.scMain.AccessibleDescription = Nothing
        Me.scMain.AccessibleName = Nothing
        resources.ApplyResources(Me.scMain, "scMain")
        Me.scMain.BackgroundImage = Nothing
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scMain.Font = Nothing
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.AccessibleDescription = Nothing
        Me.scMain.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.scMain.Panel1, "scMain.Panel1")
        Me.scMain.Panel1.BackgroundImage = Nothing
        Me.scMain.Panel1.Controls.Add(Me.scFinder)
        Me.scMain.Panel1.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scMain.Panel1, resources.GetString("scMain.Panel1.ToolTip"))
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.AccessibleDescription = Nothing
        Me.scMain.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.scMain.Panel2, "scMain.Panel2")
        Me.scMain.Panel2.BackgroundImage = Nothing
        Me.scMain.Panel2.Controls.Add(Me.scActions)
        Me.scMain.Panel2.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scMain.Panel2, resources.GetString("scMain.Panel2.ToolTip"))
        Me.ttHelp.SetToolTip(Me.scMain, resources.GetString("scMain.ToolTip"))
        '
        'scActions
        '
        Me.scActions.AccessibleDescription = Nothing
        Me.scActions.AccessibleName = Nothing
        resources.ApplyResources(Me.scActions, "scActions")
        Me.scActions.BackgroundImage = Nothing
        Me.scActions.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scActions.Font = Nothing
        Me.scActions.Name = "scActions"
        '
        'scActions.Panel1
        '
        Me.scActions.Panel1.AccessibleDescription = Nothing
        Me.scActions.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.scActions.Panel1, "scActions.Panel1")
        Me.scActions.Panel1.BackgroundImage = Nothing
        Me.scActions.Panel1.Controls.Add(Me.ssActions)
        Me.scActions.Panel1.Controls.Add(Me.lvResults)
        Me.scActions.Panel1.Controls.Add(Me.cbMostrar)
        Me.scActions.Panel1.Controls.Add(Me.lblMostrar)
        Me.scActions.Panel1.Controls.Add(Me.buMostrar)
        Me.scActions.Panel1.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scActions.Panel1, resources.GetString("scActions.Panel1.ToolTip"))
        '
        'scActions.Panel2
        '
        Me.scActions.Panel2.AccessibleDescription = Nothing
        Me.scActions.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.scActions.Panel2, "scActions.Panel2")
        Me.scActions.Panel2.BackgroundImage = Nothing
        Me.scActions.Panel2.Controls.Add(Me.buDelTasks)
        Me.scActions.Panel2.Controls.Add(Me.tcActions)
        Me.scActions.Panel2.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scActions.Panel2, resources.GetString("scActions.Panel2.ToolTip"))
        Me.ttHelp.SetToolTip(Me.scActions, resources.GetString("scActions.ToolTip"))
        '
        'ssActions
        '
        Me.ssActions.AccessibleDescription = Nothing
        Me.ssActions.AccessibleName = Nothing
        resources.ApplyResources(Me.ssActions, "ssActions")
        Me.ssActions.BackgroundImage = Nothing
        Me.ssActions.Font = Nothing
        Me.ssActions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslRows, Me.tsslPendingTasks})
        Me.ssActions.Name = "ssActions"
        Me.ssActions.SizingGrip = False
        Me.ttHelp.SetToolTip(Me.ssActions, resources.GetString("ssActions.ToolTip"))
        '
        'tsslRows
        '
        Me.tsslRows.AccessibleDescription = Nothing
        Me.tsslRows.AccessibleName = Nothing
        resources.ApplyResources(Me.tsslRows, "tsslRows")
        Me.tsslRows.BackColor = System.Drawing.Color.Transparent
        Me.tsslRows.BackgroundImage = Nothing
        Me.tsslRows.Name = "tsslRows"
        '
        'tsslPendingTasks
        '
        Me.tsslPendingTasks.AccessibleDescription = Nothing
        Me.tsslPendingTasks.AccessibleName = Nothing
        resources.ApplyResources(Me.tsslPendingTasks, "tsslPendingTasks")
        Me.tsslPendingTasks.BackColor = System.Drawing.Color.Transparent
        Me.tsslPendingTasks.BackgroundImage = Nothing
        Me.tsslPendingTasks.Name = "tsslPendingTasks"
        Me.tsslPendingTasks.Spring = True
        '
        'lvResults
        '
        Me.lvResults.AccessibleDescription = Nothing
        Me.lvResults.AccessibleName = Nothing
        resources.ApplyResources(Me.lvResults, "lvResults")
        Me.lvResults.BackgroundImage = Nothing
        Me.lvResults.Font = Nothing
        Me.lvResults.FullRowSelect = True
        Me.lvResults.HideSelection = False
        Me.lvResults.Name = "lvResults"
        Me.ttHelp.SetToolTip(Me.lvResults, resources.GetString("lvResults.ToolTip"))
        Me.lvResults.UseCompatibleStateImageBehavior = False
        Me.lvResults.View = System.Windows.Forms.View.Details
        '
        'cbMostrar
        '
        Me.cbMostrar.AccessibleDescription = Nothing
        Me.cbMostrar.AccessibleName = Nothing
        resources.ApplyResources(Me.cbMostrar, "cbMostrar")
        Me.cbMostrar.BackgroundImage = Nothing
        Me.cbMostrar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMostrar.Font = Nothing
        Me.cbMostrar.FormattingEnabled = True
        Me.cbMostrar.Name = "cbMostrar"
        Me.ttHelp.SetToolTip(Me.cbMostrar, resources.GetString("cbMostrar.ToolTip"))
        '
        'lblMostrar
        '
        Me.lblMostrar.AccessibleDescription = Nothing
        Me.lblMostrar.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMostrar, "lblMostrar")
        Me.lblMostrar.Font = Nothing
        Me.lblMostrar.Name = "lblMostrar"
        Me.ttHelp.SetToolTip(Me.lblMostrar, resources.GetString("lblMostrar.ToolTip"))
        '
        'buMostrar
        '
        Me.buMostrar.AccessibleDescription = Nothing
        Me.buMostrar.AccessibleName = Nothing
        resources.ApplyResources(Me.buMostrar, "buMostrar")
        Me.buMostrar.BackgroundImage = Nothing
        Me.buMostrar.Font = Nothing
        Me.buMostrar.Name = "buMostrar"
        Me.ttHelp.SetToolTip(Me.buMostrar, resources.GetString("buMostrar.ToolTip"))
        Me.buMostrar.UseVisualStyleBackColor = True
        '
        'buDelTasks
        '
        Me.buDelTasks.AccessibleDescription = Nothing
        Me.buDelTasks.AccessibleName = Nothing
        resources.ApplyResources(Me.buDelTasks, "buDelTasks")
        Me.buDelTasks.BackgroundImage = Nothing
        Me.buDelTasks.Font = Nothing
        Me.buDelTasks.Name = "buDelTasks"
        Me.ttHelp.SetToolTip(Me.buDelTasks, resources.GetString("buDelTasks.ToolTip"))
        Me.buDelTasks.UseVisualStyleBackColor = True
        '
        'tcActions
        '
        Me.tcActions.AccessibleDescription = Nothing
        Me.tcActions.AccessibleName = Nothing
        resources.ApplyResources(Me.tcActions, "tcActions")
        Me.tcActions.BackgroundImage = Nothing
        Me.tcActions.Controls.Add(Me.tpDNS)
        Me.tcActions.Controls.Add(Me.tpContacts)
        Me.tcActions.Controls.Add(Me.tpEtiquetas)
        Me.tcActions.Controls.Add(Me.tpOtras)
        Me.tcActions.Font = Nothing
        Me.tcActions.Name = "tcActions"
        Me.tcActions.SelectedIndex = 0
        Me.ttHelp.SetToolTip(Me.tcActions, resources.GetString("tcActions.ToolTip"))
        '
        'tpDNS
        '
        Me.tpDNS.AccessibleDescription = Nothing
        Me.tpDNS.AccessibleName = Nothing
        resources.ApplyResources(Me.tpDNS, "tpDNS")
        Me.tpDNS.BackgroundImage = Nothing
        Me.tpDNS.Controls.Add(Me.cbDNSOld)
        Me.tpDNS.Controls.Add(Me.cbDNSNew)
        Me.tpDNS.Controls.Add(Me.lblDNSChange)
        Me.tpDNS.Controls.Add(Me.chkDNSDel)
        Me.tpDNS.Controls.Add(Me.chkDNSServers)
        Me.tpDNS.Controls.Add(Me.chkDNSSearch)
        Me.tpDNS.Controls.Add(Me.gbDNSServers)
        Me.tpDNS.Font = Nothing
        Me.tpDNS.Name = "tpDNS"
        Me.ttHelp.SetToolTip(Me.tpDNS, resources.GetString("tpDNS.ToolTip"))
        Me.tpDNS.UseVisualStyleBackColor = True
        '
        'cbDNSOld
        '
        Me.cbDNSOld.AccessibleDescription = Nothing
        Me.cbDNSOld.AccessibleName = Nothing
        resources.ApplyResources(Me.cbDNSOld, "cbDNSOld")
        Me.cbDNSOld.BackgroundImage = Nothing
        Me.cbDNSOld.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDNSOld.Font = Nothing
        Me.cbDNSOld.FormattingEnabled = True
        Me.cbDNSOld.Name = "cbDNSOld"
        Me.ttHelp.SetToolTip(Me.cbDNSOld, resources.GetString("cbDNSOld.ToolTip"))
        '
        'cbDNSNew
        '
        Me.cbDNSNew.AccessibleDescription = Nothing
        Me.cbDNSNew.AccessibleName = Nothing
        resources.ApplyResources(Me.cbDNSNew, "cbDNSNew")
        Me.cbDNSNew.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbDNSNew.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cbDNSNew.BackgroundImage = Nothing
        Me.cbDNSNew.Font = Nothing
        Me.cbDNSNew.FormattingEnabled = True
        Me.cbDNSNew.Name = "cbDNSNew"
        Me.ttHelp.SetToolTip(Me.cbDNSNew, resources.GetString("cbDNSNew.ToolTip"))
        '
        'lblDNSChange
        '
        Me.lblDNSChange.AccessibleDescription = Nothing
        Me.lblDNSChange.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDNSChange, "lblDNSChange")
        Me.lblDNSChange.Font = Nothing
        Me.lblDNSChange.Name = "lblDNSChange"
        Me.ttHelp.SetToolTip(Me.lblDNSChange, resources.GetString("lblDNSChange.ToolTip"))
        '
        'chkDNSDel
        '
        Me.chkDNSDel.AccessibleDescription = Nothing
        Me.chkDNSDel.AccessibleName = Nothing
        resources.ApplyResources(Me.chkDNSDel, "chkDNSDel")
        Me.chkDNSDel.BackgroundImage = Nothing
        Me.chkDNSDel.Font = Nothing
        Me.chkDNSDel.Name = "chkDNSDel"
        Me.ttHelp.SetToolTip(Me.chkDNSDel, resources.GetString("chkDNSDel.ToolTip"))
        Me.chkDNSDel.UseVisualStyleBackColor = True
        '
        'chkDNSServers
        '
        Me.chkDNSServers.AccessibleDescription = Nothing
        Me.chkDNSServers.AccessibleName = Nothing
        resources.ApplyResources(Me.chkDNSServers, "chkDNSServers")
        Me.chkDNSServers.BackgroundImage = Nothing
        Me.chkDNSServers.Font = Nothing
        Me.chkDNSServers.Name = "chkDNSServers"
        Me.ttHelp.SetToolTip(Me.chkDNSServers, resources.GetString("chkDNSServers.ToolTip"))
        Me.chkDNSServers.UseVisualStyleBackColor = True
        '
        'chkDNSSearch
        '
        Me.chkDNSSearch.AccessibleDescription = Nothing
        Me.chkDNSSearch.AccessibleName = Nothing
        resources.ApplyResources(Me.chkDNSSearch, "chkDNSSearch")
        Me.chkDNSSearch.BackgroundImage = Nothing
        Me.chkDNSSearch.Font = Nothing
        Me.chkDNSSearch.Name = "chkDNSSearch"
        Me.ttHelp.SetToolTip(Me.chkDNSSearch, resources.GetString("chkDNSSearch.ToolTip"))
        Me.chkDNSSearch.UseVisualStyleBackColor = True
        '
        'gbDNSServers
        '
        Me.gbDNSServers.AccessibleDescription = Nothing
        Me.gbDNSServers.AccessibleName = Nothing
        resources.ApplyResources(Me.gbDNSServers, "gbDNSServers")
        Me.gbDNSServers.BackgroundImage = Nothing
        Me.gbDNSServers.Controls.Add(Me.lblDNSServers)
        Me.gbDNSServers.Controls.Add(Me.buDNSDel)
        Me.gbDNSServers.Controls.Add(Me.buDNSAdd)
        Me.gbDNSServers.Controls.Add(Me.flpDNSs)
        Me.gbDNSServers.Font = Nothing
        Me.gbDNSServers.Name = "gbDNSServers"
        Me.gbDNSServers.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbDNSServers, resources.GetString("gbDNSServers.ToolTip"))
        '
        'lblDNSServers
        '
        Me.lblDNSServers.AccessibleDescription = Nothing
        Me.lblDNSServers.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDNSServers, "lblDNSServers")
        Me.lblDNSServers.Font = Nothing
        Me.lblDNSServers.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblDNSServers.Name = "lblDNSServers"
        Me.ttHelp.SetToolTip(Me.lblDNSServers, resources.GetString("lblDNSServers.ToolTip"))
        '
        'buDNSDel
        '
        Me.buDNSDel.AccessibleDescription = Nothing
        Me.buDNSDel.AccessibleName = Nothing
        resources.ApplyResources(Me.buDNSDel, "buDNSDel")
        Me.buDNSDel.BackgroundImage = Nothing
        Me.buDNSDel.Font = Nothing
        Me.buDNSDel.Name = "buDNSDel"
        Me.ttHelp.SetToolTip(Me.buDNSDel, resources.GetString("buDNSDel.ToolTip"))
        Me.buDNSDel.UseVisualStyleBackColor = True
        '
        'buDNSAdd
        '
        Me.buDNSAdd.AccessibleDescription = Nothing
        Me.buDNSAdd.AccessibleName = Nothing
        resources.ApplyResources(Me.buDNSAdd, "buDNSAdd")
        Me.buDNSAdd.BackgroundImage = Nothing
        Me.buDNSAdd.Font = Nothing
        Me.buDNSAdd.Name = "buDNSAdd"
        Me.ttHelp.SetToolTip(Me.buDNSAdd, resources.GetString("buDNSAdd.ToolTip"))
        Me.buDNSAdd.UseVisualStyleBackColor = True
        '
        'flpDNSs
        '
        Me.flpDNSs.AccessibleDescription = Nothing
        Me.flpDNSs.AccessibleName = Nothing
        resources.ApplyResources(Me.flpDNSs, "flpDNSs")
        Me.flpDNSs.BackgroundImage = Nothing
        Me.flpDNSs.Controls.Add(Me.lblDNS)
        Me.flpDNSs.Controls.Add(Me.txDNSChange1)
        Me.flpDNSs.Font = Nothing
        Me.flpDNSs.Name = "flpDNSs"
        Me.ttHelp.SetToolTip(Me.flpDNSs, resources.GetString("flpDNSs.ToolTip"))
        '
        'lblDNS
        '
        Me.lblDNS.AccessibleDescription = Nothing
        Me.lblDNS.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDNS, "lblDNS")
        Me.lblDNS.Font = Nothing
        Me.lblDNS.Name = "lblDNS"
        Me.ttHelp.SetToolTip(Me.lblDNS, resources.GetString("lblDNS.ToolTip"))
        '
        'txDNSChange1
        '
        Me.txDNSChange1.AccessibleDescription = Nothing
        Me.txDNSChange1.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNSChange1, "txDNSChange1")
        Me.txDNSChange1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txDNSChange1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txDNSChange1.BackgroundImage = Nothing
        Me.flpDNSs.SetFlowBreak(Me.txDNSChange1, True)
        Me.txDNSChange1.Font = Nothing
        Me.txDNSChange1.Name = "txDNSChange1"
        Me.ttHelp.SetToolTip(Me.txDNSChange1, resources.GetString("txDNSChange1.ToolTip"))
        '
        'tpContacts
        '
        Me.tpContacts.AccessibleDescription = Nothing
        Me.tpContacts.AccessibleName = Nothing
        resources.ApplyResources(Me.tpContacts, "tpContacts")
        Me.tpContacts.BackgroundImage = Nothing
        Me.tpContacts.Controls.Add(Me.chkContactNic)
        Me.tpContacts.Controls.Add(Me.buContactBilling)
        Me.tpContacts.Controls.Add(Me.buContactTech)
        Me.tpContacts.Controls.Add(Me.buContactAdmin)
        Me.tpContacts.Controls.Add(Me.buContactRegistrant)
        Me.tpContacts.Controls.Add(Me.gbContactNic)
        Me.tpContacts.Font = Nothing
        Me.tpContacts.Name = "tpContacts"
        Me.ttHelp.SetToolTip(Me.tpContacts, resources.GetString("tpContacts.ToolTip"))
        Me.tpContacts.UseVisualStyleBackColor = True
        '
        'chkContactNic
        '
        Me.chkContactNic.AccessibleDescription = Nothing
        Me.chkContactNic.AccessibleName = Nothing
        resources.ApplyResources(Me.chkContactNic, "chkContactNic")
        Me.chkContactNic.BackgroundImage = Nothing
        Me.chkContactNic.Font = Nothing
        Me.chkContactNic.Name = "chkContactNic"
        Me.ttHelp.SetToolTip(Me.chkContactNic, resources.GetString("chkContactNic.ToolTip"))
        Me.chkContactNic.UseVisualStyleBackColor = True
        '
        'buContactBilling
        '
        Me.buContactBilling.AccessibleDescription = Nothing
        Me.buContactBilling.AccessibleName = Nothing
        resources.ApplyResources(Me.buContactBilling, "buContactBilling")
        Me.buContactBilling.BackgroundImage = Nothing
        Me.buContactBilling.Font = Nothing
        Me.buContactBilling.Name = "buContactBilling"
        Me.ttHelp.SetToolTip(Me.buContactBilling, resources.GetString("buContactBilling.ToolTip"))
        Me.buContactBilling.UseVisualStyleBackColor = True
        '
        'buContactTech
        '
        Me.buContactTech.AccessibleDescription = Nothing
        Me.buContactTech.AccessibleName = Nothing
        resources.ApplyResources(Me.buContactTech, "buContactTech")
        Me.buContactTech.BackgroundImage = Nothing
        Me.buContactTech.Font = Nothing
        Me.buContactTech.Name = "buContactTech"
        Me.ttHelp.SetToolTip(Me.buContactTech, resources.GetString("buContactTech.ToolTip"))
        Me.buContactTech.UseVisualStyleBackColor = True
        '
        'buContactAdmin
        '
        Me.buContactAdmin.AccessibleDescription = Nothing
        Me.buContactAdmin.AccessibleName = Nothing
        resources.ApplyResources(Me.buContactAdmin, "buContactAdmin")
        Me.buContactAdmin.BackgroundImage = Nothing
        Me.buContactAdmin.Font = Nothing
        Me.buContactAdmin.Name = "buContactAdmin"
        Me.ttHelp.SetToolTip(Me.buContactAdmin, resources.GetString("buContactAdmin.ToolTip"))
        Me.buContactAdmin.UseVisualStyleBackColor = True
        '
        'buContactRegistrant
        '
        Me.buContactRegistrant.AccessibleDescription = Nothing
        Me.buContactRegistrant.AccessibleName = Nothing
        resources.ApplyResources(Me.buContactRegistrant, "buContactRegistrant")
        Me.buContactRegistrant.BackgroundImage = Nothing
        Me.buContactRegistrant.Font = Nothing
        Me.buContactRegistrant.Name = "buContactRegistrant"
        Me.ttHelp.SetToolTip(Me.buContactRegistrant, resources.GetString("buContactRegistrant.ToolTip"))
        Me.buContactRegistrant.UseVisualStyleBackColor = True
        '
        'gbContactNic
        '
        Me.gbContactNic.AccessibleDescription = Nothing
        Me.gbContactNic.AccessibleName = Nothing
        resources.ApplyResources(Me.gbContactNic, "gbContactNic")
        Me.gbContactNic.BackgroundImage = Nothing
        Me.gbContactNic.Controls.Add(Me.lblContactNicBilling)
        Me.gbContactNic.Controls.Add(Me.lblContactNicTech)
        Me.gbContactNic.Controls.Add(Me.lblContactNicAdmin)
        Me.gbContactNic.Controls.Add(Me.txContactNicBilling)
        Me.gbContactNic.Controls.Add(Me.txContactNicTech)
        Me.gbContactNic.Controls.Add(Me.txContactNicAdmin)
        Me.gbContactNic.Font = Nothing
        Me.gbContactNic.Name = "gbContactNic"
        Me.gbContactNic.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbContactNic, resources.GetString("gbContactNic.ToolTip"))
        '
        'lblContactNicBilling
        '
        Me.lblContactNicBilling.AccessibleDescription = Nothing
        Me.lblContactNicBilling.AccessibleName = Nothing
        resources.ApplyResources(Me.lblContactNicBilling, "lblContactNicBilling")
        Me.lblContactNicBilling.Font = Nothing
        Me.lblContactNicBilling.Name = "lblContactNicBilling"
        Me.ttHelp.SetToolTip(Me.lblContactNicBilling, resources.GetString("lblContactNicBilling.ToolTip"))
        '
        'lblContactNicTech
        '
        Me.lblContactNicTech.AccessibleDescription = Nothing
        Me.lblContactNicTech.AccessibleName = Nothing
        resources.ApplyResources(Me.lblContactNicTech, "lblContactNicTech")
        Me.lblContactNicTech.Font = Nothing
        Me.lblContactNicTech.Name = "lblContactNicTech"
        Me.ttHelp.SetToolTip(Me.lblContactNicTech, resources.GetString("lblContactNicTech.ToolTip"))
        '
        'lblContactNicAdmin
        '
        Me.lblContactNicAdmin.AccessibleDescription = Nothing
        Me.lblContactNicAdmin.AccessibleName = Nothing
        resources.ApplyResources(Me.lblContactNicAdmin, "lblContactNicAdmin")
        Me.lblContactNicAdmin.Font = Nothing
        Me.lblContactNicAdmin.Name = "lblContactNicAdmin"
        Me.ttHelp.SetToolTip(Me.lblContactNicAdmin, resources.GetString("lblContactNicAdmin.ToolTip"))
        '
        'txContactNicBilling
        '
        Me.txContactNicBilling.AccessibleDescription = Nothing
        Me.txContactNicBilling.AccessibleName = Nothing
        resources.ApplyResources(Me.txContactNicBilling, "txContactNicBilling")
        Me.txContactNicBilling.BackgroundImage = Nothing
        Me.txContactNicBilling.Font = Nothing
        Me.txContactNicBilling.Name = "txContactNicBilling"
        Me.ttHelp.SetToolTip(Me.txContactNicBilling, resources.GetString("txContactNicBilling.ToolTip"))
        '
        'txContactNicTech
        '
        Me.txContactNicTech.AccessibleDescription = Nothing
        Me.txContactNicTech.AccessibleName = Nothing
        resources.ApplyResources(Me.txContactNicTech, "txContactNicTech")
        Me.txContactNicTech.BackgroundImage = Nothing
        Me.txContactNicTech.Font = Nothing
        Me.txContactNicTech.Name = "txContactNicTech"
        Me.ttHelp.SetToolTip(Me.txContactNicTech, resources.GetString("txContactNicTech.ToolTip"))
        '
        'txContactNicAdmin
        '
        Me.txContactNicAdmin.AccessibleDescription = Nothing
        Me.txContactNicAdmin.AccessibleName = Nothing
        resources.ApplyResources(Me.txContactNicAdmin, "txContactNicAdmin")
        Me.txContactNicAdmin.BackgroundImage = Nothing
        Me.txContactNicAdmin.Font = Nothing
        Me.txContactNicAdmin.Name = "txContactNicAdmin"
        Me.ttHelp.SetToolTip(Me.txContactNicAdmin, resources.GetString("txContactNicAdmin.ToolTip"))
        '
        'tpEtiquetas
        '
        Me.tpEtiquetas.AccessibleDescription = Nothing
        Me.tpEtiquetas.AccessibleName = Nothing
        resources.ApplyResources(Me.tpEtiquetas, "tpEtiquetas")
        Me.tpEtiquetas.BackgroundImage = Nothing
        Me.tpEtiquetas.Controls.Add(Me.gbCategories)
        Me.tpEtiquetas.Font = Nothing
        Me.tpEtiquetas.Name = "tpEtiquetas"
        Me.ttHelp.SetToolTip(Me.tpEtiquetas, resources.GetString("tpEtiquetas.ToolTip"))
        Me.tpEtiquetas.UseVisualStyleBackColor = True
        '
        'gbCategories
        '
        Me.gbCategories.AccessibleDescription = Nothing
        Me.gbCategories.AccessibleName = Nothing
        resources.ApplyResources(Me.gbCategories, "gbCategories")
        Me.gbCategories.BackgroundImage = Nothing
        Me.gbCategories.Controls.Add(Me.lblCategorieDel)
        Me.gbCategories.Controls.Add(Me.buCategorieAdd)
        Me.gbCategories.Controls.Add(Me.lblCategoriesNew)
        Me.gbCategories.Controls.Add(Me.lvCategorias)
        Me.gbCategories.Controls.Add(Me.txCategorieNew)
        Me.gbCategories.Font = Nothing
        Me.gbCategories.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCategories.Name = "gbCategories"
        Me.gbCategories.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbCategories, resources.GetString("gbCategories.ToolTip"))
        '
        'lblCategorieDel
        '
        Me.lblCategorieDel.AccessibleDescription = Nothing
        Me.lblCategorieDel.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCategorieDel, "lblCategorieDel")
        Me.lblCategorieDel.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCategorieDel.Name = "lblCategorieDel"
        Me.ttHelp.SetToolTip(Me.lblCategorieDel, resources.GetString("lblCategorieDel.ToolTip"))
        '
        'buCategorieAdd
        '
        Me.buCategorieAdd.AccessibleDescription = Nothing
        Me.buCategorieAdd.AccessibleName = Nothing
        resources.ApplyResources(Me.buCategorieAdd, "buCategorieAdd")
        Me.buCategorieAdd.BackgroundImage = Nothing
        Me.buCategorieAdd.Font = Nothing
        Me.buCategorieAdd.Name = "buCategorieAdd"
        Me.ttHelp.SetToolTip(Me.buCategorieAdd, resources.GetString("buCategorieAdd.ToolTip"))
        Me.buCategorieAdd.UseVisualStyleBackColor = True
        '
        'lblCategoriesNew
        '
        Me.lblCategoriesNew.AccessibleDescription = Nothing
        Me.lblCategoriesNew.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCategoriesNew, "lblCategoriesNew")
        Me.lblCategoriesNew.Font = Nothing
        Me.lblCategoriesNew.Name = "lblCategoriesNew"
        Me.ttHelp.SetToolTip(Me.lblCategoriesNew, resources.GetString("lblCategoriesNew.ToolTip"))
        '
        'lvCategorias
        '
        Me.lvCategorias.AccessibleDescription = Nothing
        Me.lvCategorias.AccessibleName = Nothing
        resources.ApplyResources(Me.lvCategorias, "lvCategorias")
        Me.lvCategorias.BackgroundImage = Nothing
        Me.lvCategorias.CheckBoxes = True
        Me.lvCategorias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvCategorias.Font = Nothing
        Me.lvCategorias.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvCategorias.Name = "lvCategorias"
        Me.ttHelp.SetToolTip(Me.lvCategorias, resources.GetString("lvCategorias.ToolTip"))
        Me.lvCategorias.UseCompatibleStateImageBehavior = False
        Me.lvCategorias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'txCategorieNew
        '
        Me.txCategorieNew.AccessibleDescription = Nothing
        Me.txCategorieNew.AccessibleName = Nothing
        resources.ApplyResources(Me.txCategorieNew, "txCategorieNew")
        Me.txCategorieNew.BackColor = System.Drawing.Color.White
        Me.txCategorieNew.BackgroundImage = Nothing
        Me.txCategorieNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txCategorieNew.Font = Nothing
        Me.txCategorieNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.txCategorieNew.Name = "txCategorieNew"
        Me.ttHelp.SetToolTip(Me.txCategorieNew, resources.GetString("txCategorieNew.ToolTip"))
        '
        'tpOtras
        '
        Me.tpOtras.AccessibleDescription = Nothing
        Me.tpOtras.AccessibleName = Nothing
        resources.ApplyResources(Me.tpOtras, "tpOtras")
        Me.tpOtras.BackgroundImage = Nothing
        Me.tpOtras.Controls.Add(Me.gbNota)
        Me.tpOtras.Controls.Add(Me.chkWhois)
        Me.tpOtras.Controls.Add(Me.gbWhois)
        Me.tpOtras.Controls.Add(Me.chkLock)
        Me.tpOtras.Controls.Add(Me.gbLock)
        Me.tpOtras.Controls.Add(Me.chkAuto)
        Me.tpOtras.Controls.Add(Me.gbAuto)
        Me.tpOtras.Font = Nothing
        Me.tpOtras.Name = "tpOtras"
        Me.ttHelp.SetToolTip(Me.tpOtras, resources.GetString("tpOtras.ToolTip"))
        Me.tpOtras.UseVisualStyleBackColor = True
        '
        'gbNota
        '
        Me.gbNota.AccessibleDescription = Nothing
        Me.gbNota.AccessibleName = Nothing
        resources.ApplyResources(Me.gbNota, "gbNota")
        Me.gbNota.BackgroundImage = Nothing
        Me.gbNota.Controls.Add(Me.lblNota)
        Me.gbNota.Font = Nothing
        Me.gbNota.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.gbNota.Name = "gbNota"
        Me.gbNota.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbNota, resources.GetString("gbNota.ToolTip"))
        '
        'lblNota
        '
        Me.lblNota.AccessibleDescription = Nothing
        Me.lblNota.AccessibleName = Nothing
        resources.ApplyResources(Me.lblNota, "lblNota")
        Me.lblNota.Font = Nothing
        Me.lblNota.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblNota.Name = "lblNota"
        Me.ttHelp.SetToolTip(Me.lblNota, resources.GetString("lblNota.ToolTip"))
        '
        'chkWhois
        '
        Me.chkWhois.AccessibleDescription = Nothing
        Me.chkWhois.AccessibleName = Nothing
        resources.ApplyResources(Me.chkWhois, "chkWhois")
        Me.chkWhois.BackgroundImage = Nothing
        Me.chkWhois.Font = Nothing
        Me.chkWhois.Name = "chkWhois"
        Me.ttHelp.SetToolTip(Me.chkWhois, resources.GetString("chkWhois.ToolTip"))
        Me.chkWhois.UseVisualStyleBackColor = True
        '
        'gbWhois
        '
        Me.gbWhois.AccessibleDescription = Nothing
        Me.gbWhois.AccessibleName = Nothing
        resources.ApplyResources(Me.gbWhois, "gbWhois")
        Me.gbWhois.BackgroundImage = Nothing
        Me.gbWhois.Controls.Add(Me.rbWhoisDes)
        Me.gbWhois.Controls.Add(Me.rbWhoisAct)
        Me.gbWhois.Font = Nothing
        Me.gbWhois.Name = "gbWhois"
        Me.gbWhois.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbWhois, resources.GetString("gbWhois.ToolTip"))
        '
        'rbWhoisDes
        '
        Me.rbWhoisDes.AccessibleDescription = Nothing
        Me.rbWhoisDes.AccessibleName = Nothing
        resources.ApplyResources(Me.rbWhoisDes, "rbWhoisDes")
        Me.rbWhoisDes.BackgroundImage = Nothing
        Me.rbWhoisDes.Font = Nothing
        Me.rbWhoisDes.Name = "rbWhoisDes"
        Me.rbWhoisDes.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbWhoisDes, resources.GetString("rbWhoisDes.ToolTip"))
        Me.rbWhoisDes.UseVisualStyleBackColor = True
        '
        'rbWhoisAct
        '
        Me.rbWhoisAct.AccessibleDescription = Nothing
        Me.rbWhoisAct.AccessibleName = Nothing
        resources.ApplyResources(Me.rbWhoisAct, "rbWhoisAct")
        Me.rbWhoisAct.BackgroundImage = Nothing
        Me.rbWhoisAct.Font = Nothing
        Me.rbWhoisAct.Name = "rbWhoisAct"
        Me.rbWhoisAct.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbWhoisAct, resources.GetString("rbWhoisAct.ToolTip"))
        Me.rbWhoisAct.UseVisualStyleBackColor = True
        '
        'chkLock
        '
        Me.chkLock.AccessibleDescription = Nothing
        Me.chkLock.AccessibleName = Nothing
        resources.ApplyResources(Me.chkLock, "chkLock")
        Me.chkLock.BackgroundImage = Nothing
        Me.chkLock.Font = Nothing
        Me.chkLock.Name = "chkLock"
        Me.ttHelp.SetToolTip(Me.chkLock, resources.GetString("chkLock.ToolTip"))
        Me.chkLock.UseVisualStyleBackColor = True
        '
        'gbLock
        '
        Me.gbLock.AccessibleDescription = Nothing
        Me.gbLock.AccessibleName = Nothing
        resources.ApplyResources(Me.gbLock, "gbLock")
        Me.gbLock.BackgroundImage = Nothing
        Me.gbLock.Controls.Add(Me.rbLockDes)
        Me.gbLock.Controls.Add(Me.rbLockAct)
        Me.gbLock.Font = Nothing
        Me.gbLock.Name = "gbLock"
        Me.gbLock.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbLock, resources.GetString("gbLock.ToolTip"))
        '
        'rbLockDes
        '
        Me.rbLockDes.AccessibleDescription = Nothing
        Me.rbLockDes.AccessibleName = Nothing
        resources.ApplyResources(Me.rbLockDes, "rbLockDes")
        Me.rbLockDes.BackgroundImage = Nothing
        Me.rbLockDes.Font = Nothing
        Me.rbLockDes.Name = "rbLockDes"
        Me.rbLockDes.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbLockDes, resources.GetString("rbLockDes.ToolTip"))
        Me.rbLockDes.UseVisualStyleBackColor = True
        '
        'rbLockAct
        '
        Me.rbLockAct.AccessibleDescription = Nothing
        Me.rbLockAct.AccessibleName = Nothing
        resources.ApplyResources(Me.rbLockAct, "rbLockAct")
        Me.rbLockAct.BackgroundImage = Nothing
        Me.rbLockAct.Font = Nothing
        Me.rbLockAct.Name = "rbLockAct"
        Me.rbLockAct.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbLockAct, resources.GetString("rbLockAct.ToolTip"))
        Me.rbLockAct.UseVisualStyleBackColor = True
        '
        'chkAuto
        '
        Me.chkAuto.AccessibleDescription = Nothing
        Me.chkAuto.AccessibleName = Nothing
        resources.ApplyResources(Me.chkAuto, "chkAuto")
        Me.chkAuto.BackgroundImage = Nothing
        Me.chkAuto.Font = Nothing
        Me.chkAuto.Name = "chkAuto"
        Me.ttHelp.SetToolTip(Me.chkAuto, resources.GetString("chkAuto.ToolTip"))
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'gbAuto
        '
        Me.gbAuto.AccessibleDescription = Nothing
        Me.gbAuto.AccessibleName = Nothing
        resources.ApplyResources(Me.gbAuto, "gbAuto")
        Me.gbAuto.BackgroundImage = Nothing
        Me.gbAuto.Controls.Add(Me.buAutoPayMethod)
        Me.gbAuto.Controls.Add(Me.lblAutoAnos)
        Me.gbAuto.Controls.Add(Me.nudAutoAnos)
        Me.gbAuto.Controls.Add(Me.rbAutoDes)
        Me.gbAuto.Controls.Add(Me.rbAutoAct)
        Me.gbAuto.Font = Nothing
        Me.gbAuto.Name = "gbAuto"
        Me.gbAuto.TabStop = False
        Me.ttHelp.SetToolTip(Me.gbAuto, resources.GetString("gbAuto.ToolTip"))
        '
        'buAutoPayMethod
        '
        Me.buAutoPayMethod.AccessibleDescription = Nothing
        Me.buAutoPayMethod.AccessibleName = Nothing
        resources.ApplyResources(Me.buAutoPayMethod, "buAutoPayMethod")
        Me.buAutoPayMethod.BackgroundImage = Nothing
        Me.buAutoPayMethod.Font = Nothing
        Me.buAutoPayMethod.Name = "buAutoPayMethod"
        Me.ttHelp.SetToolTip(Me.buAutoPayMethod, resources.GetString("buAutoPayMethod.ToolTip"))
        Me.buAutoPayMethod.UseVisualStyleBackColor = True
        '
        'lblAutoAnos
        '
        Me.lblAutoAnos.AccessibleDescription = Nothing
        Me.lblAutoAnos.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAutoAnos, "lblAutoAnos")
        Me.lblAutoAnos.Font = Nothing
        Me.lblAutoAnos.Name = "lblAutoAnos"
        Me.ttHelp.SetToolTip(Me.lblAutoAnos, resources.GetString("lblAutoAnos.ToolTip"))
        '
        'nudAutoAnos
        '
        Me.nudAutoAnos.AccessibleDescription = Nothing
        Me.nudAutoAnos.AccessibleName = Nothing
        resources.ApplyResources(Me.nudAutoAnos, "nudAutoAnos")
        Me.nudAutoAnos.Font = Nothing
        Me.nudAutoAnos.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudAutoAnos.Name = "nudAutoAnos"
        Me.ttHelp.SetToolTip(Me.nudAutoAnos, resources.GetString("nudAutoAnos.ToolTip"))
        Me.nudAutoAnos.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rbAutoDes
        '
        Me.rbAutoDes.AccessibleDescription = Nothing
        Me.rbAutoDes.AccessibleName = Nothing
        resources.ApplyResources(Me.rbAutoDes, "rbAutoDes")
        Me.rbAutoDes.BackgroundImage = Nothing
        Me.rbAutoDes.Font = Nothing
        Me.rbAutoDes.Name = "rbAutoDes"
        Me.rbAutoDes.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbAutoDes, resources.GetString("rbAutoDes.ToolTip"))
        Me.rbAutoDes.UseVisualStyleBackColor = True
        '
        'rbAutoAct
        '
        Me.rbAutoAct.AccessibleDescription = Nothing
        Me.rbAutoAct.AccessibleName = Nothing
        resources.ApplyResources(Me.rbAutoAct, "rbAutoAct")
        Me.rbAutoAct.BackgroundImage = Nothing
        Me.rbAutoAct.Font = Nothing
        Me.rbAutoAct.Name = "rbAutoAct"
        Me.rbAutoAct.TabStop = True
        Me.ttHelp.SetToolTip(Me.rbAutoAct, resources.GetString("rbAutoAct.ToolTip"))
        Me.rbAutoAct.UseVisualStyleBackColor = True
        '
        'bwSaver
        '
        Me.bwSaver.WorkerSupportsCancellation = True
        '
        'bwLoader
        '
        Me.bwLoader.WorkerSupportsCancellation = True
        '
        'buFinder
        '
        Me.buFinder.AccessibleDescription = Nothing
        Me.buFinder.AccessibleName = Nothing
        resources.ApplyResources(Me.buFinder, "buFinder")
        Me.buFinder.BackColor = System.Drawing.Color.Red
        Me.buFinder.FlatAppearance.BorderSize = 0
        Me.buFinder.Font = Nothing
        Me.buFinder.Name = "buFinder"
        Me.ttHelp.SetToolTip(Me.buFinder, resources.GetString("buFinder.ToolTip"))
        Me.buFinder.UseVisualStyleBackColor = False
        '
        'frmActions
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.buFinder)
        Me.Controls.Add(Me.scMain)
        Me.Font = Nothing
        Me.Icon = My.Resources.Resources.MainIco
        Me.Name = "frmActions"
        Me.ttHelp.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.scFinder.Panel1.ResumeLayout(False)
        Me.scFinder.Panel2.ResumeLayout(False)
        Me.scFinder.ResumeLayout(False)
        Me.gbFiltroResumen.ResumeLayout(False)
        Me.gbFiltroResumen.PerformLayout()
        Me.flpFiltroResumen.ResumeLayout(False)
        Me.flpFiltroResumen.PerformLayout()
        Me.flpFiltroResumenDominio.ResumeLayout(False)
        Me.flpFiltroResumenDominio.PerformLayout()
        Me.flpFiltroResumenExtension.ResumeLayout(False)
        Me.flpFiltroResumenExtension.PerformLayout()
        Me.flpFiltroResumenEstado.ResumeLayout(False)
        Me.flpFiltroResumenEstado.PerformLayout()
        Me.flpFiltroResumenDNS.ResumeLayout(False)
        Me.flpFiltroResumenDNS.PerformLayout()
        Me.flpFiltroResumenContacto.ResumeLayout(False)
        Me.flpFiltroResumenContacto.PerformLayout()
        Me.flpFiltroResumenFecha.ResumeLayout(False)
        Me.flpFiltroResumenFecha.PerformLayout()
        Me.flpFiltroResumenExpiracion.ResumeLayout(False)
        Me.flpFiltroResumenExpiracion.PerformLayout()
        Me.flpFiltroResumenEtiquetas.ResumeLayout(False)
        Me.flpFiltroResumenEtiquetas.PerformLayout()
        Me.gbParametrosBusqueda.ResumeLayout(False)
        Me.gbParametrosBusqueda.PerformLayout()
        Me.gbEtiquetas.ResumeLayout(False)
        Me.gbFechaDominio.ResumeLayout(False)
        Me.gbFechaDominio.PerformLayout()
        Me.pnFechaDominioEntre.ResumeLayout(False)
        Me.pnFechaDominioEntre.PerformLayout()
        Me.gbFechaExpiracion.ResumeLayout(False)
        Me.gbFechaExpiracion.PerformLayout()
        Me.pnFechaExpiracionEntre.ResumeLayout(False)
        Me.pnFechaExpiracionEntre.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.scActions.Panel1.ResumeLayout(False)
        Me.scActions.Panel1.PerformLayout()
        Me.scActions.Panel2.ResumeLayout(False)
        Me.scActions.ResumeLayout(False)
        Me.ssActions.ResumeLayout(False)
        Me.ssActions.PerformLayout()
        Me.tcActions.ResumeLayout(False)
        Me.tpDNS.ResumeLayout(False)
        Me.tpDNS.PerformLayout()
        Me.gbDNSServers.ResumeLayout(False)
        Me.gbDNSServers.PerformLayout()
        Me.flpDNSs.ResumeLayout(False)
        Me.flpDNSs.PerformLayout()
        Me.tpContacts.ResumeLayout(False)
        Me.tpContacts.PerformLayout()
        Me.gbContactNic.ResumeLayout(False)
        Me.gbContactNic.PerformLayout()
        Me.tpEtiquetas.ResumeLayout(False)
        Me.gbCategories.ResumeLayout(False)
        Me.gbCategories.PerformLayout()
        Me.tpOtras.ResumeLayout(False)
        Me.tpOtras.PerformLayout()
        Me.gbNota.ResumeLayout(False)
        Me.gbWhois.ResumeLayout(False)
        Me.gbWhois.PerformLayout()
        Me.gbLock.ResumeLayout(False)
        Me.gbLock.PerformLayout()
        Me.gbAuto.ResumeLayout(False)
        Me.gbAuto.PerformLayout()
        CType(Me.nudAutoAnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
