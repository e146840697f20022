<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContact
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContact))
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
        Me.lblData = New System.Windows.Forms.Label()
        Me.buOK = New System.Windows.Forms.Button()
        Me.buCancel = New System.Windows.Forms.Button()
        Me.buGetData = New System.Windows.Forms.Button()
        Me.chkAdminValues = New System.Windows.Forms.CheckBox()
        Me.buUndo = New System.Windows.Forms.Button()
        Me.pnData = New System.Windows.Forms.Panel()
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.txIdentificacion = New System.Windows.Forms.TextBox()
        Me.pnData.SuspendLayout()
        Me.SuspendLayout()
        '
        'txOrganizationName
        '
        Me.txOrganizationName.AccessibleDescription = Nothing
        Me.txOrganizationName.AccessibleName = Nothing
        resources.ApplyResources(Me.txOrganizationName, "txOrganizationName")
        Me.txOrganizationName.BackgroundImage = Nothing
        Me.txOrganizationName.Font = Nothing
        Me.txOrganizationName.Name = "txOrganizationName"
        '
        'lblOrganizationName
        '
        Me.lblOrganizationName.AccessibleDescription = Nothing
        Me.lblOrganizationName.AccessibleName = Nothing
        resources.ApplyResources(Me.lblOrganizationName, "lblOrganizationName")
        Me.lblOrganizationName.Font = Nothing
        Me.lblOrganizationName.Name = "lblOrganizationName"
        '
        'txEmailAddress
        '
        Me.txEmailAddress.AccessibleDescription = Nothing
        Me.txEmailAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.txEmailAddress, "txEmailAddress")
        Me.txEmailAddress.BackgroundImage = Nothing
        Me.txEmailAddress.Font = Nothing
        Me.txEmailAddress.Name = "txEmailAddress"
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.AccessibleDescription = Nothing
        Me.lblEmailAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.lblEmailAddress, "lblEmailAddress")
        Me.lblEmailAddress.Font = Nothing
        Me.lblEmailAddress.Name = "lblEmailAddress"
        '
        'txFax
        '
        Me.txFax.AccessibleDescription = Nothing
        Me.txFax.AccessibleName = Nothing
        resources.ApplyResources(Me.txFax, "txFax")
        Me.txFax.BackgroundImage = Nothing
        Me.txFax.Font = Nothing
        Me.txFax.Name = "txFax"
        '
        'lblFax
        '
        Me.lblFax.AccessibleDescription = Nothing
        Me.lblFax.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.Font = Nothing
        Me.lblFax.Name = "lblFax"
        '
        'txPhone
        '
        Me.txPhone.AccessibleDescription = Nothing
        Me.txPhone.AccessibleName = Nothing
        resources.ApplyResources(Me.txPhone, "txPhone")
        Me.txPhone.BackgroundImage = Nothing
        Me.txPhone.Font = Nothing
        Me.txPhone.Name = "txPhone"
        '
        'lblPhone
        '
        Me.lblPhone.AccessibleDescription = Nothing
        Me.lblPhone.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.Font = Nothing
        Me.lblPhone.Name = "lblPhone"
        '
        'txPostalCode
        '
        Me.txPostalCode.AccessibleDescription = Nothing
        Me.txPostalCode.AccessibleName = Nothing
        resources.ApplyResources(Me.txPostalCode, "txPostalCode")
        Me.txPostalCode.BackgroundImage = Nothing
        Me.txPostalCode.Font = Nothing
        Me.txPostalCode.Name = "txPostalCode"
        '
        'lblPostalCode
        '
        Me.lblPostalCode.AccessibleDescription = Nothing
        Me.lblPostalCode.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPostalCode, "lblPostalCode")
        Me.lblPostalCode.Font = Nothing
        Me.lblPostalCode.Name = "lblPostalCode"
        '
        'txStateProvince
        '
        Me.txStateProvince.AccessibleDescription = Nothing
        Me.txStateProvince.AccessibleName = Nothing
        resources.ApplyResources(Me.txStateProvince, "txStateProvince")
        Me.txStateProvince.BackgroundImage = Nothing
        Me.txStateProvince.Font = Nothing
        Me.txStateProvince.Name = "txStateProvince"
        '
        'lblStateProvince
        '
        Me.lblStateProvince.AccessibleDescription = Nothing
        Me.lblStateProvince.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStateProvince, "lblStateProvince")
        Me.lblStateProvince.Font = Nothing
        Me.lblStateProvince.Name = "lblStateProvince"
        '
        'txCountry
        '
        Me.txCountry.AccessibleDescription = Nothing
        Me.txCountry.AccessibleName = Nothing
        resources.ApplyResources(Me.txCountry, "txCountry")
        Me.txCountry.BackgroundImage = Nothing
        Me.txCountry.Font = Nothing
        Me.txCountry.Name = "txCountry"
        '
        'lblCountry
        '
        Me.lblCountry.AccessibleDescription = Nothing
        Me.lblCountry.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Font = Nothing
        Me.lblCountry.Name = "lblCountry"
        '
        'txCity
        '
        Me.txCity.AccessibleDescription = Nothing
        Me.txCity.AccessibleName = Nothing
        resources.ApplyResources(Me.txCity, "txCity")
        Me.txCity.BackgroundImage = Nothing
        Me.txCity.Font = Nothing
        Me.txCity.Name = "txCity"
        '
        'lblCity
        '
        Me.lblCity.AccessibleDescription = Nothing
        Me.lblCity.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Font = Nothing
        Me.lblCity.Name = "lblCity"
        '
        'txAddress1
        '
        Me.txAddress1.AccessibleDescription = Nothing
        Me.txAddress1.AccessibleName = Nothing
        resources.ApplyResources(Me.txAddress1, "txAddress1")
        Me.txAddress1.BackgroundImage = Nothing
        Me.txAddress1.Font = Nothing
        Me.txAddress1.Name = "txAddress1"
        '
        'lblAddress1
        '
        Me.lblAddress1.AccessibleDescription = Nothing
        Me.lblAddress1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAddress1, "lblAddress1")
        Me.lblAddress1.Font = Nothing
        Me.lblAddress1.Name = "lblAddress1"
        '
        'txLastName
        '
        Me.txLastName.AccessibleDescription = Nothing
        Me.txLastName.AccessibleName = Nothing
        resources.ApplyResources(Me.txLastName, "txLastName")
        Me.txLastName.BackgroundImage = Nothing
        Me.txLastName.Font = Nothing
        Me.txLastName.Name = "txLastName"
        '
        'lblLastName
        '
        Me.lblLastName.AccessibleDescription = Nothing
        Me.lblLastName.AccessibleName = Nothing
        resources.ApplyResources(Me.lblLastName, "lblLastName")
        Me.lblLastName.Font = Nothing
        Me.lblLastName.Name = "lblLastName"
        '
        'txFirstName
        '
        Me.txFirstName.AccessibleDescription = Nothing
        Me.txFirstName.AccessibleName = Nothing
        resources.ApplyResources(Me.txFirstName, "txFirstName")
        Me.txFirstName.BackgroundImage = Nothing
        Me.txFirstName.Font = Nothing
        Me.txFirstName.Name = "txFirstName"
        '
        'lblFirstName
        '
        Me.lblFirstName.AccessibleDescription = Nothing
        Me.lblFirstName.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirstName, "lblFirstName")
        Me.lblFirstName.Font = Nothing
        Me.lblFirstName.Name = "lblFirstName"
        '
        'lblData
        '
        Me.lblData.AccessibleDescription = Nothing
        Me.lblData.AccessibleName = Nothing
        resources.ApplyResources(Me.lblData, "lblData")
        Me.lblData.Name = "lblData"
        '
        'buOK
        '
        Me.buOK.AccessibleDescription = Nothing
        Me.buOK.AccessibleName = Nothing
        resources.ApplyResources(Me.buOK, "buOK")
        Me.buOK.BackgroundImage = Nothing
        Me.buOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buOK.Font = Nothing
        Me.buOK.Name = "buOK"
        Me.buOK.UseVisualStyleBackColor = True
        '
        'buCancel
        '
        Me.buCancel.AccessibleDescription = Nothing
        Me.buCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.buCancel, "buCancel")
        Me.buCancel.BackgroundImage = Nothing
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buCancel.Font = Nothing
        Me.buCancel.Name = "buCancel"
        Me.buCancel.UseVisualStyleBackColor = True
        '
        'buGetData
        '
        Me.buGetData.AccessibleDescription = Nothing
        Me.buGetData.AccessibleName = Nothing
        resources.ApplyResources(Me.buGetData, "buGetData")
        Me.buGetData.BackgroundImage = Nothing
        Me.buGetData.Font = Nothing
        Me.buGetData.Name = "buGetData"
        Me.buGetData.UseVisualStyleBackColor = True
        '
        'chkAdminValues
        '
        Me.chkAdminValues.AccessibleDescription = Nothing
        Me.chkAdminValues.AccessibleName = Nothing
        resources.ApplyResources(Me.chkAdminValues, "chkAdminValues")
        Me.chkAdminValues.BackgroundImage = Nothing
        Me.chkAdminValues.Font = Nothing
        Me.chkAdminValues.Name = "chkAdminValues"
        Me.chkAdminValues.UseVisualStyleBackColor = True
        '
        'buUndo
        '
        Me.buUndo.AccessibleDescription = Nothing
        Me.buUndo.AccessibleName = Nothing
        resources.ApplyResources(Me.buUndo, "buUndo")
        Me.buUndo.BackgroundImage = Nothing
        Me.buUndo.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buUndo.Font = Nothing
        Me.buUndo.Name = "buUndo"
        Me.buUndo.UseVisualStyleBackColor = True
        '
        'pnData
        '
        Me.pnData.AccessibleDescription = Nothing
        Me.pnData.AccessibleName = Nothing
        resources.ApplyResources(Me.pnData, "pnData")
        Me.pnData.BackgroundImage = Nothing
        Me.pnData.Controls.Add(Me.txFax)
        Me.pnData.Controls.Add(Me.lblFirstName)
        Me.pnData.Controls.Add(Me.txFirstName)
        Me.pnData.Controls.Add(Me.lblLastName)
        Me.pnData.Controls.Add(Me.txLastName)
        Me.pnData.Controls.Add(Me.txOrganizationName)
        Me.pnData.Controls.Add(Me.lblAddress1)
        Me.pnData.Controls.Add(Me.lblOrganizationName)
        Me.pnData.Controls.Add(Me.txAddress1)
        Me.pnData.Controls.Add(Me.txEmailAddress)
        Me.pnData.Controls.Add(Me.lblCity)
        Me.pnData.Controls.Add(Me.lblEmailAddress)
        Me.pnData.Controls.Add(Me.txCity)
        Me.pnData.Controls.Add(Me.lblCountry)
        Me.pnData.Controls.Add(Me.lblFax)
        Me.pnData.Controls.Add(Me.txCountry)
        Me.pnData.Controls.Add(Me.txPhone)
        Me.pnData.Controls.Add(Me.lblStateProvince)
        Me.pnData.Controls.Add(Me.lblPhone)
        Me.pnData.Controls.Add(Me.txStateProvince)
        Me.pnData.Controls.Add(Me.txPostalCode)
        Me.pnData.Controls.Add(Me.lblIdentificacion)
        Me.pnData.Controls.Add(Me.txIdentificacion)
        Me.pnData.Font = Nothing
        Me.pnData.Name = "pnData"
        '
        'lblIdentificacion
        '
        Me.lblIdentificacion.AccessibleDescription = Nothing
        Me.lblIdentificacion.AccessibleName = Nothing
        resources.ApplyResources(Me.lblIdentificacion, "lblIdentificacion")
        Me.lblIdentificacion.Font = Nothing
        Me.lblIdentificacion.Name = "lblIdentificacion"
        '
        'txIdentificacion
        '
        Me.txIdentificacion.AccessibleDescription = Nothing
        Me.txIdentificacion.AccessibleName = Nothing
        resources.ApplyResources(Me.txIdentificacion, "txIdentificacion")
        Me.txIdentificacion.BackgroundImage = Nothing
        Me.txIdentificacion.Font = Nothing
        Me.txIdentificacion.Name = "txIdentificacion"
        '
        'frmContact
        '
        Me.AcceptButton = Me.buOK
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.buCancel
        Me.Controls.Add(Me.buUndo)
        Me.Controls.Add(Me.chkAdminValues)
        Me.Controls.Add(Me.buGetData)
        Me.Controls.Add(Me.buCancel)
        Me.Controls.Add(Me.buOK)
        Me.Controls.Add(Me.lblPostalCode)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.pnData)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.Name = "frmContact"
        Me.pnData.ResumeLayout(False)
        Me.pnData.PerformLayout()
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
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents buOK As System.Windows.Forms.Button
    Friend WithEvents buCancel As System.Windows.Forms.Button
    Friend WithEvents buGetData As System.Windows.Forms.Button
    Friend WithEvents chkAdminValues As System.Windows.Forms.CheckBox
    Friend WithEvents buUndo As System.Windows.Forms.Button
    Friend WithEvents pnData As System.Windows.Forms.Panel
    Friend WithEvents lblIdentificacion As System.Windows.Forms.Label
    Friend WithEvents txIdentificacion As System.Windows.Forms.TextBox

End Class
