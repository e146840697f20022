Partial Class frmActionsWithInfo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActionsWithInfo))
        Me.scActions = New System.Windows.Forms.SplitContainer
        Me.scLeft = New System.Windows.Forms.SplitContainer
        Me.buDelTasks = New System.Windows.Forms.Button
        Me.cbFiltroResults = New System.Windows.Forms.ComboBox
        Me.cbMostrar = New System.Windows.Forms.ComboBox
        Me.buMostrar = New System.Windows.Forms.Button
        Me.lvResults = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label
        Me.lvEtiquetas = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txDNS12 = New System.Windows.Forms.TextBox
        Me.txDNS11 = New System.Windows.Forms.TextBox
        Me.txDNS10 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txDNS9 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.txFirstName = New System.Windows.Forms.TextBox
        Me.lblLastName = New System.Windows.Forms.Label
        Me.txLastName = New System.Windows.Forms.TextBox
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.txAddress1 = New System.Windows.Forms.TextBox
        Me.lblCity = New System.Windows.Forms.Label
        Me.txCity = New System.Windows.Forms.TextBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.txCountry = New System.Windows.Forms.TextBox
        Me.lblStateProvince = New System.Windows.Forms.Label
        Me.txStateProvince = New System.Windows.Forms.TextBox
        Me.lblPostalCode = New System.Windows.Forms.Label
        Me.txPostalCode = New System.Windows.Forms.TextBox
        Me.lblPhone = New System.Windows.Forms.Label
        Me.txPhone = New System.Windows.Forms.TextBox
        Me.lblFax = New System.Windows.Forms.Label
        Me.txFax = New System.Windows.Forms.TextBox
        Me.lblEmailAddress = New System.Windows.Forms.Label
        Me.txEmailAddress = New System.Windows.Forms.TextBox
        Me.lblOrganizationName = New System.Windows.Forms.Label
        Me.txOrganizationName = New System.Windows.Forms.TextBox
        Me.lblIdentifacion = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txDNS6 = New System.Windows.Forms.TextBox
        Me.txDNS3 = New System.Windows.Forms.TextBox
        Me.txDNS8 = New System.Windows.Forms.TextBox
        Me.txDNS5 = New System.Windows.Forms.TextBox
        Me.txDNS2 = New System.Windows.Forms.TextBox
        Me.txDNS7 = New System.Windows.Forms.TextBox
        Me.txDNS4 = New System.Windows.Forms.TextBox
        Me.txDNS1 = New System.Windows.Forms.TextBox
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.tpRegistrant = New System.Windows.Forms.TabPage
        Me.tpTech = New System.Windows.Forms.TabPage
        Me.tpAdmin = New System.Windows.Forms.TabPage
        Me.tpBilling = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblDNS1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkLock = New System.Windows.Forms.CheckBox
        Me.gbCategories = New System.Windows.Forms.GroupBox
        Me.lblCategorieDel = New System.Windows.Forms.Label
        Me.buCategorieAdd = New System.Windows.Forms.Button
        Me.lblCategoriesNew = New System.Windows.Forms.Label
        Me.lvCategorias = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.txCategorieNew = New System.Windows.Forms.TextBox
        Me.gbLock = New System.Windows.Forms.GroupBox
        Me.rbLockDes = New System.Windows.Forms.RadioButton
        Me.rbLockAct = New System.Windows.Forms.RadioButton
        Me.chkWhois = New System.Windows.Forms.CheckBox
        Me.chkAuto = New System.Windows.Forms.CheckBox
        Me.gbWhois = New System.Windows.Forms.GroupBox
        Me.rbWhoisDes = New System.Windows.Forms.RadioButton
        Me.rbWhoisAct = New System.Windows.Forms.RadioButton
        Me.gbAuto = New System.Windows.Forms.GroupBox
        Me.buAutoPayMethod = New System.Windows.Forms.Button
        Me.lblAutoAnos = New System.Windows.Forms.Label
        Me.nudAutoAnos = New System.Windows.Forms.NumericUpDown
        Me.rbAutoDes = New System.Windows.Forms.RadioButton
        Me.rbAutoAct = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.tcActions = New System.Windows.Forms.TabControl
        Me.tpDNS = New System.Windows.Forms.TabPage
        Me.cbDNSOld = New System.Windows.Forms.ComboBox
        Me.cbDNSNew = New System.Windows.Forms.ComboBox
        Me.lblDNSChange = New System.Windows.Forms.Label
        Me.chkDNSDel = New System.Windows.Forms.CheckBox
        Me.chkDNSServers = New System.Windows.Forms.CheckBox
        Me.chkDNSSearch = New System.Windows.Forms.CheckBox
        Me.gbDNSServers = New System.Windows.Forms.GroupBox
        Me.lblDNSServers = New System.Windows.Forms.Label
        Me.buDNSDel = New System.Windows.Forms.Button
        Me.buDNSAdd = New System.Windows.Forms.Button
        Me.flpDNSs = New System.Windows.Forms.FlowLayoutPanel
        Me.lblDNS = New System.Windows.Forms.Label
        Me.txDNSChange1 = New System.Windows.Forms.TextBox
        Me.tpContacts = New System.Windows.Forms.TabPage
        Me.chkContactNic = New System.Windows.Forms.CheckBox
        Me.buContactBilling = New System.Windows.Forms.Button
        Me.buContactTech = New System.Windows.Forms.Button
        Me.buContactAdmin = New System.Windows.Forms.Button
        Me.buContactRegistrant = New System.Windows.Forms.Button
        Me.gbContactNic = New System.Windows.Forms.GroupBox
        Me.lblContactNicBilling = New System.Windows.Forms.Label
        Me.lblContactNicTech = New System.Windows.Forms.Label
        Me.lblContactNicAdmin = New System.Windows.Forms.Label
        Me.txContactNicBilling = New System.Windows.Forms.TextBox
        Me.txContactNicTech = New System.Windows.Forms.TextBox
        Me.txContactNicAdmin = New System.Windows.Forms.TextBox
        Me.ssActions = New System.Windows.Forms.StatusStrip
        Me.tsslRows = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslPendingTasks = New System.Windows.Forms.ToolStripStatusLabel
        Me.bwSaver = New System.ComponentModel.BackgroundWorker
        Me.bwLoader = New System.ComponentModel.BackgroundWorker
        Me.ttHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.scActions.Panel1.SuspendLayout()
        Me.scActions.Panel2.SuspendLayout()
        Me.scActions.SuspendLayout()
        Me.scLeft.Panel1.SuspendLayout()
        Me.scLeft.Panel2.SuspendLayout()
        Me.scLeft.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.gbCategories.SuspendLayout()
        Me.gbLock.SuspendLayout()
        Me.gbWhois.SuspendLayout()
        Me.gbAuto.SuspendLayout()
        CType(Me.nudAutoAnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.tcActions.SuspendLayout()
        Me.tpDNS.SuspendLayout()
        Me.gbDNSServers.SuspendLayout()
        Me.flpDNSs.SuspendLayout()
        Me.tpContacts.SuspendLayout()
        Me.gbContactNic.SuspendLayout()
        Me.ssActions.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'scActions
        '
        Me.scActions.AccessibleDescription = Nothing
        Me.scActions.AccessibleName = Nothing
        resources.ApplyResources(Me.scActions, "scActions")
        Me.scActions.BackgroundImage = Nothing
        Me.scActions.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scActions.Font = Nothing
        Me.scActions.Name = "scActions"
        '
        'scActions.Panel1
        '
        Me.scActions.Panel1.AccessibleDescription = Nothing
        Me.scActions.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.scActions.Panel1, "scActions.Panel1")
        Me.scActions.Panel1.BackgroundImage = Nothing
        Me.scActions.Panel1.Controls.Add(Me.scLeft)
        Me.scActions.Panel1.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scActions.Panel1, resources.GetString("scActions.Panel1.ToolTip"))
        '
        'scActions.Panel2
        '
        Me.scActions.Panel2.AccessibleDescription = Nothing
        Me.scActions.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.scActions.Panel2, "scActions.Panel2")
        Me.scActions.Panel2.BackgroundImage = Nothing
        Me.scActions.Panel2.Controls.Add(Me.TabControl1)
        Me.scActions.Panel2.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scActions.Panel2, resources.GetString("scActions.Panel2.ToolTip"))
        Me.ttHelp.SetToolTip(Me.scActions, resources.GetString("scActions.ToolTip"))
        '
        'scLeft
        '
        Me.scLeft.AccessibleDescription = Nothing
        Me.scLeft.AccessibleName = Nothing
        resources.ApplyResources(Me.scLeft, "scLeft")
        Me.scLeft.BackgroundImage = Nothing
        Me.scLeft.Font = Nothing
        Me.scLeft.Name = "scLeft"
        '
        'scLeft.Panel1
        '
        Me.scLeft.Panel1.AccessibleDescription = Nothing
        Me.scLeft.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.scLeft.Panel1, "scLeft.Panel1")
        Me.scLeft.Panel1.BackgroundImage = Nothing
        Me.scLeft.Panel1.Controls.Add(Me.buDelTasks)
        Me.scLeft.Panel1.Controls.Add(Me.cbFiltroResults)
        Me.scLeft.Panel1.Controls.Add(Me.cbMostrar)
        Me.scLeft.Panel1.Controls.Add(Me.buMostrar)
        Me.scLeft.Panel1.Controls.Add(Me.lvResults)
        Me.scLeft.Panel1.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scLeft.Panel1, resources.GetString("scLeft.Panel1.ToolTip"))
        '
        'scLeft.Panel2
        '
        Me.scLeft.Panel2.AccessibleDescription = Nothing
        Me.scLeft.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.scLeft.Panel2, "scLeft.Panel2")
        Me.scLeft.Panel2.BackgroundImage = Nothing
        Me.scLeft.Panel2.Controls.Add(Me.Label1)
        Me.scLeft.Panel2.Controls.Add(Me.lvEtiquetas)
        Me.scLeft.Panel2.Font = Nothing
        Me.ttHelp.SetToolTip(Me.scLeft.Panel2, resources.GetString("scLeft.Panel2.ToolTip"))
        Me.ttHelp.SetToolTip(Me.scLeft, resources.GetString("scLeft.ToolTip"))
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
        'cbFiltroResults
        '
        Me.cbFiltroResults.AccessibleDescription = Nothing
        Me.cbFiltroResults.AccessibleName = Nothing
        resources.ApplyResources(Me.cbFiltroResults, "cbFiltroResults")
        Me.cbFiltroResults.BackgroundImage = Nothing
        Me.cbFiltroResults.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cbFiltroResults.Font = Nothing
        Me.cbFiltroResults.FormattingEnabled = True
        Me.cbFiltroResults.Name = "cbFiltroResults"
        Me.ttHelp.SetToolTip(Me.cbFiltroResults, resources.GetString("cbFiltroResults.ToolTip"))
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
        'lvResults
        '
        Me.lvResults.AccessibleDescription = Nothing
        Me.lvResults.AccessibleName = Nothing
        resources.ApplyResources(Me.lvResults, "lvResults")
        Me.lvResults.BackgroundImage = Nothing
        Me.lvResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvResults.CheckBoxes = True
        Me.lvResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.lvResults.Font = Nothing
        Me.lvResults.FullRowSelect = True
        Me.lvResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvResults.HideSelection = False
        Me.lvResults.Name = "lvResults"
        Me.ttHelp.SetToolTip(Me.lvResults, resources.GetString("lvResults.ToolTip"))
        Me.lvResults.UseCompatibleStateImageBehavior = False
        Me.lvResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ttHelp.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'lvEtiquetas
        '
        Me.lvEtiquetas.AccessibleDescription = Nothing
        Me.lvEtiquetas.AccessibleName = Nothing
        resources.ApplyResources(Me.lvEtiquetas, "lvEtiquetas")
        Me.lvEtiquetas.BackgroundImage = Nothing
        Me.lvEtiquetas.BorderStyle = System.Windows.Forms.BorderStyle.None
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
        'TabControl1
        '
        Me.TabControl1.AccessibleDescription = Nothing
        Me.TabControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.BackgroundImage = Nothing
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.ttHelp.SetToolTip(Me.TabControl1, resources.GetString("TabControl1.ToolTip"))
        '
        'TabPage1
        '
        Me.TabPage1.AccessibleDescription = Nothing
        Me.TabPage1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.BackgroundImage = Nothing
        Me.TabPage1.Controls.Add(Me.txDNS12)
        Me.TabPage1.Controls.Add(Me.txDNS11)
        Me.TabPage1.Controls.Add(Me.txDNS10)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txDNS9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txDNS6)
        Me.TabPage1.Controls.Add(Me.txDNS3)
        Me.TabPage1.Controls.Add(Me.txDNS8)
        Me.TabPage1.Controls.Add(Me.txDNS5)
        Me.TabPage1.Controls.Add(Me.txDNS2)
        Me.TabPage1.Controls.Add(Me.txDNS7)
        Me.TabPage1.Controls.Add(Me.txDNS4)
        Me.TabPage1.Controls.Add(Me.txDNS1)
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.lblDNS1)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.chkLock)
        Me.TabPage1.Controls.Add(Me.gbCategories)
        Me.TabPage1.Controls.Add(Me.gbLock)
        Me.TabPage1.Controls.Add(Me.chkWhois)
        Me.TabPage1.Controls.Add(Me.chkAuto)
        Me.TabPage1.Controls.Add(Me.gbWhois)
        Me.TabPage1.Controls.Add(Me.gbAuto)
        Me.TabPage1.Font = Nothing
        Me.TabPage1.Name = "TabPage1"
        Me.ttHelp.SetToolTip(Me.TabPage1, resources.GetString("TabPage1.ToolTip"))
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txDNS12
        '
        Me.txDNS12.AccessibleDescription = Nothing
        Me.txDNS12.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS12, "txDNS12")
        Me.txDNS12.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS12.BackgroundImage = Nothing
        Me.txDNS12.Font = Nothing
        Me.txDNS12.Name = "txDNS12"
        Me.txDNS12.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS12, resources.GetString("txDNS12.ToolTip"))
        '
        'txDNS11
        '
        Me.txDNS11.AccessibleDescription = Nothing
        Me.txDNS11.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS11, "txDNS11")
        Me.txDNS11.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS11.BackgroundImage = Nothing
        Me.txDNS11.Font = Nothing
        Me.txDNS11.Name = "txDNS11"
        Me.txDNS11.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS11, resources.GetString("txDNS11.ToolTip"))
        '
        'txDNS10
        '
        Me.txDNS10.AccessibleDescription = Nothing
        Me.txDNS10.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS10, "txDNS10")
        Me.txDNS10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS10.BackgroundImage = Nothing
        Me.txDNS10.Font = Nothing
        Me.txDNS10.Name = "txDNS10"
        Me.txDNS10.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS10, resources.GetString("txDNS10.ToolTip"))
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Font = Nothing
        Me.Label10.Name = "Label10"
        Me.ttHelp.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Font = Nothing
        Me.Label11.Name = "Label11"
        Me.ttHelp.SetToolTip(Me.Label11, resources.GetString("Label11.ToolTip"))
        '
        'txDNS9
        '
        Me.txDNS9.AccessibleDescription = Nothing
        Me.txDNS9.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS9, "txDNS9")
        Me.txDNS9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS9.BackgroundImage = Nothing
        Me.txDNS9.Font = Nothing
        Me.txDNS9.Name = "txDNS9"
        Me.txDNS9.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS9, resources.GetString("txDNS9.ToolTip"))
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Font = Nothing
        Me.Label8.Name = "Label8"
        Me.ttHelp.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.Controls.Add(Me.lblFirstName)
        Me.Panel1.Controls.Add(Me.txFirstName)
        Me.Panel1.Controls.Add(Me.lblLastName)
        Me.Panel1.Controls.Add(Me.txLastName)
        Me.Panel1.Controls.Add(Me.lblAddress1)
        Me.Panel1.Controls.Add(Me.txAddress1)
        Me.Panel1.Controls.Add(Me.lblCity)
        Me.Panel1.Controls.Add(Me.txCity)
        Me.Panel1.Controls.Add(Me.lblCountry)
        Me.Panel1.Controls.Add(Me.txCountry)
        Me.Panel1.Controls.Add(Me.lblStateProvince)
        Me.Panel1.Controls.Add(Me.txStateProvince)
        Me.Panel1.Controls.Add(Me.lblPostalCode)
        Me.Panel1.Controls.Add(Me.txPostalCode)
        Me.Panel1.Controls.Add(Me.lblPhone)
        Me.Panel1.Controls.Add(Me.txPhone)
        Me.Panel1.Controls.Add(Me.lblFax)
        Me.Panel1.Controls.Add(Me.txFax)
        Me.Panel1.Controls.Add(Me.lblEmailAddress)
        Me.Panel1.Controls.Add(Me.txEmailAddress)
        Me.Panel1.Controls.Add(Me.lblOrganizationName)
        Me.Panel1.Controls.Add(Me.txOrganizationName)
        Me.Panel1.Controls.Add(Me.lblIdentifacion)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        Me.ttHelp.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'lblFirstName
        '
        Me.lblFirstName.AccessibleDescription = Nothing
        Me.lblFirstName.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirstName, "lblFirstName")
        Me.lblFirstName.Font = Nothing
        Me.lblFirstName.Name = "lblFirstName"
        Me.ttHelp.SetToolTip(Me.lblFirstName, resources.GetString("lblFirstName.ToolTip"))
        '
        'txFirstName
        '
        Me.txFirstName.AccessibleDescription = Nothing
        Me.txFirstName.AccessibleName = Nothing
        resources.ApplyResources(Me.txFirstName, "txFirstName")
        Me.txFirstName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txFirstName.BackgroundImage = Nothing
        Me.txFirstName.Font = Nothing
        Me.txFirstName.Name = "txFirstName"
        Me.txFirstName.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txFirstName, resources.GetString("txFirstName.ToolTip"))
        '
        'lblLastName
        '
        Me.lblLastName.AccessibleDescription = Nothing
        Me.lblLastName.AccessibleName = Nothing
        resources.ApplyResources(Me.lblLastName, "lblLastName")
        Me.lblLastName.Font = Nothing
        Me.lblLastName.Name = "lblLastName"
        Me.ttHelp.SetToolTip(Me.lblLastName, resources.GetString("lblLastName.ToolTip"))
        '
        'txLastName
        '
        Me.txLastName.AccessibleDescription = Nothing
        Me.txLastName.AccessibleName = Nothing
        resources.ApplyResources(Me.txLastName, "txLastName")
        Me.txLastName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txLastName.BackgroundImage = Nothing
        Me.txLastName.Font = Nothing
        Me.txLastName.Name = "txLastName"
        Me.txLastName.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txLastName, resources.GetString("txLastName.ToolTip"))
        '
        'lblAddress1
        '
        Me.lblAddress1.AccessibleDescription = Nothing
        Me.lblAddress1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAddress1, "lblAddress1")
        Me.lblAddress1.Font = Nothing
        Me.lblAddress1.Name = "lblAddress1"
        Me.ttHelp.SetToolTip(Me.lblAddress1, resources.GetString("lblAddress1.ToolTip"))
        '
        'txAddress1
        '
        Me.txAddress1.AccessibleDescription = Nothing
        Me.txAddress1.AccessibleName = Nothing
        resources.ApplyResources(Me.txAddress1, "txAddress1")
        Me.txAddress1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txAddress1.BackgroundImage = Nothing
        Me.txAddress1.Font = Nothing
        Me.txAddress1.Name = "txAddress1"
        Me.txAddress1.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txAddress1, resources.GetString("txAddress1.ToolTip"))
        '
        'lblCity
        '
        Me.lblCity.AccessibleDescription = Nothing
        Me.lblCity.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Font = Nothing
        Me.lblCity.Name = "lblCity"
        Me.ttHelp.SetToolTip(Me.lblCity, resources.GetString("lblCity.ToolTip"))
        '
        'txCity
        '
        Me.txCity.AccessibleDescription = Nothing
        Me.txCity.AccessibleName = Nothing
        resources.ApplyResources(Me.txCity, "txCity")
        Me.txCity.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txCity.BackgroundImage = Nothing
        Me.txCity.Font = Nothing
        Me.txCity.Name = "txCity"
        Me.txCity.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txCity, resources.GetString("txCity.ToolTip"))
        '
        'lblCountry
        '
        Me.lblCountry.AccessibleDescription = Nothing
        Me.lblCountry.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Font = Nothing
        Me.lblCountry.Name = "lblCountry"
        Me.ttHelp.SetToolTip(Me.lblCountry, resources.GetString("lblCountry.ToolTip"))
        '
        'txCountry
        '
        Me.txCountry.AccessibleDescription = Nothing
        Me.txCountry.AccessibleName = Nothing
        resources.ApplyResources(Me.txCountry, "txCountry")
        Me.txCountry.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txCountry.BackgroundImage = Nothing
        Me.txCountry.Font = Nothing
        Me.txCountry.Name = "txCountry"
        Me.txCountry.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txCountry, resources.GetString("txCountry.ToolTip"))
        '
        'lblStateProvince
        '
        Me.lblStateProvince.AccessibleDescription = Nothing
        Me.lblStateProvince.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStateProvince, "lblStateProvince")
        Me.lblStateProvince.Font = Nothing
        Me.lblStateProvince.Name = "lblStateProvince"
        Me.ttHelp.SetToolTip(Me.lblStateProvince, resources.GetString("lblStateProvince.ToolTip"))
        '
        'txStateProvince
        '
        Me.txStateProvince.AccessibleDescription = Nothing
        Me.txStateProvince.AccessibleName = Nothing
        resources.ApplyResources(Me.txStateProvince, "txStateProvince")
        Me.txStateProvince.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txStateProvince.BackgroundImage = Nothing
        Me.txStateProvince.Font = Nothing
        Me.txStateProvince.Name = "txStateProvince"
        Me.txStateProvince.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txStateProvince, resources.GetString("txStateProvince.ToolTip"))
        '
        'lblPostalCode
        '
        Me.lblPostalCode.AccessibleDescription = Nothing
        Me.lblPostalCode.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPostalCode, "lblPostalCode")
        Me.lblPostalCode.Font = Nothing
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.ttHelp.SetToolTip(Me.lblPostalCode, resources.GetString("lblPostalCode.ToolTip"))
        '
        'txPostalCode
        '
        Me.txPostalCode.AccessibleDescription = Nothing
        Me.txPostalCode.AccessibleName = Nothing
        resources.ApplyResources(Me.txPostalCode, "txPostalCode")
        Me.txPostalCode.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txPostalCode.BackgroundImage = Nothing
        Me.txPostalCode.Font = Nothing
        Me.txPostalCode.Name = "txPostalCode"
        Me.txPostalCode.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txPostalCode, resources.GetString("txPostalCode.ToolTip"))
        '
        'lblPhone
        '
        Me.lblPhone.AccessibleDescription = Nothing
        Me.lblPhone.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.Font = Nothing
        Me.lblPhone.Name = "lblPhone"
        Me.ttHelp.SetToolTip(Me.lblPhone, resources.GetString("lblPhone.ToolTip"))
        '
        'txPhone
        '
        Me.txPhone.AccessibleDescription = Nothing
        Me.txPhone.AccessibleName = Nothing
        resources.ApplyResources(Me.txPhone, "txPhone")
        Me.txPhone.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txPhone.BackgroundImage = Nothing
        Me.txPhone.Font = Nothing
        Me.txPhone.Name = "txPhone"
        Me.txPhone.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txPhone, resources.GetString("txPhone.ToolTip"))
        '
        'lblFax
        '
        Me.lblFax.AccessibleDescription = Nothing
        Me.lblFax.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.Font = Nothing
        Me.lblFax.Name = "lblFax"
        Me.ttHelp.SetToolTip(Me.lblFax, resources.GetString("lblFax.ToolTip"))
        '
        'txFax
        '
        Me.txFax.AccessibleDescription = Nothing
        Me.txFax.AccessibleName = Nothing
        resources.ApplyResources(Me.txFax, "txFax")
        Me.txFax.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txFax.BackgroundImage = Nothing
        Me.txFax.Font = Nothing
        Me.txFax.Name = "txFax"
        Me.txFax.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txFax, resources.GetString("txFax.ToolTip"))
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.AccessibleDescription = Nothing
        Me.lblEmailAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.lblEmailAddress, "lblEmailAddress")
        Me.lblEmailAddress.Font = Nothing
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.ttHelp.SetToolTip(Me.lblEmailAddress, resources.GetString("lblEmailAddress.ToolTip"))
        '
        'txEmailAddress
        '
        Me.txEmailAddress.AccessibleDescription = Nothing
        Me.txEmailAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.txEmailAddress, "txEmailAddress")
        Me.txEmailAddress.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txEmailAddress.BackgroundImage = Nothing
        Me.txEmailAddress.Font = Nothing
        Me.txEmailAddress.Name = "txEmailAddress"
        Me.txEmailAddress.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txEmailAddress, resources.GetString("txEmailAddress.ToolTip"))
        '
        'lblOrganizationName
        '
        Me.lblOrganizationName.AccessibleDescription = Nothing
        Me.lblOrganizationName.AccessibleName = Nothing
        resources.ApplyResources(Me.lblOrganizationName, "lblOrganizationName")
        Me.lblOrganizationName.Font = Nothing
        Me.lblOrganizationName.Name = "lblOrganizationName"
        Me.ttHelp.SetToolTip(Me.lblOrganizationName, resources.GetString("lblOrganizationName.ToolTip"))
        '
        'txOrganizationName
        '
        Me.txOrganizationName.AccessibleDescription = Nothing
        Me.txOrganizationName.AccessibleName = Nothing
        resources.ApplyResources(Me.txOrganizationName, "txOrganizationName")
        Me.txOrganizationName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txOrganizationName.BackgroundImage = Nothing
        Me.txOrganizationName.Font = Nothing
        Me.txOrganizationName.Name = "txOrganizationName"
        Me.txOrganizationName.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txOrganizationName, resources.GetString("txOrganizationName.ToolTip"))
        '
        'lblIdentifacion
        '
        Me.lblIdentifacion.AccessibleDescription = Nothing
        Me.lblIdentifacion.AccessibleName = Nothing
        resources.ApplyResources(Me.lblIdentifacion, "lblIdentifacion")
        Me.lblIdentifacion.Font = Nothing
        Me.lblIdentifacion.Name = "lblIdentifacion"
        Me.ttHelp.SetToolTip(Me.lblIdentifacion, resources.GetString("lblIdentifacion.ToolTip"))
        '
        'TextBox1
        '
        Me.TextBox1.AccessibleDescription = Nothing
        Me.TextBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox1.BackgroundImage = Nothing
        Me.TextBox1.Font = Nothing
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.TextBox1, resources.GetString("TextBox1.ToolTip"))
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.ttHelp.SetToolTip(Me.Label12, resources.GetString("Label12.ToolTip"))
        '
        'txDNS6
        '
        Me.txDNS6.AccessibleDescription = Nothing
        Me.txDNS6.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS6, "txDNS6")
        Me.txDNS6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS6.BackgroundImage = Nothing
        Me.txDNS6.Font = Nothing
        Me.txDNS6.Name = "txDNS6"
        Me.txDNS6.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS6, resources.GetString("txDNS6.ToolTip"))
        '
        'txDNS3
        '
        Me.txDNS3.AccessibleDescription = Nothing
        Me.txDNS3.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS3, "txDNS3")
        Me.txDNS3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS3.BackgroundImage = Nothing
        Me.txDNS3.Font = Nothing
        Me.txDNS3.Name = "txDNS3"
        Me.txDNS3.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS3, resources.GetString("txDNS3.ToolTip"))
        '
        'txDNS8
        '
        Me.txDNS8.AccessibleDescription = Nothing
        Me.txDNS8.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS8, "txDNS8")
        Me.txDNS8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS8.BackgroundImage = Nothing
        Me.txDNS8.Font = Nothing
        Me.txDNS8.Name = "txDNS8"
        Me.txDNS8.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS8, resources.GetString("txDNS8.ToolTip"))
        '
        'txDNS5
        '
        Me.txDNS5.AccessibleDescription = Nothing
        Me.txDNS5.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS5, "txDNS5")
        Me.txDNS5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS5.BackgroundImage = Nothing
        Me.txDNS5.Font = Nothing
        Me.txDNS5.Name = "txDNS5"
        Me.txDNS5.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS5, resources.GetString("txDNS5.ToolTip"))
        '
        'txDNS2
        '
        Me.txDNS2.AccessibleDescription = Nothing
        Me.txDNS2.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS2, "txDNS2")
        Me.txDNS2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS2.BackgroundImage = Nothing
        Me.txDNS2.Font = Nothing
        Me.txDNS2.Name = "txDNS2"
        Me.txDNS2.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS2, resources.GetString("txDNS2.ToolTip"))
        '
        'txDNS7
        '
        Me.txDNS7.AccessibleDescription = Nothing
        Me.txDNS7.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS7, "txDNS7")
        Me.txDNS7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS7.BackgroundImage = Nothing
        Me.txDNS7.Font = Nothing
        Me.txDNS7.Name = "txDNS7"
        Me.txDNS7.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS7, resources.GetString("txDNS7.ToolTip"))
        '
        'txDNS4
        '
        Me.txDNS4.AccessibleDescription = Nothing
        Me.txDNS4.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS4, "txDNS4")
        Me.txDNS4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS4.BackgroundImage = Nothing
        Me.txDNS4.Font = Nothing
        Me.txDNS4.Name = "txDNS4"
        Me.txDNS4.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS4, resources.GetString("txDNS4.ToolTip"))
        '
        'txDNS1
        '
        Me.txDNS1.AccessibleDescription = Nothing
        Me.txDNS1.AccessibleName = Nothing
        resources.ApplyResources(Me.txDNS1, "txDNS1")
        Me.txDNS1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txDNS1.BackgroundImage = Nothing
        Me.txDNS1.Font = Nothing
        Me.txDNS1.Name = "txDNS1"
        Me.txDNS1.ReadOnly = True
        Me.ttHelp.SetToolTip(Me.txDNS1, resources.GetString("txDNS1.ToolTip"))
        '
        'TabControl2
        '
        Me.TabControl2.AccessibleDescription = Nothing
        Me.TabControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.BackgroundImage = Nothing
        Me.TabControl2.Controls.Add(Me.tpRegistrant)
        Me.TabControl2.Controls.Add(Me.tpTech)
        Me.TabControl2.Controls.Add(Me.tpAdmin)
        Me.TabControl2.Controls.Add(Me.tpBilling)
        Me.TabControl2.Font = Nothing
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.ttHelp.SetToolTip(Me.TabControl2, resources.GetString("TabControl2.ToolTip"))
        '
        'tpRegistrant
        '
        Me.tpRegistrant.AccessibleDescription = Nothing
        Me.tpRegistrant.AccessibleName = Nothing
        resources.ApplyResources(Me.tpRegistrant, "tpRegistrant")
        Me.tpRegistrant.BackgroundImage = Nothing
        Me.tpRegistrant.Font = Nothing
        Me.tpRegistrant.Name = "tpRegistrant"
        Me.ttHelp.SetToolTip(Me.tpRegistrant, resources.GetString("tpRegistrant.ToolTip"))
        Me.tpRegistrant.UseVisualStyleBackColor = True
        '
        'tpTech
        '
        Me.tpTech.AccessibleDescription = Nothing
        Me.tpTech.AccessibleName = Nothing
        resources.ApplyResources(Me.tpTech, "tpTech")
        Me.tpTech.BackgroundImage = Nothing
        Me.tpTech.Font = Nothing
        Me.tpTech.Name = "tpTech"
        Me.ttHelp.SetToolTip(Me.tpTech, resources.GetString("tpTech.ToolTip"))
        Me.tpTech.UseVisualStyleBackColor = True
        '
        'tpAdmin
        '
        Me.tpAdmin.AccessibleDescription = Nothing
        Me.tpAdmin.AccessibleName = Nothing
        resources.ApplyResources(Me.tpAdmin, "tpAdmin")
        Me.tpAdmin.BackgroundImage = Nothing
        Me.tpAdmin.Font = Nothing
        Me.tpAdmin.Name = "tpAdmin"
        Me.ttHelp.SetToolTip(Me.tpAdmin, resources.GetString("tpAdmin.ToolTip"))
        Me.tpAdmin.UseVisualStyleBackColor = True
        '
        'tpBilling
        '
        Me.tpBilling.AccessibleDescription = Nothing
        Me.tpBilling.AccessibleName = Nothing
        resources.ApplyResources(Me.tpBilling, "tpBilling")
        Me.tpBilling.BackgroundImage = Nothing
        Me.tpBilling.Font = Nothing
        Me.tpBilling.Name = "tpBilling"
        Me.ttHelp.SetToolTip(Me.tpBilling, resources.GetString("tpBilling.ToolTip"))
        Me.tpBilling.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        Me.ttHelp.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        Me.ttHelp.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = Nothing
        Me.Label7.AccessibleName = Nothing
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Font = Nothing
        Me.Label7.Name = "Label7"
        Me.ttHelp.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        Me.ttHelp.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        Me.ttHelp.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Font = Nothing
        Me.Label6.Name = "Label6"
        Me.ttHelp.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Font = Nothing
        Me.Label9.Name = "Label9"
        Me.ttHelp.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'lblDNS1
        '
        Me.lblDNS1.AccessibleDescription = Nothing
        Me.lblDNS1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDNS1, "lblDNS1")
        Me.lblDNS1.Font = Nothing
        Me.lblDNS1.Name = "lblDNS1"
        Me.ttHelp.SetToolTip(Me.lblDNS1, resources.GetString("lblDNS1.ToolTip"))
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Font = Nothing
        Me.Label13.Name = "Label13"
        Me.ttHelp.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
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
        'TabPage2
        '
        Me.TabPage2.AccessibleDescription = Nothing
        Me.TabPage2.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.BackgroundImage = Nothing
        Me.TabPage2.Controls.Add(Me.tcActions)
        Me.TabPage2.Font = Nothing
        Me.TabPage2.Name = "TabPage2"
        Me.ttHelp.SetToolTip(Me.TabPage2, resources.GetString("TabPage2.ToolTip"))
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tcActions
        '
        Me.tcActions.AccessibleDescription = Nothing
        Me.tcActions.AccessibleName = Nothing
        resources.ApplyResources(Me.tcActions, "tcActions")
        Me.tcActions.BackgroundImage = Nothing
        Me.tcActions.Controls.Add(Me.tpDNS)
        Me.tcActions.Controls.Add(Me.tpContacts)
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
        'bwSaver
        '
        Me.bwSaver.WorkerSupportsCancellation = True
        '
        'bwLoader
        '
        Me.bwLoader.WorkerSupportsCancellation = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleDescription = Nothing
        Me.ToolStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImage = Nothing
        Me.ToolStrip1.Font = Nothing
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ttHelp.SetToolTip(Me.ToolStrip1, resources.GetString("ToolStrip1.ToolTip"))
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AccessibleDescription = Nothing
        Me.ToolStripButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.BackgroundImage = Nothing
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AccessibleDescription = Nothing
        Me.ToolStripButton2.AccessibleName = Nothing
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.BackgroundImage = Nothing
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'frmActionsWithInfo
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.ssActions)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.scActions)
        Me.Font = Nothing
        Me.Icon = My.Resources.Resources.MainIco
        Me.Name = "frmActionsWithInfo"
        Me.ttHelp.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.scActions.Panel1.ResumeLayout(False)
        Me.scActions.Panel2.ResumeLayout(False)
        Me.scActions.ResumeLayout(False)
        Me.scLeft.Panel1.ResumeLayout(False)
        Me.scLeft.Panel2.ResumeLayout(False)
        Me.scLeft.Panel2.PerformLayout()
        Me.scLeft.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.gbCategories.ResumeLayout(False)
        Me.gbCategories.PerformLayout()
        Me.gbLock.ResumeLayout(False)
        Me.gbLock.PerformLayout()
        Me.gbWhois.ResumeLayout(False)
        Me.gbWhois.PerformLayout()
        Me.gbAuto.ResumeLayout(False)
        Me.gbAuto.PerformLayout()
        CType(Me.nudAutoAnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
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
        Me.ssActions.ResumeLayout(False)
        Me.ssActions.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
