<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoDominioShort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoDominioShort))
        Me.txOrganizationName = New System.Windows.Forms.TextBox()
        Me.lblOrganizationName = New System.Windows.Forms.Label()
        Me.txEmailAddress = New System.Windows.Forms.TextBox()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.txFax = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txPhone = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txPostalCode = New System.Windows.Forms.TextBox()
        Me.lblPostalCode = New System.Windows.Forms.Label()
        Me.txStateProvince = New System.Windows.Forms.TextBox()
        Me.lblStateProvince = New System.Windows.Forms.Label()
        Me.txCountry = New System.Windows.Forms.TextBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.txCity = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txAddress1 = New System.Windows.Forms.TextBox()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.txLastName = New System.Windows.Forms.TextBox()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.txFirstName = New System.Windows.Forms.TextBox()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.buCancel = New System.Windows.Forms.Button()
        Me.lblDNS1 = New System.Windows.Forms.Label()
        Me.txDNS1 = New System.Windows.Forms.TextBox()
        Me.txDNS2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txDNS3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txDNS4 = New System.Windows.Forms.TextBox()
        Me.txDNS5 = New System.Windows.Forms.TextBox()
        Me.txDNS6 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txDNS7 = New System.Windows.Forms.TextBox()
        Me.txDNS8 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.txIdentificacion = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpRegistrant = New System.Windows.Forms.TabPage()
        Me.tpTech = New System.Windows.Forms.TabPage()
        Me.tpAdmin = New System.Windows.Forms.TabPage()
        Me.tpBilling = New System.Windows.Forms.TabPage()
        Me.lblAuthCode = New System.Windows.Forms.Label()
        Me.txAuthCode = New System.Windows.Forms.TextBox()
        Me.txDNS9 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txDNS12 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txDNS11 = New System.Windows.Forms.TextBox()
        Me.txDNS10 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblEstadoDom = New System.Windows.Forms.Label()
        Me.lblAutoDom = New System.Windows.Forms.Label()
        Me.lblExpDom = New System.Windows.Forms.Label()
        Me.lblDataDom = New System.Windows.Forms.Label()
        Me.lblAuto = New System.Windows.Forms.Label()
        Me.lblFiltroResumenEstado = New System.Windows.Forms.Label()
        Me.lblFiltroResumenExpiracion = New System.Windows.Forms.Label()
        Me.lblFiltroResumenFecha = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txOrganizationName
        '
        Me.txOrganizationName.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txOrganizationName, "txOrganizationName")
        Me.txOrganizationName.Name = "txOrganizationName"
        Me.txOrganizationName.ReadOnly = True
        '
        'lblOrganizationName
        '
        resources.ApplyResources(Me.lblOrganizationName, "lblOrganizationName")
        Me.lblOrganizationName.Name = "lblOrganizationName"
        '
        'txEmailAddress
        '
        Me.txEmailAddress.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txEmailAddress, "txEmailAddress")
        Me.txEmailAddress.Name = "txEmailAddress"
        Me.txEmailAddress.ReadOnly = True
        '
        'lblEmailAddress
        '
        resources.ApplyResources(Me.lblEmailAddress, "lblEmailAddress")
        Me.lblEmailAddress.Name = "lblEmailAddress"
        '
        'txFax
        '
        Me.txFax.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txFax, "txFax")
        Me.txFax.Name = "txFax"
        Me.txFax.ReadOnly = True
        '
        'lblFax
        '
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.Name = "lblFax"
        '
        'txPhone
        '
        Me.txPhone.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txPhone, "txPhone")
        Me.txPhone.Name = "txPhone"
        Me.txPhone.ReadOnly = True
        '
        'lblPhone
        '
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.Name = "lblPhone"
        '
        'txPostalCode
        '
        Me.txPostalCode.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txPostalCode, "txPostalCode")
        Me.txPostalCode.Name = "txPostalCode"
        Me.txPostalCode.ReadOnly = True
        '
        'lblPostalCode
        '
        resources.ApplyResources(Me.lblPostalCode, "lblPostalCode")
        Me.lblPostalCode.Name = "lblPostalCode"
        '
        'txStateProvince
        '
        Me.txStateProvince.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txStateProvince, "txStateProvince")
        Me.txStateProvince.Name = "txStateProvince"
        Me.txStateProvince.ReadOnly = True
        '
        'lblStateProvince
        '
        resources.ApplyResources(Me.lblStateProvince, "lblStateProvince")
        Me.lblStateProvince.Name = "lblStateProvince"
        '
        'txCountry
        '
        Me.txCountry.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txCountry, "txCountry")
        Me.txCountry.Name = "txCountry"
        Me.txCountry.ReadOnly = True
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Name = "lblCountry"
        '
        'txCity
        '
        Me.txCity.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txCity, "txCity")
        Me.txCity.Name = "txCity"
        Me.txCity.ReadOnly = True
        '
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Name = "lblCity"
        '
        'txAddress1
        '
        Me.txAddress1.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txAddress1, "txAddress1")
        Me.txAddress1.Name = "txAddress1"
        Me.txAddress1.ReadOnly = True
        '
        'lblAddress1
        '
        resources.ApplyResources(Me.lblAddress1, "lblAddress1")
        Me.lblAddress1.Name = "lblAddress1"
        '
        'txLastName
        '
        Me.txLastName.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txLastName, "txLastName")
        Me.txLastName.Name = "txLastName"
        Me.txLastName.ReadOnly = True
        '
        'lblLastName
        '
        resources.ApplyResources(Me.lblLastName, "lblLastName")
        Me.lblLastName.Name = "lblLastName"
        '
        'txFirstName
        '
        Me.txFirstName.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txFirstName, "txFirstName")
        Me.txFirstName.Name = "txFirstName"
        Me.txFirstName.ReadOnly = True
        '
        'lblFirstName
        '
        resources.ApplyResources(Me.lblFirstName, "lblFirstName")
        Me.lblFirstName.Name = "lblFirstName"
        '
        'buCancel
        '
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.buCancel, "buCancel")
        Me.buCancel.Name = "buCancel"
        Me.buCancel.UseVisualStyleBackColor = True
        '
        'lblDNS1
        '
        resources.ApplyResources(Me.lblDNS1, "lblDNS1")
        Me.lblDNS1.Name = "lblDNS1"
        '
        'txDNS1
        '
        Me.txDNS1.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS1, "txDNS1")
        Me.txDNS1.Name = "txDNS1"
        Me.txDNS1.ReadOnly = True
        '
        'txDNS2
        '
        Me.txDNS2.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS2, "txDNS2")
        Me.txDNS2.Name = "txDNS2"
        Me.txDNS2.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txDNS3
        '
        Me.txDNS3.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS3, "txDNS3")
        Me.txDNS3.Name = "txDNS3"
        Me.txDNS3.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txDNS4
        '
        Me.txDNS4.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS4, "txDNS4")
        Me.txDNS4.Name = "txDNS4"
        Me.txDNS4.ReadOnly = True
        '
        'txDNS5
        '
        Me.txDNS5.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS5, "txDNS5")
        Me.txDNS5.Name = "txDNS5"
        Me.txDNS5.ReadOnly = True
        '
        'txDNS6
        '
        Me.txDNS6.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS6, "txDNS6")
        Me.txDNS6.Name = "txDNS6"
        Me.txDNS6.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txDNS7
        '
        Me.txDNS7.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS7, "txDNS7")
        Me.txDNS7.Name = "txDNS7"
        Me.txDNS7.ReadOnly = True
        '
        'txDNS8
        '
        Me.txDNS8.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS8, "txDNS8")
        Me.txDNS8.Name = "txDNS8"
        Me.txDNS8.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Panel1
        '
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
        Me.Panel1.Controls.Add(Me.lblIdentificacion)
        Me.Panel1.Controls.Add(Me.txIdentificacion)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblIdentificacion
        '
        resources.ApplyResources(Me.lblIdentificacion, "lblIdentificacion")
        Me.lblIdentificacion.Name = "lblIdentificacion"
        '
        'txIdentificacion
        '
        Me.txIdentificacion.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txIdentificacion, "txIdentificacion")
        Me.txIdentificacion.Name = "txIdentificacion"
        Me.txIdentificacion.ReadOnly = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpRegistrant)
        Me.TabControl1.Controls.Add(Me.tpTech)
        Me.TabControl1.Controls.Add(Me.tpAdmin)
        Me.TabControl1.Controls.Add(Me.tpBilling)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tpRegistrant
        '
        resources.ApplyResources(Me.tpRegistrant, "tpRegistrant")
        Me.tpRegistrant.Name = "tpRegistrant"
        Me.tpRegistrant.UseVisualStyleBackColor = True
        '
        'tpTech
        '
        resources.ApplyResources(Me.tpTech, "tpTech")
        Me.tpTech.Name = "tpTech"
        Me.tpTech.UseVisualStyleBackColor = True
        '
        'tpAdmin
        '
        resources.ApplyResources(Me.tpAdmin, "tpAdmin")
        Me.tpAdmin.Name = "tpAdmin"
        Me.tpAdmin.UseVisualStyleBackColor = True
        '
        'tpBilling
        '
        resources.ApplyResources(Me.tpBilling, "tpBilling")
        Me.tpBilling.Name = "tpBilling"
        Me.tpBilling.UseVisualStyleBackColor = True
        '
        'lblAuthCode
        '
        resources.ApplyResources(Me.lblAuthCode, "lblAuthCode")
        Me.lblAuthCode.Name = "lblAuthCode"
        '
        'txAuthCode
        '
        Me.txAuthCode.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txAuthCode, "txAuthCode")
        Me.txAuthCode.Name = "txAuthCode"
        Me.txAuthCode.ReadOnly = True
        '
        'txDNS9
        '
        Me.txDNS9.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS9, "txDNS9")
        Me.txDNS9.Name = "txDNS9"
        Me.txDNS9.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txDNS12
        '
        Me.txDNS12.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS12, "txDNS12")
        Me.txDNS12.Name = "txDNS12"
        Me.txDNS12.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txDNS11
        '
        Me.txDNS11.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS11, "txDNS11")
        Me.txDNS11.Name = "txDNS11"
        Me.txDNS11.ReadOnly = True
        '
        'txDNS10
        '
        Me.txDNS10.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txDNS10, "txDNS10")
        Me.txDNS10.Name = "txDNS10"
        Me.txDNS10.ReadOnly = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblEstadoDom)
        Me.GroupBox1.Controls.Add(Me.lblAutoDom)
        Me.GroupBox1.Controls.Add(Me.lblExpDom)
        Me.GroupBox1.Controls.Add(Me.lblDataDom)
        Me.GroupBox1.Controls.Add(Me.lblAuto)
        Me.GroupBox1.Controls.Add(Me.lblFiltroResumenEstado)
        Me.GroupBox1.Controls.Add(Me.lblFiltroResumenExpiracion)
        Me.GroupBox1.Controls.Add(Me.lblFiltroResumenFecha)
        Me.GroupBox1.Controls.Add(Me.lblAuthCode)
        Me.GroupBox1.Controls.Add(Me.txAuthCode)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblEstadoDom
        '
        Me.lblEstadoDom.AutoEllipsis = True
        resources.ApplyResources(Me.lblEstadoDom, "lblEstadoDom")
        Me.lblEstadoDom.Name = "lblEstadoDom"
        '
        'lblAutoDom
        '
        resources.ApplyResources(Me.lblAutoDom, "lblAutoDom")
        Me.lblAutoDom.Name = "lblAutoDom"
        '
        'lblExpDom
        '
        resources.ApplyResources(Me.lblExpDom, "lblExpDom")
        Me.lblExpDom.Name = "lblExpDom"
        '
        'lblDataDom
        '
        resources.ApplyResources(Me.lblDataDom, "lblDataDom")
        Me.lblDataDom.Name = "lblDataDom"
        '
        'lblAuto
        '
        resources.ApplyResources(Me.lblAuto, "lblAuto")
        Me.lblAuto.Name = "lblAuto"
        '
        'lblFiltroResumenEstado
        '
        resources.ApplyResources(Me.lblFiltroResumenEstado, "lblFiltroResumenEstado")
        Me.lblFiltroResumenEstado.Name = "lblFiltroResumenEstado"
        '
        'lblFiltroResumenExpiracion
        '
        resources.ApplyResources(Me.lblFiltroResumenExpiracion, "lblFiltroResumenExpiracion")
        Me.lblFiltroResumenExpiracion.Name = "lblFiltroResumenExpiracion"
        '
        'lblFiltroResumenFecha
        '
        resources.ApplyResources(Me.lblFiltroResumenFecha, "lblFiltroResumenFecha")
        Me.lblFiltroResumenFecha.Name = "lblFiltroResumenFecha"
        '
        'frmInfoDominioShort
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.buCancel
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txDNS12)
        Me.Controls.Add(Me.txDNS11)
        Me.Controls.Add(Me.txDNS10)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txDNS9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txDNS6)
        Me.Controls.Add(Me.txDNS3)
        Me.Controls.Add(Me.txDNS8)
        Me.Controls.Add(Me.txDNS5)
        Me.Controls.Add(Me.txDNS2)
        Me.Controls.Add(Me.txDNS7)
        Me.Controls.Add(Me.txDNS4)
        Me.Controls.Add(Me.txDNS1)
        Me.Controls.Add(Me.buCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblDNS1)
        Me.Controls.Add(Me.Label9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmInfoDominioShort"
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txOrganizationName As System.Windows.Forms.TextBox
    Friend WithEvents lblOrganizationName As System.Windows.Forms.Label
    Friend WithEvents txEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents txFax As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents txStateProvince As System.Windows.Forms.TextBox
    Friend WithEvents lblStateProvince As System.Windows.Forms.Label
    Friend WithEvents txCountry As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents txCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents txLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents buCancel As System.Windows.Forms.Button
    Friend WithEvents lblDNS1 As System.Windows.Forms.Label
    Friend WithEvents txDNS1 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txDNS3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txDNS4 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS5 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS6 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txDNS7 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS8 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpRegistrant As System.Windows.Forms.TabPage
    Friend WithEvents tpTech As System.Windows.Forms.TabPage
    Friend WithEvents tpAdmin As System.Windows.Forms.TabPage
    Friend WithEvents tpBilling As System.Windows.Forms.TabPage
    Friend WithEvents lblAuthCode As System.Windows.Forms.Label
    Friend WithEvents txAuthCode As System.Windows.Forms.TextBox
    Friend WithEvents txDNS9 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txDNS12 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txDNS11 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS10 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFiltroResumenExpiracion As System.Windows.Forms.Label
    Friend WithEvents lblFiltroResumenFecha As System.Windows.Forms.Label
    Friend WithEvents lblFiltroResumenEstado As System.Windows.Forms.Label
    Friend WithEvents lblEstadoDom As System.Windows.Forms.Label
    Friend WithEvents lblAutoDom As System.Windows.Forms.Label
    Friend WithEvents lblExpDom As System.Windows.Forms.Label
    Friend WithEvents lblDataDom As System.Windows.Forms.Label
    Friend WithEvents lblAuto As System.Windows.Forms.Label
    Friend WithEvents lblIdentificacion As System.Windows.Forms.Label
    Friend WithEvents txIdentificacion As System.Windows.Forms.TextBox
End Class
