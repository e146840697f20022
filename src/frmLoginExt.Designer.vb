<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginExt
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.txLogin = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txPassword = New System.Windows.Forms.TextBox()
        Me.buAccept = New System.Windows.Forms.Button()
        Me.buCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblLogin
        '
        Me.lblLogin.Location = New System.Drawing.Point(12, 15)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(90, 20)
        Me.lblLogin.Text = "Usuario:"
        '
        'txLogin
        '
        Me.txLogin.Location = New System.Drawing.Point(108, 12)
        Me.txLogin.Name = "txLogin"
        Me.txLogin.Size = New System.Drawing.Size(200, 20)
        Me.txLogin.TabIndex = 0
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(12, 45)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(90, 20)
        Me.lblPassword.Text = "Contraseña:"
        '
        'txPassword
        '
        Me.txPassword.Location = New System.Drawing.Point(108, 42)
        Me.txPassword.Name = "txPassword"
        Me.txPassword.Size = New System.Drawing.Size(200, 20)
        Me.txPassword.TabIndex = 1
        Me.txPassword.UseSystemPasswordChar = True
        '
        'buAccept
        '
        Me.buAccept.Location = New System.Drawing.Point(132, 78)
        Me.buAccept.Name = "buAccept"
        Me.buAccept.Size = New System.Drawing.Size(85, 25)
        Me.buAccept.TabIndex = 2
        Me.buAccept.Text = "Aceptar"
        '
        'buCancel
        '
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buCancel.Location = New System.Drawing.Point(223, 78)
        Me.buCancel.Name = "buCancel"
        Me.buCancel.Size = New System.Drawing.Size(85, 25)
        Me.buCancel.TabIndex = 3
        Me.buCancel.Text = "Cancelar"
        '
        'frmLoginExt
        '
        Me.AcceptButton = Me.buAccept
        Me.CancelButton = Me.buCancel
        Me.ClientSize = New System.Drawing.Size(322, 115)
        Me.Controls.Add(Me.lblLogin)
        Me.Controls.Add(Me.txLogin)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txPassword)
        Me.Controls.Add(Me.buAccept)
        Me.Controls.Add(Me.buCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginExt"
        Me.Text = "solviLia! - Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents txLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txPassword As System.Windows.Forms.TextBox
    Friend WithEvents buAccept As System.Windows.Forms.Button
    Friend WithEvents buCancel As System.Windows.Forms.Button
End Class
