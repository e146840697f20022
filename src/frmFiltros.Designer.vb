<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltros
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
        Me.chkDominio = New System.Windows.Forms.CheckBox
        Me.chkFechaExpiracion = New System.Windows.Forms.CheckBox
        Me.cbDominio = New System.Windows.Forms.ComboBox
        Me.chkFechaDominio = New System.Windows.Forms.CheckBox
        Me.cbContactoFiltro = New System.Windows.Forms.ComboBox
        Me.cbDNS = New System.Windows.Forms.ComboBox
        Me.chkContacto = New System.Windows.Forms.CheckBox
        Me.cbContactoTipo = New System.Windows.Forms.ComboBox
        Me.txContacto = New System.Windows.Forms.TextBox
        Me.chkExtension = New System.Windows.Forms.CheckBox
        Me.txDominio = New System.Windows.Forms.TextBox
        Me.chkEstado = New System.Windows.Forms.CheckBox
        Me.cbExtension = New System.Windows.Forms.ComboBox
        Me.cbEstado = New System.Windows.Forms.ComboBox
        Me.chkDNS = New System.Windows.Forms.CheckBox
        Me.gbFechaDominio = New System.Windows.Forms.GroupBox
        Me.pnFechaDominioEntre = New System.Windows.Forms.Panel
        Me.lblFechaDominioEntre = New System.Windows.Forms.Label
        Me.dtpFechaDominioEntreIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaDominioEntreFin = New System.Windows.Forms.DateTimePicker
        Me.rbFechaDominioMes = New System.Windows.Forms.RadioButton
        Me.rbFechaDominioSemana = New System.Windows.Forms.RadioButton
        Me.rbFechaDominioMeses = New System.Windows.Forms.RadioButton
        Me.rbFechaDominioEntre = New System.Windows.Forms.RadioButton
        Me.rbFechaDominioAno = New System.Windows.Forms.RadioButton
        Me.gbFechaExpiracion = New System.Windows.Forms.GroupBox
        Me.pnFechaExpiracionEntre = New System.Windows.Forms.Panel
        Me.lblFechaExpiracionEntre = New System.Windows.Forms.Label
        Me.dtpFechaExpiracionEntreIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaExpiracionEntreFin = New System.Windows.Forms.DateTimePicker
        Me.rbFechaExpiracionMes = New System.Windows.Forms.RadioButton
        Me.rbFechaExpiracionSemana = New System.Windows.Forms.RadioButton
        Me.rbFechaExpiracionMeses = New System.Windows.Forms.RadioButton
        Me.rbFechaExpiracionEntre = New System.Windows.Forms.RadioButton
        Me.rbFechaExpiracionAno = New System.Windows.Forms.RadioButton
        Me.buCancel = New System.Windows.Forms.Button
        Me.buOk = New System.Windows.Forms.Button
        Me.gbFechaDominio.SuspendLayout()
        Me.pnFechaDominioEntre.SuspendLayout()
        Me.gbFechaExpiracion.SuspendLayout()
        Me.pnFechaExpiracionEntre.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkDominio
        '
        Me.chkDominio.AutoSize = True
        Me.chkDominio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkDominio.Location = New System.Drawing.Point(12, 20)
        Me.chkDominio.Name = "chkDominio"
        Me.chkDominio.Size = New System.Drawing.Size(64, 17)
        Me.chkDominio.TabIndex = 0
        Me.chkDominio.Text = "Dominio"
        Me.chkDominio.UseVisualStyleBackColor = True
        '
        'chkFechaExpiracion
        '
        Me.chkFechaExpiracion.AutoSize = True
        Me.chkFechaExpiracion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkFechaExpiracion.Location = New System.Drawing.Point(265, 146)
        Me.chkFechaExpiracion.Name = "chkFechaExpiracion"
        Me.chkFechaExpiracion.Size = New System.Drawing.Size(122, 17)
        Me.chkFechaExpiracion.TabIndex = 15
        Me.chkFechaExpiracion.Text = "Fecha de expiración"
        Me.chkFechaExpiracion.UseVisualStyleBackColor = True
        '
        'cbDominio
        '
        Me.cbDominio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDominio.FormattingEnabled = True
        Me.cbDominio.Location = New System.Drawing.Point(133, 18)
        Me.cbDominio.Name = "cbDominio"
        Me.cbDominio.Size = New System.Drawing.Size(97, 21)
        Me.cbDominio.TabIndex = 1
        '
        'chkFechaDominio
        '
        Me.chkFechaDominio.AutoSize = True
        Me.chkFechaDominio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkFechaDominio.Location = New System.Drawing.Point(265, 20)
        Me.chkFechaDominio.Name = "chkFechaDominio"
        Me.chkFechaDominio.Size = New System.Drawing.Size(112, 17)
        Me.chkFechaDominio.TabIndex = 13
        Me.chkFechaDominio.Text = "Fecha del dominio"
        Me.chkFechaDominio.UseVisualStyleBackColor = True
        '
        'cbContactoFiltro
        '
        Me.cbContactoFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbContactoFiltro.FormattingEnabled = True
        Me.cbContactoFiltro.Location = New System.Drawing.Point(133, 194)
        Me.cbContactoFiltro.Name = "cbContactoFiltro"
        Me.cbContactoFiltro.Size = New System.Drawing.Size(97, 21)
        Me.cbContactoFiltro.TabIndex = 11
        '
        'cbDNS
        '
        Me.cbDNS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDNS.FormattingEnabled = True
        Me.cbDNS.Location = New System.Drawing.Point(31, 145)
        Me.cbDNS.Name = "cbDNS"
        Me.cbDNS.Size = New System.Drawing.Size(215, 21)
        Me.cbDNS.TabIndex = 7
        '
        'chkContacto
        '
        Me.chkContacto.AutoSize = True
        Me.chkContacto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkContacto.Location = New System.Drawing.Point(10, 171)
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
        Me.cbContactoTipo.Location = New System.Drawing.Point(31, 194)
        Me.cbContactoTipo.Name = "cbContactoTipo"
        Me.cbContactoTipo.Size = New System.Drawing.Size(97, 21)
        Me.cbContactoTipo.TabIndex = 10
        '
        'txContacto
        '
        Me.txContacto.Location = New System.Drawing.Point(31, 220)
        Me.txContacto.Name = "txContacto"
        Me.txContacto.Size = New System.Drawing.Size(215, 20)
        Me.txContacto.TabIndex = 12
        '
        'chkExtension
        '
        Me.chkExtension.AutoSize = True
        Me.chkExtension.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkExtension.Location = New System.Drawing.Point(10, 71)
        Me.chkExtension.Name = "chkExtension"
        Me.chkExtension.Size = New System.Drawing.Size(72, 17)
        Me.chkExtension.TabIndex = 3
        Me.chkExtension.Text = "Extensión"
        Me.chkExtension.UseVisualStyleBackColor = True
        '
        'txDominio
        '
        Me.txDominio.Location = New System.Drawing.Point(31, 43)
        Me.txDominio.Name = "txDominio"
        Me.txDominio.Size = New System.Drawing.Size(215, 20)
        Me.txDominio.TabIndex = 2
        '
        'chkEstado
        '
        Me.chkEstado.AutoSize = True
        Me.chkEstado.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkEstado.Location = New System.Drawing.Point(10, 99)
        Me.chkEstado.Name = "chkEstado"
        Me.chkEstado.Size = New System.Drawing.Size(113, 17)
        Me.chkEstado.TabIndex = 5
        Me.chkEstado.Text = "Estado del domino"
        Me.chkEstado.UseVisualStyleBackColor = True
        '
        'cbExtension
        '
        Me.cbExtension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbExtension.FormattingEnabled = True
        Me.cbExtension.Location = New System.Drawing.Point(133, 69)
        Me.cbExtension.Name = "cbExtension"
        Me.cbExtension.Size = New System.Drawing.Size(126, 21)
        Me.cbExtension.TabIndex = 4
        '
        'cbEstado
        '
        Me.cbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEstado.FormattingEnabled = True
        Me.cbEstado.Location = New System.Drawing.Point(133, 95)
        Me.cbEstado.Name = "cbEstado"
        Me.cbEstado.Size = New System.Drawing.Size(126, 21)
        Me.cbEstado.TabIndex = 6
        '
        'chkDNS
        '
        Me.chkDNS.AutoSize = True
        Me.chkDNS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkDNS.Location = New System.Drawing.Point(10, 122)
        Me.chkDNS.Name = "chkDNS"
        Me.chkDNS.Size = New System.Drawing.Size(203, 17)
        Me.chkDNS.TabIndex = 6
        Me.chkDNS.Text = "Con estos servidores DNS de nombre"
        Me.chkDNS.UseVisualStyleBackColor = True
        '
        'gbFechaDominio
        '
        Me.gbFechaDominio.Controls.Add(Me.pnFechaDominioEntre)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioMes)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioSemana)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioMeses)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioEntre)
        Me.gbFechaDominio.Controls.Add(Me.rbFechaDominioAno)
        Me.gbFechaDominio.Location = New System.Drawing.Point(265, 20)
        Me.gbFechaDominio.Name = "gbFechaDominio"
        Me.gbFechaDominio.Size = New System.Drawing.Size(274, 96)
        Me.gbFechaDominio.TabIndex = 14
        Me.gbFechaDominio.TabStop = False
        '
        'pnFechaDominioEntre
        '
        Me.pnFechaDominioEntre.Controls.Add(Me.lblFechaDominioEntre)
        Me.pnFechaDominioEntre.Controls.Add(Me.dtpFechaDominioEntreIni)
        Me.pnFechaDominioEntre.Controls.Add(Me.dtpFechaDominioEntreFin)
        Me.pnFechaDominioEntre.Location = New System.Drawing.Point(65, 67)
        Me.pnFechaDominioEntre.Name = "pnFechaDominioEntre"
        Me.pnFechaDominioEntre.Size = New System.Drawing.Size(203, 20)
        Me.pnFechaDominioEntre.TabIndex = 5
        '
        'lblFechaDominioEntre
        '
        Me.lblFechaDominioEntre.AutoSize = True
        Me.lblFechaDominioEntre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFechaDominioEntre.Location = New System.Drawing.Point(95, 4)
        Me.lblFechaDominioEntre.Name = "lblFechaDominioEntre"
        Me.lblFechaDominioEntre.Size = New System.Drawing.Size(12, 13)
        Me.lblFechaDominioEntre.TabIndex = 3
        Me.lblFechaDominioEntre.Text = "y"
        '
        'dtpFechaDominioEntreIni
        '
        Me.dtpFechaDominioEntreIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDominioEntreIni.Location = New System.Drawing.Point(0, 0)
        Me.dtpFechaDominioEntreIni.Name = "dtpFechaDominioEntreIni"
        Me.dtpFechaDominioEntreIni.Size = New System.Drawing.Size(89, 20)
        Me.dtpFechaDominioEntreIni.TabIndex = 0
        '
        'dtpFechaDominioEntreFin
        '
        Me.dtpFechaDominioEntreFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaDominioEntreFin.Location = New System.Drawing.Point(113, 0)
        Me.dtpFechaDominioEntreFin.Name = "dtpFechaDominioEntreFin"
        Me.dtpFechaDominioEntreFin.Size = New System.Drawing.Size(89, 20)
        Me.dtpFechaDominioEntreFin.TabIndex = 1
        '
        'rbFechaDominioMes
        '
        Me.rbFechaDominioMes.AutoSize = True
        Me.rbFechaDominioMes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaDominioMes.Location = New System.Drawing.Point(115, 21)
        Me.rbFechaDominioMes.Name = "rbFechaDominioMes"
        Me.rbFechaDominioMes.Size = New System.Drawing.Size(74, 17)
        Me.rbFechaDominioMes.TabIndex = 1
        Me.rbFechaDominioMes.TabStop = True
        Me.rbFechaDominioMes.Text = "último mes"
        Me.rbFechaDominioMes.UseVisualStyleBackColor = True
        '
        'rbFechaDominioSemana
        '
        Me.rbFechaDominioSemana.AutoSize = True
        Me.rbFechaDominioSemana.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaDominioSemana.Location = New System.Drawing.Point(10, 21)
        Me.rbFechaDominioSemana.Name = "rbFechaDominioSemana"
        Me.rbFechaDominioSemana.Size = New System.Drawing.Size(92, 17)
        Me.rbFechaDominioSemana.TabIndex = 0
        Me.rbFechaDominioSemana.TabStop = True
        Me.rbFechaDominioSemana.Text = "última semana"
        Me.rbFechaDominioSemana.UseVisualStyleBackColor = True
        '
        'rbFechaDominioMeses
        '
        Me.rbFechaDominioMeses.AutoSize = True
        Me.rbFechaDominioMeses.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaDominioMeses.Location = New System.Drawing.Point(10, 44)
        Me.rbFechaDominioMeses.Name = "rbFechaDominioMeses"
        Me.rbFechaDominioMeses.Size = New System.Drawing.Size(99, 17)
        Me.rbFechaDominioMeses.TabIndex = 2
        Me.rbFechaDominioMeses.TabStop = True
        Me.rbFechaDominioMeses.Text = "últimos 3 meses"
        Me.rbFechaDominioMeses.UseVisualStyleBackColor = True
        '
        'rbFechaDominioEntre
        '
        Me.rbFechaDominioEntre.AutoSize = True
        Me.rbFechaDominioEntre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaDominioEntre.Location = New System.Drawing.Point(10, 67)
        Me.rbFechaDominioEntre.Name = "rbFechaDominioEntre"
        Me.rbFechaDominioEntre.Size = New System.Drawing.Size(49, 17)
        Me.rbFechaDominioEntre.TabIndex = 4
        Me.rbFechaDominioEntre.TabStop = True
        Me.rbFechaDominioEntre.Text = "entre"
        Me.rbFechaDominioEntre.UseVisualStyleBackColor = True
        '
        'rbFechaDominioAno
        '
        Me.rbFechaDominioAno.AutoSize = True
        Me.rbFechaDominioAno.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaDominioAno.Location = New System.Drawing.Point(115, 44)
        Me.rbFechaDominioAno.Name = "rbFechaDominioAno"
        Me.rbFechaDominioAno.Size = New System.Drawing.Size(73, 17)
        Me.rbFechaDominioAno.TabIndex = 3
        Me.rbFechaDominioAno.TabStop = True
        Me.rbFechaDominioAno.Text = "último año"
        Me.rbFechaDominioAno.UseVisualStyleBackColor = True
        '
        'gbFechaExpiracion
        '
        Me.gbFechaExpiracion.Controls.Add(Me.pnFechaExpiracionEntre)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionMes)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionSemana)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionMeses)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionEntre)
        Me.gbFechaExpiracion.Controls.Add(Me.rbFechaExpiracionAno)
        Me.gbFechaExpiracion.Location = New System.Drawing.Point(265, 146)
        Me.gbFechaExpiracion.Name = "gbFechaExpiracion"
        Me.gbFechaExpiracion.Size = New System.Drawing.Size(274, 94)
        Me.gbFechaExpiracion.TabIndex = 16
        Me.gbFechaExpiracion.TabStop = False
        '
        'pnFechaExpiracionEntre
        '
        Me.pnFechaExpiracionEntre.Controls.Add(Me.lblFechaExpiracionEntre)
        Me.pnFechaExpiracionEntre.Controls.Add(Me.dtpFechaExpiracionEntreIni)
        Me.pnFechaExpiracionEntre.Controls.Add(Me.dtpFechaExpiracionEntreFin)
        Me.pnFechaExpiracionEntre.Location = New System.Drawing.Point(64, 64)
        Me.pnFechaExpiracionEntre.Name = "pnFechaExpiracionEntre"
        Me.pnFechaExpiracionEntre.Size = New System.Drawing.Size(203, 20)
        Me.pnFechaExpiracionEntre.TabIndex = 5
        '
        'lblFechaExpiracionEntre
        '
        Me.lblFechaExpiracionEntre.AutoSize = True
        Me.lblFechaExpiracionEntre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFechaExpiracionEntre.Location = New System.Drawing.Point(95, 4)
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
        Me.dtpFechaExpiracionEntreIni.Size = New System.Drawing.Size(89, 20)
        Me.dtpFechaExpiracionEntreIni.TabIndex = 0
        '
        'dtpFechaExpiracionEntreFin
        '
        Me.dtpFechaExpiracionEntreFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaExpiracionEntreFin.Location = New System.Drawing.Point(114, 0)
        Me.dtpFechaExpiracionEntreFin.Name = "dtpFechaExpiracionEntreFin"
        Me.dtpFechaExpiracionEntreFin.Size = New System.Drawing.Size(89, 20)
        Me.dtpFechaExpiracionEntreFin.TabIndex = 1
        '
        'rbFechaExpiracionMes
        '
        Me.rbFechaExpiracionMes.AutoSize = True
        Me.rbFechaExpiracionMes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaExpiracionMes.Location = New System.Drawing.Point(114, 21)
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
        Me.rbFechaExpiracionSemana.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaExpiracionSemana.Location = New System.Drawing.Point(10, 21)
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
        Me.rbFechaExpiracionMeses.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaExpiracionMeses.Location = New System.Drawing.Point(10, 44)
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
        Me.rbFechaExpiracionEntre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaExpiracionEntre.Location = New System.Drawing.Point(10, 67)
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
        Me.rbFechaExpiracionAno.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbFechaExpiracionAno.Location = New System.Drawing.Point(114, 44)
        Me.rbFechaExpiracionAno.Name = "rbFechaExpiracionAno"
        Me.rbFechaExpiracionAno.Size = New System.Drawing.Size(73, 17)
        Me.rbFechaExpiracionAno.TabIndex = 3
        Me.rbFechaExpiracionAno.TabStop = True
        Me.rbFechaExpiracionAno.Text = "en un año"
        Me.rbFechaExpiracionAno.UseVisualStyleBackColor = True
        '
        'buCancel
        '
        Me.buCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.buCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.buCancel.Location = New System.Drawing.Point(297, 268)
        Me.buCancel.Name = "buCancel"
        Me.buCancel.Size = New System.Drawing.Size(85, 35)
        Me.buCancel.TabIndex = 18
        Me.buCancel.Text = "&Cancelar"
        Me.buCancel.UseVisualStyleBackColor = True
        '
        'buOk
        '
        Me.buOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.buOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.buOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.buOk.Location = New System.Drawing.Point(418, 268)
        Me.buOk.Name = "buOk"
        Me.buOk.Size = New System.Drawing.Size(85, 35)
        Me.buOk.TabIndex = 17
        Me.buOk.Text = "&Aceptar"
        Me.buOk.UseVisualStyleBackColor = True
        '
        'frmFiltros
        '
        Me.AcceptButton = Me.buOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.buCancel
        Me.ClientSize = New System.Drawing.Size(548, 315)
        Me.Controls.Add(Me.buCancel)
        Me.Controls.Add(Me.chkDominio)
        Me.Controls.Add(Me.buOk)
        Me.Controls.Add(Me.chkFechaExpiracion)
        Me.Controls.Add(Me.cbDominio)
        Me.Controls.Add(Me.chkDNS)
        Me.Controls.Add(Me.chkFechaDominio)
        Me.Controls.Add(Me.cbEstado)
        Me.Controls.Add(Me.cbContactoFiltro)
        Me.Controls.Add(Me.cbExtension)
        Me.Controls.Add(Me.cbDNS)
        Me.Controls.Add(Me.chkEstado)
        Me.Controls.Add(Me.chkContacto)
        Me.Controls.Add(Me.txDominio)
        Me.Controls.Add(Me.cbContactoTipo)
        Me.Controls.Add(Me.chkExtension)
        Me.Controls.Add(Me.txContacto)
        Me.Controls.Add(Me.gbFechaExpiracion)
        Me.Controls.Add(Me.gbFechaDominio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFiltros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parámetros de búsqueda"
        Me.gbFechaDominio.ResumeLayout(False)
        Me.gbFechaDominio.PerformLayout()
        Me.pnFechaDominioEntre.ResumeLayout(False)
        Me.pnFechaDominioEntre.PerformLayout()
        Me.gbFechaExpiracion.ResumeLayout(False)
        Me.gbFechaExpiracion.PerformLayout()
        Me.pnFechaExpiracionEntre.ResumeLayout(False)
        Me.pnFechaExpiracionEntre.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkDominio As System.Windows.Forms.CheckBox
    Friend WithEvents chkFechaExpiracion As System.Windows.Forms.CheckBox
    Friend WithEvents cbDominio As System.Windows.Forms.ComboBox
    Friend WithEvents chkFechaDominio As System.Windows.Forms.CheckBox
    Friend WithEvents cbContactoFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents cbDNS As System.Windows.Forms.ComboBox
    Friend WithEvents chkContacto As System.Windows.Forms.CheckBox
    Friend WithEvents cbContactoTipo As System.Windows.Forms.ComboBox
    Friend WithEvents txContacto As System.Windows.Forms.TextBox
    Friend WithEvents chkExtension As System.Windows.Forms.CheckBox
    Friend WithEvents txDominio As System.Windows.Forms.TextBox
    Friend WithEvents chkEstado As System.Windows.Forms.CheckBox
    Friend WithEvents cbExtension As System.Windows.Forms.ComboBox
    Friend WithEvents cbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents chkDNS As System.Windows.Forms.CheckBox
    Friend WithEvents gbFechaDominio As System.Windows.Forms.GroupBox
    Friend WithEvents pnFechaDominioEntre As System.Windows.Forms.Panel
    Friend WithEvents lblFechaDominioEntre As System.Windows.Forms.Label
    Friend WithEvents dtpFechaDominioEntreIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaDominioEntreFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbFechaDominioMes As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioSemana As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioMeses As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioEntre As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioAno As System.Windows.Forms.RadioButton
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
    Friend WithEvents buCancel As System.Windows.Forms.Button
    Friend WithEvents buOk As System.Windows.Forms.Button
End Class
