<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPayMethod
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayMethod))
        Me.cbTipoFormaPago = New solviLia.SimpleControls.ComboBoxValues()
        Me.cbMetodoPago = New solviLia.SimpleControls.ComboBoxValues()
        Me.lblTipoFormaPago = New System.Windows.Forms.Label()
        Me.lblMetodoPago = New System.Windows.Forms.Label()
        Me.buCancel = New System.Windows.Forms.Button()
        Me.buOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbTipoFormaPago
        '
        Me.cbTipoFormaPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoFormaPago.FormattingEnabled = True
        resources.ApplyResources(Me.cbTipoFormaPago, "cbTipoFormaPago")
        Me.cbTipoFormaPago.Name = "cbTipoFormaPago"
        '
        'cbMetodoPago
        '
        Me.cbMetodoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMetodoPago.FormattingEnabled = True
        resources.ApplyResources(Me.cbMetodoPago, "cbMetodoPago")
        Me.cbMetodoPago.Name = "cbMetodoPago"
        '
        'lblTipoFormaPago
        '
        resources.ApplyResources(Me.lblTipoFormaPago, "lblTipoFormaPago")
        Me.lblTipoFormaPago.Name = "lblTipoFormaPago"
        '
        'lblMetodoPago
        '
        resources.ApplyResources(Me.lblMetodoPago, "lblMetodoPago")
        Me.lblMetodoPago.Name = "lblMetodoPago"
        '
        'buCancel
        '
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.buCancel, "buCancel")
        Me.buCancel.Name = "buCancel"
        Me.buCancel.UseVisualStyleBackColor = True
        '
        'buOK
        '
        Me.buOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.buOK, "buOK")
        Me.buOK.Name = "buOK"
        Me.buOK.UseVisualStyleBackColor = True
        '
        'frmPayMethod
        '
        Me.AcceptButton = Me.buOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.buCancel
        Me.Controls.Add(Me.buCancel)
        Me.Controls.Add(Me.buOK)
        Me.Controls.Add(Me.lblMetodoPago)
        Me.Controls.Add(Me.lblTipoFormaPago)
        Me.Controls.Add(Me.cbMetodoPago)
        Me.Controls.Add(Me.cbTipoFormaPago)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPayMethod"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbTipoFormaPago As SimpleControls.ComboBoxValues
    Friend WithEvents cbMetodoPago As SimpleControls.ComboBoxValues
    Friend WithEvents lblTipoFormaPago As Label
    Friend WithEvents lblMetodoPago As Label
    Friend WithEvents buCancel As Button
    Friend WithEvents buOK As Button
End Class
