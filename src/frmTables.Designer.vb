<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTables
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
        Me.cbTablas = New System.Windows.Forms.ComboBox()
        Me.lblMostrarTabla = New System.Windows.Forms.Label()
        Me.buMostrarTabla = New System.Windows.Forms.Button()
        Me.lvResults = New System.Windows.Forms.ListView()
        Me.lblRows = New System.Windows.Forms.Label()
        Me.cbMostrar = New System.Windows.Forms.ComboBox()
        Me.lblMostrar = New System.Windows.Forms.Label()
        Me.buMostrar = New System.Windows.Forms.Button()
        Me.gbEtiquetas = New System.Windows.Forms.GroupBox()
        Me.lvEtiquetas = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chkDominio = New System.Windows.Forms.CheckBox()
        Me.cbDominioFiltro = New System.Windows.Forms.ComboBox()
        Me.txDominio = New System.Windows.Forms.TextBox()
        Me.chkExtension = New System.Windows.Forms.CheckBox()
        Me.chkEstado = New System.Windows.Forms.CheckBox()
        Me.cbEstado = New System.Windows.Forms.ComboBox()
        Me.chkFechaDominio = New System.Windows.Forms.CheckBox()
        Me.rbFechaDominioSemana = New System.Windows.Forms.RadioButton()
        Me.rbFechaDominioMes = New System.Windows.Forms.RadioButton()
        Me.rbFechaDominioMeses = New System.Windows.Forms.RadioButton()
        Me.rbFechaDominioAno = New System.Windows.Forms.RadioButton()
        Me.rbFechaDominioEntre = New System.Windows.Forms.RadioButton()
        Me.dtpFechaDominioEntreIni = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaDominioEntreFin = New System.Windows.Forms.DateTimePicker()
        Me.lblFechaDominioEntre = New System.Windows.Forms.Label()
        Me.gbFechaDominio = New System.Windows.Forms.GroupBox()
        Me.pnFechaDominioEntre = New System.Windows.Forms.Panel()
        Me.chkFechaExpiracion = New System.Windows.Forms.CheckBox()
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
        Me.chkDNS = New System.Windows.Forms.CheckBox()
        Me.txDNS = New System.Windows.Forms.TextBox()
        Me.chkContacto = New System.Windows.Forms.CheckBox()
        Me.cbContactoTipo = New System.Windows.Forms.ComboBox()
        Me.txContacto = New System.Windows.Forms.TextBox()
        Me.cbContactoFiltro = New System.Windows.Forms.ComboBox()
        Me.gbParametrosBusqueda = New System.Windows.Forms.GroupBox()
        Me.chkEtiquetas = New System.Windows.Forms.CheckBox()
        Me.cbExtension = New System.Windows.Forms.ComboBox()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.scResults = New System.Windows.Forms.SplitContainer()
        Me.scActions = New System.Windows.Forms.SplitContainer()
        Me.tcActions = New System.Windows.Forms.TabControl()
        Me.tpDNS = New System.Windows.Forms.TabPage()
        Me.buExecuteDNS = New System.Windows.Forms.Button()
        Me.lblDNSChange = New System.Windows.Forms.Label()
        Me.txDNSNew = New System.Windows.Forms.TextBox()
        Me.txDNSOld = New System.Windows.Forms.TextBox()
        Me.chkDNSDel = New System.Windows.Forms.CheckBox()
        Me.chkDNSServers = New System.Windows.Forms.CheckBox()
        Me.chkDNSSearch = New System.Windows.Forms.CheckBox()
        Me.gbDNSServers = New System.Windows.Forms.GroupBox()
        Me.lblDNSServers = New System.Windows.Forms.Label()
        Me.buDNSDel = New System.Windows.Forms.Button()
        Me.buDNSAdd = New System.Windows.Forms.Button()
        Me.flpDNSs = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblDNS1 = New System.Windows.Forms.Label()
        Me.txDNSChange1 = New System.Windows.Forms.TextBox()
        Me.tpContacts = New System.Windows.Forms.TabPage()
        Me.buContactAuxBilling = New System.Windows.Forms.Button()
        Me.buContactTech = New System.Windows.Forms.Button()
        Me.buContactAdmin = New System.Windows.Forms.Button()
        Me.buContactRegistrant = New System.Windows.Forms.Button()
        Me.buExecuteContact = New System.Windows.Forms.Button()
        Me.tpEtiquetas = New System.Windows.Forms.TabPage()
        Me.gbCategories = New System.Windows.Forms.GroupBox()
        Me.buCategorieAdd = New System.Windows.Forms.Button()
        Me.lblCategoriesNew = New System.Windows.Forms.Label()
        Me.lvCategorias = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txCategorieNew = New System.Windows.Forms.TextBox()
        Me.buExecuteEtiquetas = New System.Windows.Forms.Button()
        Me.gbEtiquetas.SuspendLayout()
        Me.gbFechaDominio.SuspendLayout()
        Me.pnFechaDominioEntre.SuspendLayout()
        Me.gbFechaExpiracion.SuspendLayout()
        Me.pnFechaExpiracionEntre.SuspendLayout()
        Me.gbParametrosBusqueda.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.scResults.Panel1.SuspendLayout()
        Me.scResults.Panel2.SuspendLayout()
        Me.scResults.SuspendLayout()
        Me.scActions.Panel1.SuspendLayout()
        Me.scActions.Panel2.SuspendLayout()
        Me.scActions.SuspendLayout()
        Me.tcActions.SuspendLayout()
        Me.tpDNS.SuspendLayout()
        Me.gbDNSServers.SuspendLayout()
        Me.flpDNSs.SuspendLayout()
        Me.tpContacts.SuspendLayout()
        Me.tpEtiquetas.SuspendLayout()
        Me.gbCategories.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbTablas
        '
        Me.cbTablas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTablas.FormattingEnabled = True
        Me.cbTablas.Location = New System.Drawing.Point(46, 33)
        Me.cbTablas.Name = "cbTablas"
        Me.cbTablas.Size = New System.Drawing.Size(121, 21)
        Me.cbTablas.TabIndex = 0
        '
        'lblMostrarTabla
        '
        Me.lblMostrarTabla.AutoSize = True
        Me.lblMostrarTabla.Location = New System.Drawing.Point(3, 38)
        Me.lblMostrarTabla.Name = "lblMostrarTabla"
        Me.lblMostrarTabla.Size = New System.Drawing.Size(37, 13)
        Me.lblMostrarTabla.TabIndex = 1
        Me.lblMostrarTabla.Text = "Tabla:"
        '
        'buMostrarTabla
        '
        Me.buMostrarTabla.Location = New System.Drawing.Point(175, 33)
        Me.buMostrarTabla.Name = "buMostrarTabla"
        Me.buMostrarTabla.Size = New System.Drawing.Size(75, 23)
        Me.buMostrarTabla.TabIndex = 2
        Me.buMostrarTabla.Text = "Mostrar"
        Me.buMostrarTabla.UseVisualStyleBackColor = True
        '
        'lvResults
        '
        Me.lvResults.CheckBoxes = True
        Me.lvResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvResults.FullRowSelect = True
        Me.lvResults.HideSelection = False
        Me.lvResults.Location = New System.Drawing.Point(0, 0)
        Me.lvResults.Name = "lvResults"
        Me.lvResults.Size = New System.Drawing.Size(470, 237)
        Me.lvResults.TabIndex = 3
        Me.lvResults.UseCompatibleStateImageBehavior = False
        Me.lvResults.View = System.Windows.Forms.View.Details
        '
        'lblRows
        '
        Me.lblRows.Location = New System.Drawing.Point(334, 36)
        Me.lblRows.Name = "lblRows"
        Me.lblRows.Size = New System.Drawing.Size(124, 13)
        Me.lblRows.TabIndex = 1
        Me.lblRows.Text = "0 filas"
        Me.lblRows.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbMostrar
        '
        Me.cbMostrar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMostrar.FormattingEnabled = True
        Me.cbMostrar.Location = New System.Drawing.Point(48, 6)
        Me.cbMostrar.Name = "cbMostrar"
        Me.cbMostrar.Size = New System.Drawing.Size(283, 21)
        Me.cbMostrar.TabIndex = 0
        '
        'lblMostrar
        '
        Me.lblMostrar.AutoSize = True
        Me.lblMostrar.Location = New System.Drawing.Point(3, 10)
        Me.lblMostrar.Name = "lblMostrar"
        Me.lblMostrar.Size = New System.Drawing.Size(45, 13)
        Me.lblMostrar.TabIndex = 1
        Me.lblMostrar.Text = "Mostrar:"
        '
        'buMostrar
        '
        Me.buMostrar.Location = New System.Drawing.Point(337, 5)
        Me.buMostrar.Name = "buMostrar"
        Me.buMostrar.Size = New System.Drawing.Size(75, 23)
        Me.buMostrar.TabIndex = 2
        Me.buMostrar.Text = "Mostrar"
        Me.buMostrar.UseVisualStyleBackColor = True
        '
        'gbEtiquetas
        '
        Me.gbEtiquetas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbEtiquetas.Controls.Add(Me.lvEtiquetas)
        Me.gbEtiquetas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbEtiquetas.Location = New System.Drawing.Point(10, 500)
        Me.gbEtiquetas.Name = "gbEtiquetas"
        Me.gbEtiquetas.Size = New System.Drawing.Size(249, 41)
        Me.gbEtiquetas.TabIndex = 18
        Me.gbEtiquetas.TabStop = False
        '
        'lvEtiquetas
        '
        Me.lvEtiquetas.CheckBoxes = True
        Me.lvEtiquetas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvEtiquetas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvEtiquetas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvEtiquetas.Location = New System.Drawing.Point(3, 16)
        Me.lvEtiquetas.Name = "lvEtiquetas"
        Me.lvEtiquetas.Size = New System.Drawing.Size(243, 22)
        Me.lvEtiquetas.TabIndex = 0
        Me.lvEtiquetas.UseCompatibleStateImageBehavior = False
        Me.lvEtiquetas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nombres..."
        Me.ColumnHeader1.Width = 145
        '
        'chkDominio
        '
        Me.chkDominio.AutoSize = True
        Me.chkDominio.Location = New System.Drawing.Point(12, 21)
        Me.chkDominio.Name = "chkDominio"
        Me.chkDominio.Size = New System.Drawing.Size(64, 17)
        Me.chkDominio.TabIndex = 0
        Me.chkDominio.Text = "Dominio"
        Me.chkDominio.UseVisualStyleBackColor = True
        '
        'cbDominioFiltro
        '
        Me.cbDominioFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDominioFiltro.FormattingEnabled = True
        Me.cbDominioFiltro.Location = New System.Drawing.Point(133, 19)
        Me.cbDominioFiltro.Name = "cbDominioFiltro"
        Me.cbDominioFiltro.Size = New System.Drawing.Size(97, 21)
        Me.cbDominioFiltro.TabIndex = 1
        '
        'txDominio
        '
        Me.txDominio.Location = New System.Drawing.Point(31, 44)
        Me.txDominio.Name = "txDominio"
        Me.txDominio.Size = New System.Drawing.Size(215, 20)
        Me.txDominio.TabIndex = 2
        '
        'chkExtension
        '
        Me.chkExtension.AutoSize = True
        Me.chkExtension.Location = New System.Drawing.Point(10, 72)
        Me.chkExtension.Name = "chkExtension"
        Me.chkExtension.Size = New System.Drawing.Size(72, 17)
        Me.chkExtension.TabIndex = 3
        Me.chkExtension.Text = "Extensión"
        Me.chkExtension.UseVisualStyleBackColor = True
        '
        'chkEstado
        '
        Me.chkEstado.AutoSize = True
        Me.chkEstado.Location = New System.Drawing.Point(10, 100)
        Me.chkEstado.Name = "chkEstado"
        Me.chkEstado.Size = New System.Drawing.Size(113, 17)
        Me.chkEstado.TabIndex = 5
        Me.chkEstado.Text = "Estado del domino"
        Me.chkEstado.UseVisualStyleBackColor = True
        '
        'cbEstado
        '
        Me.cbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEstado.FormattingEnabled = True
        Me.cbEstado.Location = New System.Drawing.Point(133, 96)
        Me.cbEstado.Name = "cbEstado"
        Me.cbEstado.Size = New System.Drawing.Size(126, 21)
        Me.cbEstado.TabIndex = 6
        '
        'chkFechaDominio
        '
        Me.chkFechaDominio.AutoSize = True
        Me.chkFechaDominio.Location = New System.Drawing.Point(10, 247)
        Me.chkFechaDominio.Name = "chkFechaDominio"
        Me.chkFechaDominio.Size = New System.Drawing.Size(112, 17)
        Me.chkFechaDominio.TabIndex = 13
        Me.chkFechaDominio.Text = "Fecha del dominio"
        Me.chkFechaDominio.UseVisualStyleBackColor = True
        '
        'rbFechaDominioSemana
        '
        Me.rbFechaDominioSemana.AutoSize = True
        Me.rbFechaDominioSemana.Location = New System.Drawing.Point(19, 21)
        Me.rbFechaDominioSemana.Name = "rbFechaDominioSemana"
        Me.rbFechaDominioSemana.Size = New System.Drawing.Size(92, 17)
        Me.rbFechaDominioSemana.TabIndex = 0
        Me.rbFechaDominioSemana.TabStop = True
        Me.rbFechaDominioSemana.Text = "última semana"
        Me.rbFechaDominioSemana.UseVisualStyleBackColor = True
        '
        'rbFechaDominioMes
        '
        Me.rbFechaDominioMes.AutoSize = True
        Me.rbFechaDominioMes.Location = New System.Drawing.Point(124, 21)
        Me.rbFechaDominioMes.Name = "rbFechaDominioMes"
        Me.rbFechaDominioMes.Size = New System.Drawing.Size(74, 17)
        Me.rbFechaDominioMes.TabIndex = 1
        Me.rbFechaDominioMes.TabStop = True
        Me.rbFechaDominioMes.Text = "último mes"
        Me.rbFechaDominioMes.UseVisualStyleBackColor = True
        '
        'rbFechaDominioMeses
        '
        Me.rbFechaDominioMeses.AutoSize = True
        Me.rbFechaDominioMeses.Location = New System.Drawing.Point(19, 44)
        Me.rbFechaDominioMeses.Name = "rbFechaDominioMeses"
        Me.rbFechaDominioMeses.Size = New System.Drawing.Size(99, 17)
        Me.rbFechaDominioMeses.TabIndex = 2
        Me.rbFechaDominioMeses.TabStop = True
        Me.rbFechaDominioMeses.Text = "últimos 3 meses"
        Me.rbFechaDominioMeses.UseVisualStyleBackColor = True
        '
        'rbFechaDominioAno
        '
        Me.rbFechaDominioAno.AutoSize = True
        Me.rbFechaDominioAno.Location = New System.Drawing.Point(124, 44)
        Me.rbFechaDominioAno.Name = "rbFechaDominioAno"
        Me.rbFechaDominioAno.Size = New System.Drawing.Size(73, 17)
        Me.rbFechaDominioAno.TabIndex = 3
        Me.rbFechaDominioAno.TabStop = True
        Me.rbFechaDominioAno.Text = "último año"
        Me.rbFechaDominioAno.UseVisualStyleBackColor = True
        '
        'rbFechaDominioEntre
        '
        Me.rbFechaDominioEntre.AutoSize = True
        Me.rbFechaDominioEntre.Location = New System.Drawing.Point(19, 67)
        Me.rbFechaDominioEntre.Name = "rbFechaDominioEntre"
        Me.rbFechaDominioEntre.Size = New System.Drawing.Size(49, 17)
        Me.rbFechaDominioEntre.TabIndex = 4
        Me.rbFechaDominioEntre.TabStop = True
        Me.rbFechaDominioEntre.Text = "entre"
        Me.rbFechaDominioEntre.UseVisualStyleBackColor = True
        '
        'dtpFechaDominioEntreIni
        '
        Me.dtpFechaDominioEntreIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDominioEntreIni.Location = New System.Drawing.Point(0, 0)
        Me.dtpFechaDominioEntreIni.Name = "dtpFechaDominioEntreIni"
        Me.dtpFechaDominioEntreIni.Size = New System.Drawing.Size(94, 20)
        Me.dtpFechaDominioEntreIni.TabIndex = 0
        '
        'dtpFechaDominioEntreFin
        '
        Me.dtpFechaDominioEntreFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDominioEntreFin.Location = New System.Drawing.Point(118, 0)
        Me.dtpFechaDominioEntreFin.Name = "dtpFechaDominioEntreFin"
        Me.dtpFechaDominioEntreFin.Size = New System.Drawing.Size(94, 20)
        Me.dtpFechaDominioEntreFin.TabIndex = 1
        '
        'lblFechaDominioEntre
        '
        Me.lblFechaDominioEntre.AutoSize = True
        Me.lblFechaDominioEntre.Location = New System.Drawing.Point(100, 4)
        Me.lblFechaDominioEntre.Name = "lblFechaDominioEntre"
        Me.lblFechaDominioEntre.Size = New System.Drawing.Size(12, 13)
        Me.lblFechaDominioEntre.TabIndex = 3
        Me.lblFechaDominioEntre.Text = "y"
        '
        'gbFechaDominio
        '
        Me.gbFechaDominio.Controls.Add(Me.pnFechaDominioEntre)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioMes)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioSemana)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioMeses)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioEntre)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioAno)
        Me.gbFechaDominio.Location = New System.Drawing.Point(10, 247)
        Me.gbFechaDominio.Name = "gbFechaDominio"
        Me.gbFechaDominio.Size = New System.Drawing.Size(249, 120)
        Me.gbFechaDominio.TabIndex = 14
        Me.gbFechaDominio.TabStop = False
        '
        'pnFechaDominioEntre
        '
        Me.pnFechaDominioEntre.Controls.Add(Me.lblFechaDominioEntre)
        Me.pnFechaDominioEntre.Controls.Add(Me.dtpFechaDominioEntreIni)
        Me.pnFechaDominioEntre.Controls.Add(Me.dtpFechaDominioEntreFin)
        Me.pnFechaDominioEntre.Location = New System.Drawing.Point(24, 90)
        Me.pnFechaDominioEntre.Name = "pnFechaDominioEntre"
        Me.pnFechaDominioEntre.Size = New System.Drawing.Size(212, 20)
        Me.pnFechaDominioEntre.TabIndex = 5
        '
        'chkFechaExpiracion
        '
        Me.chkFechaExpiracion.AutoSize = True
        Me.chkFechaExpiracion.Location = New System.Drawing.Point(10, 373)
        Me.chkFechaExpiracion.Name = "chkFechaExpiracion"
        Me.chkFechaExpiracion.Size = New System.Drawing.Size(122, 17)
        Me.chkFechaExpiracion.TabIndex = 15
        Me.chkFechaExpiracion.Text = "Fecha de expiración"
        Me.chkFechaExpiracion.UseVisualStyleBackColor = True
        '
        'gbFechaExpiracion
        '
        Me.gbFechaExpiracion.Controls.Add(Me.pnFechaExpiracionEntre)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionMes)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionSemana)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionMeses)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionEntre)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionAno)
        Me.gbFechaExpiracion.Location = New System.Drawing.Point(10, 373)
        Me.gbFechaExpiracion.Name = "gbFechaExpiracion"
        Me.gbFechaExpiracion.Size = New System.Drawing.Size(249, 120)
        Me.gbFechaExpiracion.TabIndex = 16
        Me.gbFechaExpiracion.TabStop = False
        '
        'pnFechaExpiracionEntre
        '
        Me.pnFechaExpiracionEntre.Controls.Add(Me.lblFechaExpiracionEntre)
        Me.pnFechaExpiracionEntre.Controls.Add(Me.dtpFechaExpiracionEntreIni)
        Me.pnFechaExpiracionEntre.Controls.Add(Me.dtpFechaExpiracionEntreFin)
        Me.pnFechaExpiracionEntre.Location = New System.Drawing.Point(24, 90)
        Me.pnFechaExpiracionEntre.Name = "pnFechaExpiracionEntre"
        Me.pnFechaExpiracionEntre.Size = New System.Drawing.Size(212, 20)
        Me.pnFechaExpiracionEntre.TabIndex = 5
        '
        'lblFechaExpiracionEntre
        '
        Me.lblFechaExpiracionEntre.AutoSize = True
        Me.lblFechaExpiracionEntre.Location = New System.Drawing.Point(100, 4)
        Me.lblFechaExpiracionEntre.Name = "lblFechaExpiracionEntre"
        Me.lblFechaExpiracionEntre.Size = New System.Drawing.Size(12, 13)
        Me.lblFechaExpiracionEntre.TabIndex = 3
        Me.lblFechaExpiracionEntre.Text = "y"
        '
        'dtpFechaExpiracionEntreIni
        '
        Me.dtpFechaExpiracionEntreIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaExpiracionEntreIni.Location = New System.Drawing.Point(0, 0)
        Me.dtpFechaExpiracionEntreIni.Name = "dtpFechaExpiracionEntreIni"
        Me.dtpFechaExpiracionEntreIni.Size = New System.Drawing.Size(94, 20)
        Me.dtpFechaExpiracionEntreIni.TabIndex = 0
        '
        'dtpFechaExpiracionEntreFin
        '
        Me.dtpFechaExpiracionEntreFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaExpiracionEntreFin.Location = New System.Drawing.Point(118, 0)
        Me.dtpFechaExpiracionEntreFin.Name = "dtpFechaExpiracionEntreFin"
        Me.dtpFechaExpiracionEntreFin.Size = New System.Drawing.Size(94, 20)
        Me.dtpFechaExpiracionEntreFin.TabIndex = 1
        '
        'rbFechaExpiracionMes
        '
        Me.rbFechaExpiracionMes.AutoSize = True
        Me.rbFechaExpiracionMes.Location = New System.Drawing.Point(123, 21)
        Me.rbFechaExpiracionMes.Name = "rbFechaExpiracionMes"
        Me.rbFechaExpiracionMes.Size = New System.Drawing.Size(74, 17)
        Me.rbFechaExpiracionMes.TabIndex = 1
        Me.rbFechaExpiracionMes.TabStop = True
        Me.rbFechaExpiracionMes.Text = "en un mes"
        Me.rbFechaExpiracionMes.UseVisualStyleBackColor = True
        '
        'rbFechaExpiracionSemana
        '
        Me.rbFechaExpiracionSemana.AutoSize = True
        Me.rbFechaExpiracionSemana.Location = New System.Drawing.Point(19, 21)
        Me.rbFechaExpiracionSemana.Name = "rbFechaExpiracionSemana"
        Me.rbFechaExpiracionSemana.Size = New System.Drawing.Size(98, 17)
        Me.rbFechaExpiracionSemana.TabIndex = 0
        Me.rbFechaExpiracionSemana.TabStop = True
        Me.rbFechaExpiracionSemana.Text = "en una semana"
        Me.rbFechaExpiracionSemana.UseVisualStyleBackColor = True
        '
        'rbFechaExpiracionMeses
        '
        Me.rbFechaExpiracionMeses.AutoSize = True
        Me.rbFechaExpiracionMeses.Location = New System.Drawing.Point(19, 44)
        Me.rbFechaExpiracionMeses.Name = "rbFechaExpiracionMeses"
        Me.rbFechaExpiracionMeses.Size = New System.Drawing.Size(79, 17)
        Me.rbFechaExpiracionMeses.TabIndex = 2
        Me.rbFechaExpiracionMeses.TabStop = True
        Me.rbFechaExpiracionMeses.Text = "en 3 meses"
        Me.rbFechaExpiracionMeses.UseVisualStyleBackColor = True
        '
        'rbFechaExpiracionEntre
        '
        Me.rbFechaExpiracionEntre.AutoSize = True
        Me.rbFechaExpiracionEntre.Location = New System.Drawing.Point(19, 67)
        Me.rbFechaExpiracionEntre.Name = "rbFechaExpiracionEntre"
        Me.rbFechaExpiracionEntre.Size = New System.Drawing.Size(49, 17)
        Me.rbFechaExpiracionEntre.TabIndex = 4
        Me.rbFechaExpiracionEntre.TabStop = True
        Me.rbFechaExpiracionEntre.Text = "entre"
        Me.rbFechaExpiracionEntre.UseVisualStyleBackColor = True
        '
        'rbFechaExpiracionAno
        '
        Me.rbFechaExpiracionAno.AutoSize = True
        Me.rbFechaExpiracionAno.Location = New System.Drawing.Point(123, 44)
        Me.rbFechaExpiracionAno.Name = "rbFechaExpiracionAno"
        Me.rbFechaExpiracionAno.Size = New System.Drawing.Size(73, 17)
        Me.rbFechaExpiracionAno.TabIndex = 3
        Me.rbFechaExpiracionAno.TabStop = True
        Me.rbFechaExpiracionAno.Text = "en un año"
        Me.rbFechaExpiracionAno.UseVisualStyleBackColor = True
        '
        'chkDNS
        '
        Me.chkDNS.AutoSize = True
        Me.chkDNS.Location = New System.Drawing.Point(10, 123)
        Me.chkDNS.Name = "chkDNS"
        Me.chkDNS.Size = New System.Drawing.Size(203, 17)
        Me.chkDNS.TabIndex = 6
        Me.chkDNS.Text = "Con estos servidores DNS de nombre"
        Me.chkDNS.UseVisualStyleBackColor = True
        '
        'txDNS
        '
        Me.txDNS.Location = New System.Drawing.Point(31, 146)
        Me.txDNS.Name = "txDNS"
        Me.txDNS.Size = New System.Drawing.Size(215, 20)
        Me.txDNS.TabIndex = 7
        '
        'chkContacto
        '
        Me.chkContacto.AutoSize = True
        Me.chkContacto.Location = New System.Drawing.Point(10, 172)
        Me.chkContacto.Name = "chkContacto"
        Me.chkContacto.Size = New System.Drawing.Size(69, 17)
        Me.chkContacto.TabIndex = 8
        Me.chkContacto.Text = "Contacto"
        Me.chkContacto.UseVisualStyleBackColor = True
        '
        'cbContactoTipo
        '
        Me.cbContactoTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContactoTipo.FormattingEnabled = True
        Me.cbContactoTipo.Location = New System.Drawing.Point(31, 195)
        Me.cbContactoTipo.Name = "cbContactoTipo"
        Me.cbContactoTipo.Size = New System.Drawing.Size(97, 21)
        Me.cbContactoTipo.TabIndex = 10
        '
        'txContacto
        '
        Me.txContacto.Location = New System.Drawing.Point(31, 221)
        Me.txContacto.Name = "txContacto"
        Me.txContacto.Size = New System.Drawing.Size(215, 20)
        Me.txContacto.TabIndex = 12
        '
        'cbContactoFiltro
        '
        Me.cbContactoFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContactoFiltro.FormattingEnabled = True
        Me.cbContactoFiltro.Location = New System.Drawing.Point(133, 195)
        Me.cbContactoFiltro.Name = "cbContactoFiltro"
        Me.cbContactoFiltro.Size = New System.Drawing.Size(97, 21)
        Me.cbContactoFiltro.TabIndex = 11
        '
        'gbParametrosBusqueda
        '
        Me.gbParametrosBusqueda.Controls.Add(Me.chkEtiquetas)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkDominio)
        Me.gbParametrosBusqueda.Controls.Add(Me.gbEtiquetas)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkFechaExpiracion)
        Me.gbParametrosBusqueda.Controls.Add(Me.cbDominioFiltro)
        Me.gbParametrosBusqueda.Controls.Add(Me.chkFechaDominio)
        Me.gbParametrosBusqueda.Controls.Add(Me.cbContactoFiltro)
        Me.gbParametrosBusqueda.Controls.Add(Me.txDNS)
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
        Me.gbParametrosBusqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbParametrosBusqueda.Location = New System.Drawing.Point(0, 0)
        Me.gbParametrosBusqueda.Name = "gbParametrosBusqueda"
        Me.gbParametrosBusqueda.Size = New System.Drawing.Size(268, 546)
        Me.gbParametrosBusqueda.TabIndex = 15
        Me.gbParametrosBusqueda.TabStop = False
        Me.gbParametrosBusqueda.Text = "Parámetros de búsqueda"
        '
        'chkEtiquetas
        '
        Me.chkEtiquetas.AutoSize = True
        Me.chkEtiquetas.Location = New System.Drawing.Point(10, 499)
        Me.chkEtiquetas.Name = "chkEtiquetas"
        Me.chkEtiquetas.Size = New System.Drawing.Size(70, 17)
        Me.chkEtiquetas.TabIndex = 17
        Me.chkEtiquetas.Text = "Etiquetas"
        Me.chkEtiquetas.UseVisualStyleBackColor = True
        '
        'cbExtension
        '
        Me.cbExtension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbExtension.FormattingEnabled = True
        Me.cbExtension.Location = New System.Drawing.Point(133, 70)
        Me.cbExtension.Name = "cbExtension"
        Me.cbExtension.Size = New System.Drawing.Size(126, 21)
        Me.cbExtension.TabIndex = 4
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.gbParametrosBusqueda)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.scResults)
        Me.scMain.Size = New System.Drawing.Size(742, 546)
        Me.scMain.SplitterDistance = 268
        Me.scMain.TabIndex = 16
        '
        'scResults
        '
        Me.scResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scResults.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scResults.Location = New System.Drawing.Point(0, 0)
        Me.scResults.Name = "scResults"
        Me.scResults.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scResults.Panel1
        '
        Me.scResults.Panel1.Controls.Add(Me.cbMostrar)
        Me.scResults.Panel1.Controls.Add(Me.lblMostrar)
        Me.scResults.Panel1.Controls.Add(Me.buMostrar)
        Me.scResults.Panel1.Controls.Add(Me.buMostrarTabla)
        Me.scResults.Panel1.Controls.Add(Me.lblMostrarTabla)
        Me.scResults.Panel1.Controls.Add(Me.lblRows)
        Me.scResults.Panel1.Controls.Add(Me.cbTablas)
        '
        'scResults.Panel2
        '
        Me.scResults.Panel2.Controls.Add(Me.scActions)
        Me.scResults.Size = New System.Drawing.Size(470, 546)
        Me.scResults.SplitterDistance = 57
        Me.scResults.TabIndex = 0
        '
        'scActions
        '
        Me.scActions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scActions.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scActions.Location = New System.Drawing.Point(0, 0)
        Me.scActions.Name = "scActions"
        Me.scActions.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scActions.Panel1
        '
        Me.scActions.Panel1.Controls.Add(Me.lvResults)
        '
        'scActions.Panel2
        '
        Me.scActions.Panel2.Controls.Add(Me.tcActions)
        Me.scActions.Size = New System.Drawing.Size(470, 485)
        Me.scActions.SplitterDistance = 237
        Me.scActions.TabIndex = 4
        '
        'tcActions
        '
        Me.tcActions.Controls.Add(Me.tpDNS)
        Me.tcActions.Controls.Add(Me.tpContacts)
        Me.tcActions.Controls.Add(Me.tpEtiquetas)
        Me.tcActions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcActions.Location = New System.Drawing.Point(0, 0)
        Me.tcActions.Name = "tcActions"
        Me.tcActions.SelectedIndex = 0
        Me.tcActions.Size = New System.Drawing.Size(470, 244)
        Me.tcActions.TabIndex = 0
        '
        'tpDNS
        '
        Me.tpDNS.Controls.Add(Me.buExecuteDNS)
        Me.tpDNS.Controls.Add(Me.lblDNSChange)
        Me.tpDNS.Controls.Add(Me.txDNSNew)
        Me.tpDNS.Controls.Add(Me.txDNSOld)
        Me.tpDNS.Controls.Add(Me.chkDNSDel)
        Me.tpDNS.Controls.Add(Me.chkDNSServers)
        Me.tpDNS.Controls.Add(Me.chkDNSSearch)
        Me.tpDNS.Controls.Add(Me.gbDNSServers)
        Me.tpDNS.Location = New System.Drawing.Point(4, 22)
        Me.tpDNS.Name = "tpDNS"
        Me.tpDNS.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDNS.Size = New System.Drawing.Size(462, 218)
        Me.tpDNS.TabIndex = 0
        Me.tpDNS.Text = "Cambiar DNS"
        Me.tpDNS.UseVisualStyleBackColor = True
        '
        'buExecuteDNS
        '
        Me.buExecuteDNS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buExecuteDNS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buExecuteDNS.Location = New System.Drawing.Point(333, 33)
        Me.buExecuteDNS.Name = "buExecuteDNS"
        Me.buExecuteDNS.Size = New System.Drawing.Size(123, 179)
        Me.buExecuteDNS.TabIndex = 6
        Me.buExecuteDNS.Text = "Ejecutar"
        Me.buExecuteDNS.UseVisualStyleBackColor = True
        '
        'lblDNSChange
        '
        Me.lblDNSChange.AutoSize = True
        Me.lblDNSChange.Location = New System.Drawing.Point(280, 9)
        Me.lblDNSChange.Name = "lblDNSChange"
        Me.lblDNSChange.Size = New System.Drawing.Size(22, 13)
        Me.lblDNSChange.TabIndex = 11
        Me.lblDNSChange.Text = "por"
        '
        'txDNSNew
        '
        Me.txDNSNew.Location = New System.Drawing.Point(308, 6)
        Me.txDNSNew.Name = "txDNSNew"
        Me.txDNSNew.Size = New System.Drawing.Size(148, 20)
        Me.txDNSNew.TabIndex = 2
        '
        'txDNSOld
        '
        Me.txDNSOld.Location = New System.Drawing.Point(124, 6)
        Me.txDNSOld.Name = "txDNSOld"
        Me.txDNSOld.Size = New System.Drawing.Size(150, 20)
        Me.txDNSOld.TabIndex = 1
        '
        'chkDNSDel
        '
        Me.chkDNSDel.AutoSize = True
        Me.chkDNSDel.Location = New System.Drawing.Point(3, 195)
        Me.chkDNSDel.Name = "chkDNSDel"
        Me.chkDNSDel.Size = New System.Drawing.Size(233, 17)
        Me.chkDNSDel.TabIndex = 5
        Me.chkDNSDel.Text = "Eliminar los servidores que no se modifiquen"
        Me.chkDNSDel.UseVisualStyleBackColor = True
        '
        'chkDNSServers
        '
        Me.chkDNSServers.AutoSize = True
        Me.chkDNSServers.Location = New System.Drawing.Point(3, 31)
        Me.chkDNSServers.Name = "chkDNSServers"
        Me.chkDNSServers.Size = New System.Drawing.Size(196, 17)
        Me.chkDNSServers.TabIndex = 3
        Me.chkDNSServers.Text = "Establecer los siguientes servidores:"
        Me.chkDNSServers.UseVisualStyleBackColor = True
        '
        'chkDNSSearch
        '
        Me.chkDNSSearch.AutoSize = True
        Me.chkDNSSearch.Location = New System.Drawing.Point(3, 8)
        Me.chkDNSSearch.Name = "chkDNSSearch"
        Me.chkDNSSearch.Size = New System.Drawing.Size(115, 17)
        Me.chkDNSSearch.TabIndex = 0
        Me.chkDNSSearch.Text = "Cambiar el servidor"
        Me.chkDNSSearch.UseVisualStyleBackColor = True
        '
        'gbDNSServers
        '
        Me.gbDNSServers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbDNSServers.Controls.Add(Me.lblDNSServers)
        Me.gbDNSServers.Controls.Add(Me.buDNSDel)
        Me.gbDNSServers.Controls.Add(Me.buDNSAdd)
        Me.gbDNSServers.Controls.Add(Me.flpDNSs)
        Me.gbDNSServers.Location = New System.Drawing.Point(6, 32)
        Me.gbDNSServers.Name = "gbDNSServers"
        Me.gbDNSServers.Size = New System.Drawing.Size(321, 157)
        Me.gbDNSServers.TabIndex = 4
        Me.gbDNSServers.TabStop = False
        '
        'lblDNSServers
        '
        Me.lblDNSServers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDNSServers.AutoSize = True
        Me.lblDNSServers.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblDNSServers.Location = New System.Drawing.Point(51, 141)
        Me.lblDNSServers.Name = "lblDNSServers"
        Me.lblDNSServers.Size = New System.Drawing.Size(264, 13)
        Me.lblDNSServers.TabIndex = 3
        Me.lblDNSServers.Text = "* Los campos vacíos implicarán el borrado del servidor"
        '
        'buDNSDel
        '
        Me.buDNSDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buDNSDel.Location = New System.Drawing.Point(294, 47)
        Me.buDNSDel.Name = "buDNSDel"
        Me.buDNSDel.Size = New System.Drawing.Size(22, 23)
        Me.buDNSDel.TabIndex = 2
        Me.buDNSDel.Text = "-"
        Me.buDNSDel.UseVisualStyleBackColor = True
        '
        'buDNSAdd
        '
        Me.buDNSAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buDNSAdd.Location = New System.Drawing.Point(294, 21)
        Me.buDNSAdd.Name = "buDNSAdd"
        Me.buDNSAdd.Size = New System.Drawing.Size(22, 23)
        Me.buDNSAdd.TabIndex = 1
        Me.buDNSAdd.Text = "+"
        Me.buDNSAdd.UseVisualStyleBackColor = True
        '
        'flpDNSs
        '
        Me.flpDNSs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flpDNSs.AutoScroll = True
        Me.flpDNSs.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpDNSs.Controls.Add(Me.lblDNS1)
        Me.flpDNSs.Controls.Add(Me.txDNSChange1)
        Me.flpDNSs.Location = New System.Drawing.Point(6, 18)
        Me.flpDNSs.Name = "flpDNSs"
        Me.flpDNSs.Size = New System.Drawing.Size(285, 121)
        Me.flpDNSs.TabIndex = 0
        '
        'lblDNS1
        '
        Me.lblDNS1.Location = New System.Drawing.Point(3, 0)
        Me.lblDNS1.Name = "lblDNS1"
        Me.lblDNS1.Size = New System.Drawing.Size(102, 23)
        Me.lblDNS1.TabIndex = 11
        Me.lblDNS1.Text = "Servidor DNS:"
        Me.lblDNS1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txDNSChange1
        '
        Me.flpDNSs.SetFlowBreak(Me.txDNSChange1, True)
        Me.txDNSChange1.Location = New System.Drawing.Point(111, 3)
        Me.txDNSChange1.Name = "txDNSChange1"
        Me.txDNSChange1.Size = New System.Drawing.Size(150, 20)
        Me.txDNSChange1.TabIndex = 0
        '
        'tpContacts
        '
        Me.tpContacts.Controls.Add(Me.buContactAuxBilling)
        Me.tpContacts.Controls.Add(Me.buContactTech)
        Me.tpContacts.Controls.Add(Me.buContactAdmin)
        Me.tpContacts.Controls.Add(Me.buContactRegistrant)
        Me.tpContacts.Controls.Add(Me.buExecuteContact)
        Me.tpContacts.Location = New System.Drawing.Point(4, 22)
        Me.tpContacts.Name = "tpContacts"
        Me.tpContacts.Size = New System.Drawing.Size(462, 218)
        Me.tpContacts.TabIndex = 2
        Me.tpContacts.Text = "Cambiar contactos"
        Me.tpContacts.UseVisualStyleBackColor = True
        '
        'buContactAuxBilling
        '
        Me.buContactAuxBilling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buContactAuxBilling.Location = New System.Drawing.Point(4, 165)
        Me.buContactAuxBilling.Name = "buContactAuxBilling"
        Me.buContactAuxBilling.Size = New System.Drawing.Size(323, 47)
        Me.buContactAuxBilling.TabIndex = 2
        Me.buContactAuxBilling.Text = "Datos de facturación"
        Me.buContactAuxBilling.UseVisualStyleBackColor = True
        '
        'buContactTech
        '
        Me.buContactTech.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buContactTech.Location = New System.Drawing.Point(4, 112)
        Me.buContactTech.Name = "buContactTech"
        Me.buContactTech.Size = New System.Drawing.Size(323, 47)
        Me.buContactTech.TabIndex = 2
        Me.buContactTech.Text = "Datos del técnico"
        Me.buContactTech.UseVisualStyleBackColor = True
        '
        'buContactAdmin
        '
        Me.buContactAdmin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buContactAdmin.Location = New System.Drawing.Point(4, 59)
        Me.buContactAdmin.Name = "buContactAdmin"
        Me.buContactAdmin.Size = New System.Drawing.Size(323, 47)
        Me.buContactAdmin.TabIndex = 2
        Me.buContactAdmin.Text = "Datos del administrador"
        Me.buContactAdmin.UseVisualStyleBackColor = True
        '
        'buContactRegistrant
        '
        Me.buContactRegistrant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buContactRegistrant.Location = New System.Drawing.Point(4, 6)
        Me.buContactRegistrant.Name = "buContactRegistrant"
        Me.buContactRegistrant.Size = New System.Drawing.Size(323, 47)
        Me.buContactRegistrant.TabIndex = 2
        Me.buContactRegistrant.Text = "Datos del registrante"
        Me.buContactRegistrant.UseVisualStyleBackColor = True
        '
        'buExecuteContact
        '
        Me.buExecuteContact.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buExecuteContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buExecuteContact.Location = New System.Drawing.Point(333, 6)
        Me.buExecuteContact.Name = "buExecuteContact"
        Me.buExecuteContact.Size = New System.Drawing.Size(123, 206)
        Me.buExecuteContact.TabIndex = 1
        Me.buExecuteContact.Text = "Ejecutar"
        Me.buExecuteContact.UseVisualStyleBackColor = True
        '
        'tpEtiquetas
        '
        Me.tpEtiquetas.Controls.Add(Me.gbCategories)
        Me.tpEtiquetas.Controls.Add(Me.buExecuteEtiquetas)
        Me.tpEtiquetas.Location = New System.Drawing.Point(4, 22)
        Me.tpEtiquetas.Name = "tpEtiquetas"
        Me.tpEtiquetas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpEtiquetas.Size = New System.Drawing.Size(462, 218)
        Me.tpEtiquetas.TabIndex = 1
        Me.tpEtiquetas.Text = "Asignar etiquetas"
        Me.tpEtiquetas.UseVisualStyleBackColor = True
        '
        'gbCategories
        '
        Me.gbCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbCategories.Controls.Add(Me.buCategorieAdd)
        Me.gbCategories.Controls.Add(Me.lblCategoriesNew)
        Me.gbCategories.Controls.Add(Me.lvCategorias)
        Me.gbCategories.Controls.Add(Me.txCategorieNew)
        Me.gbCategories.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCategories.Location = New System.Drawing.Point(6, 6)
        Me.gbCategories.Name = "gbCategories"
        Me.gbCategories.Size = New System.Drawing.Size(321, 206)
        Me.gbCategories.TabIndex = 8
        Me.gbCategories.TabStop = False
        Me.gbCategories.Text = "Etiquetas:"
        '
        'buCategorieAdd
        '
        Me.buCategorieAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buCategorieAdd.Location = New System.Drawing.Point(293, 179)
        Me.buCategorieAdd.Name = "buCategorieAdd"
        Me.buCategorieAdd.Size = New System.Drawing.Size(22, 23)
        Me.buCategorieAdd.TabIndex = 2
        Me.buCategorieAdd.Text = "+"
        Me.buCategorieAdd.UseVisualStyleBackColor = True
        '
        'lblCategoriesNew
        '
        Me.lblCategoriesNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCategoriesNew.AutoSize = True
        Me.lblCategoriesNew.Location = New System.Drawing.Point(6, 184)
        Me.lblCategoriesNew.Name = "lblCategoriesNew"
        Me.lblCategoriesNew.Size = New System.Drawing.Size(83, 13)
        Me.lblCategoriesNew.TabIndex = 14
        Me.lblCategoriesNew.Text = "Nueva etiqueta:"
        '
        'lvCategorias
        '
        Me.lvCategorias.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvCategorias.CheckBoxes = True
        Me.lvCategorias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvCategorias.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvCategorias.Location = New System.Drawing.Point(6, 19)
        Me.lvCategorias.Name = "lvCategorias"
        Me.lvCategorias.Size = New System.Drawing.Size(309, 154)
        Me.lvCategorias.TabIndex = 0
        Me.lvCategorias.UseCompatibleStateImageBehavior = False
        Me.lvCategorias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nombres..."
        Me.ColumnHeader2.Width = 145
        '
        'txCategorieNew
        '
        Me.txCategorieNew.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txCategorieNew.BackColor = System.Drawing.Color.White
        Me.txCategorieNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txCategorieNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.txCategorieNew.Location = New System.Drawing.Point(95, 180)
        Me.txCategorieNew.Name = "txCategorieNew"
        Me.txCategorieNew.Size = New System.Drawing.Size(192, 20)
        Me.txCategorieNew.TabIndex = 1
        '
        'buExecuteEtiquetas
        '
        Me.buExecuteEtiquetas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buExecuteEtiquetas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buExecuteEtiquetas.Location = New System.Drawing.Point(333, 6)
        Me.buExecuteEtiquetas.Name = "buExecuteEtiquetas"
        Me.buExecuteEtiquetas.Size = New System.Drawing.Size(123, 206)
        Me.buExecuteEtiquetas.TabIndex = 7
        Me.buExecuteEtiquetas.Text = "&Asignar"
        Me.buExecuteEtiquetas.UseVisualStyleBackColor = True
        '
        'frmTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(742, 546)
        Me.Controls.Add(Me.scMain)
        Me.Icon = My.Resources.Resources.MainIco
        Me.MinimumSize = New System.Drawing.Size(750, 580)
        Me.Name = "frmTables"
        Me.Text = "Visor de datos de tablas"
        Me.gbEtiquetas.ResumeLayout(False)
        Me.gbFechaDominio.ResumeLayout(False)
        Me.gbFechaDominio.PerformLayout()
        Me.pnFechaDominioEntre.ResumeLayout(False)
        Me.pnFechaDominioEntre.PerformLayout()
        Me.gbFechaExpiracion.ResumeLayout(False)
        Me.gbFechaExpiracion.PerformLayout()
        Me.pnFechaExpiracionEntre.ResumeLayout(False)
        Me.pnFechaExpiracionEntre.PerformLayout()
        Me.gbParametrosBusqueda.ResumeLayout(False)
        Me.gbParametrosBusqueda.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.scResults.Panel1.ResumeLayout(False)
        Me.scResults.Panel1.PerformLayout()
        Me.scResults.Panel2.ResumeLayout(False)
        Me.scResults.ResumeLayout(False)
        Me.scActions.Panel1.ResumeLayout(False)
        Me.scActions.Panel2.ResumeLayout(False)
        Me.scActions.ResumeLayout(False)
        Me.tcActions.ResumeLayout(False)
        Me.tpDNS.ResumeLayout(False)
        Me.tpDNS.PerformLayout()
        Me.gbDNSServers.ResumeLayout(False)
        Me.gbDNSServers.PerformLayout()
        Me.flpDNSs.ResumeLayout(False)
        Me.flpDNSs.PerformLayout()
        Me.tpContacts.ResumeLayout(False)
        Me.tpEtiquetas.ResumeLayout(False)
        Me.gbCategories.ResumeLayout(False)
        Me.gbCategories.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbTablas As System.Windows.Forms.ComboBox
    Friend WithEvents lblMostrarTabla As System.Windows.Forms.Label
    Friend WithEvents buMostrarTabla As System.Windows.Forms.Button
    Friend WithEvents lvResults As System.Windows.Forms.ListView
    Friend WithEvents lblRows As System.Windows.Forms.Label
    Friend WithEvents cbMostrar As System.Windows.Forms.ComboBox
    Friend WithEvents lblMostrar As System.Windows.Forms.Label
    Friend WithEvents buMostrar As System.Windows.Forms.Button
    Friend WithEvents gbEtiquetas As System.Windows.Forms.GroupBox
    Friend WithEvents lvEtiquetas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkDominio As System.Windows.Forms.CheckBox
    Friend WithEvents cbDominioFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents txDominio As System.Windows.Forms.TextBox
    Friend WithEvents chkExtension As System.Windows.Forms.CheckBox
    Friend WithEvents chkEstado As System.Windows.Forms.CheckBox
    Friend WithEvents cbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents chkFechaDominio As System.Windows.Forms.CheckBox
    Friend WithEvents rbFechaDominioSemana As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioMes As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioMeses As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioAno As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioEntre As System.Windows.Forms.RadioButton
    Friend WithEvents dtpFechaDominioEntreIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaDominioEntreFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFechaDominioEntre As System.Windows.Forms.Label
    Friend WithEvents gbFechaDominio As System.Windows.Forms.GroupBox
    Friend WithEvents pnFechaDominioEntre As System.Windows.Forms.Panel
    Friend WithEvents chkFechaExpiracion As System.Windows.Forms.CheckBox
    Friend WithEvents gbFechaExpiracion As System.Windows.Forms.GroupBox
    Friend WithEvents pnFechaExpiracionEntre As System.Windows.Forms.Panel
    Friend WithEvents lblFechaExpiracionEntre As System.Windows.Forms.Label
    Friend WithEvents dtpFechaExpiracionEntreIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaExpiracionEntreFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbFechaExpiracionMes As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaExpiracionSemana As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaExpiracionMeses As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaExpiracionEntre As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaExpiracionAno As System.Windows.Forms.RadioButton
    Friend WithEvents chkDNS As System.Windows.Forms.CheckBox
    Friend WithEvents txDNS As System.Windows.Forms.TextBox
    Friend WithEvents chkContacto As System.Windows.Forms.CheckBox
    Friend WithEvents cbContactoTipo As System.Windows.Forms.ComboBox
    Friend WithEvents txContacto As System.Windows.Forms.TextBox
    Friend WithEvents cbContactoFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents gbParametrosBusqueda As System.Windows.Forms.GroupBox
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents scResults As System.Windows.Forms.SplitContainer
    Friend WithEvents chkEtiquetas As System.Windows.Forms.CheckBox
    Friend WithEvents cbExtension As System.Windows.Forms.ComboBox
    Friend WithEvents scActions As System.Windows.Forms.SplitContainer
    Friend WithEvents tcActions As System.Windows.Forms.TabControl
    Friend WithEvents tpDNS As System.Windows.Forms.TabPage
    Friend WithEvents tpEtiquetas As System.Windows.Forms.TabPage
    Friend WithEvents lblDNSChange As System.Windows.Forms.Label
    Friend WithEvents txDNSOld As System.Windows.Forms.TextBox
    Friend WithEvents chkDNSSearch As System.Windows.Forms.CheckBox
    Friend WithEvents txDNSNew As System.Windows.Forms.TextBox
    Friend WithEvents chkDNSServers As System.Windows.Forms.CheckBox
    Friend WithEvents gbDNSServers As System.Windows.Forms.GroupBox
    Friend WithEvents flpDNSs As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblDNS1 As System.Windows.Forms.Label
    Friend WithEvents txDNSChange1 As System.Windows.Forms.TextBox
    Friend WithEvents buExecuteDNS As System.Windows.Forms.Button
    Friend WithEvents chkDNSDel As System.Windows.Forms.CheckBox
    Friend WithEvents buDNSDel As System.Windows.Forms.Button
    Friend WithEvents buDNSAdd As System.Windows.Forms.Button
    Friend WithEvents gbCategories As System.Windows.Forms.GroupBox
    Friend WithEvents buCategorieAdd As System.Windows.Forms.Button
    Friend WithEvents lblCategoriesNew As System.Windows.Forms.Label
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txCategorieNew As System.Windows.Forms.TextBox
    Friend WithEvents buExecuteEtiquetas As System.Windows.Forms.Button
    Friend WithEvents lblDNSServers As System.Windows.Forms.Label
    Friend WithEvents tpContacts As System.Windows.Forms.TabPage
    Friend WithEvents buExecuteContact As System.Windows.Forms.Button
    Friend WithEvents buContactAuxBilling As System.Windows.Forms.Button
    Friend WithEvents buContactTech As System.Windows.Forms.Button
    Friend WithEvents buContactAdmin As System.Windows.Forms.Button
    Friend WithEvents buContactRegistrant As System.Windows.Forms.Button
End Class
