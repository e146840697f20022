<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.buSave = New System.Windows.Forms.Button()
        Me.buCancel = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbUpdateAuto = New System.Windows.Forms.RadioButton()
        Me.lblActualizacion = New System.Windows.Forms.Label()
        Me.rbUpdateManual = New System.Windows.Forms.RadioButton()
        Me.rbUpdateInit = New System.Windows.Forms.RadioButton()
        Me.lblHours = New System.Windows.Forms.Label()
        Me.nudHour = New System.Windows.Forms.NumericUpDown()
        Me.rbUpdateFinish = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbBackupAuto = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbBackupManual = New System.Windows.Forms.RadioButton()
        Me.rbBackupEnd = New System.Windows.Forms.RadioButton()
        Me.lblHoursBackup = New System.Windows.Forms.Label()
        Me.nudHoursBackup = New System.Windows.Forms.NumericUpDown()
        Me.rbBackupBefore = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cbIdioma = New System.Windows.Forms.ComboBox()
        Me.Panel2.SuspendLayout()
        CType(Me.nudHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nudHoursBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buSave
        '
        resources.ApplyResources(Me.buSave, "buSave")
        Me.buSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buSave.Name = "buSave"
        Me.buSave.UseVisualStyleBackColor = True
        '
        'buCancel
        '
        resources.ApplyResources(Me.buCancel, "buCancel")
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buCancel.Name = "buCancel"
        Me.buCancel.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rbUpdateAuto)
        Me.Panel2.Controls.Add(Me.lblActualizacion)
        Me.Panel2.Controls.Add(Me.rbUpdateManual)
        Me.Panel2.Controls.Add(Me.rbUpdateInit)
        Me.Panel2.Controls.Add(Me.lblHours)
        Me.Panel2.Controls.Add(Me.nudHour)
        Me.Panel2.Controls.Add(Me.rbUpdateFinish)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'rbUpdateAuto
        '
        resources.ApplyResources(Me.rbUpdateAuto, "rbUpdateAuto")
        Me.rbUpdateAuto.Name = "rbUpdateAuto"
        Me.rbUpdateAuto.UseVisualStyleBackColor = True
        '
        'lblActualizacion
        '
        resources.ApplyResources(Me.lblActualizacion, "lblActualizacion")
        Me.lblActualizacion.Name = "lblActualizacion"
        '
        'rbUpdateManual
        '
        resources.ApplyResources(Me.rbUpdateManual, "rbUpdateManual")
        Me.rbUpdateManual.Name = "rbUpdateManual"
        Me.rbUpdateManual.UseVisualStyleBackColor = True
        '
        'rbUpdateInit
        '
        resources.ApplyResources(Me.rbUpdateInit, "rbUpdateInit")
        Me.rbUpdateInit.Checked = True
        Me.rbUpdateInit.Name = "rbUpdateInit"
        Me.rbUpdateInit.TabStop = True
        Me.rbUpdateInit.UseVisualStyleBackColor = True
        '
        'lblHours
        '
        resources.ApplyResources(Me.lblHours, "lblHours")
        Me.lblHours.Name = "lblHours"
        '
        'nudHour
        '
        resources.ApplyResources(Me.nudHour, "nudHour")
        Me.nudHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHour.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudHour.Name = "nudHour"
        Me.nudHour.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rbUpdateFinish
        '
        resources.ApplyResources(Me.rbUpdateFinish, "rbUpdateFinish")
        Me.rbUpdateFinish.Name = "rbUpdateFinish"
        Me.rbUpdateFinish.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbBackupAuto)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rbBackupManual)
        Me.Panel1.Controls.Add(Me.rbBackupEnd)
        Me.Panel1.Controls.Add(Me.lblHoursBackup)
        Me.Panel1.Controls.Add(Me.nudHoursBackup)
        Me.Panel1.Controls.Add(Me.rbBackupBefore)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'rbBackupAuto
        '
        resources.ApplyResources(Me.rbBackupAuto, "rbBackupAuto")
        Me.rbBackupAuto.Name = "rbBackupAuto"
        Me.rbBackupAuto.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'rbBackupManual
        '
        resources.ApplyResources(Me.rbBackupManual, "rbBackupManual")
        Me.rbBackupManual.Name = "rbBackupManual"
        Me.rbBackupManual.UseVisualStyleBackColor = True
        '
        'rbBackupEnd
        '
        resources.ApplyResources(Me.rbBackupEnd, "rbBackupEnd")
        Me.rbBackupEnd.Checked = True
        Me.rbBackupEnd.Name = "rbBackupEnd"
        Me.rbBackupEnd.TabStop = True
        Me.rbBackupEnd.UseVisualStyleBackColor = True
        '
        'lblHoursBackup
        '
        resources.ApplyResources(Me.lblHoursBackup, "lblHoursBackup")
        Me.lblHoursBackup.Name = "lblHoursBackup"
        '
        'nudHoursBackup
        '
        resources.ApplyResources(Me.nudHoursBackup, "nudHoursBackup")
        Me.nudHoursBackup.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHoursBackup.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudHoursBackup.Name = "nudHoursBackup"
        Me.nudHoursBackup.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rbBackupBefore
        '
        resources.ApplyResources(Me.rbBackupBefore, "rbBackupBefore")
        Me.rbBackupBefore.Name = "rbBackupBefore"
        Me.rbBackupBefore.UseVisualStyleBackColor = True
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'cbIdioma
        '
        Me.cbIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIdioma.FormattingEnabled = True
        Me.cbIdioma.Items.AddRange(New Object() {resources.GetString("cbIdioma.Items"), resources.GetString("cbIdioma.Items1"), resources.GetString("cbIdioma.Items2"), resources.GetString("cbIdioma.Items3")})
        resources.ApplyResources(Me.cbIdioma, "cbIdioma")
        Me.cbIdioma.Name = "cbIdioma"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.buSave
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.buCancel
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.cbIdioma)
        Me.Controls.Add(Me.buCancel)
        Me.Controls.Add(Me.buSave)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = My.Resources.Resources.MainIco
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nudHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudHoursBackup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents buSave As System.Windows.Forms.Button
    Friend WithEvents buCancel As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblHours As System.Windows.Forms.Label
    Friend WithEvents lblActualizacion As System.Windows.Forms.Label
    Friend WithEvents nudHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbUpdateFinish As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdateInit As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdateAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdateManual As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbBackupAuto As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbBackupManual As System.Windows.Forms.RadioButton
    Friend WithEvents rbBackupEnd As System.Windows.Forms.RadioButton
    Friend WithEvents lblHoursBackup As System.Windows.Forms.Label
    Friend WithEvents nudHoursBackup As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbBackupBefore As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cbIdioma As System.Windows.Forms.ComboBox
End Class
