<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLog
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
        Me.txLog = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txLog
        '
        Me.txLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txLog.Multiline = True
        Me.txLog.Name = "txLog"
        Me.txLog.ReadOnly = True
        Me.txLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txLog.WordWrap = False
        '
        'frmLog
        '
        Me.ClientSize = New System.Drawing.Size(640, 300)
        Me.Controls.Add(Me.txLog)
        Me.Name = "frmLog"
        Me.Text = "Log"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txLog As System.Windows.Forms.TextBox
End Class
