<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTasks
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTasks))
        Me.lblTasks = New System.Windows.Forms.Label()
        Me.pbTasks = New System.Windows.Forms.ProgressBar()
        Me.buCancelTasks = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.buCancelTask = New System.Windows.Forms.Button()
        Me.lvPending = New System.Windows.Forms.ListView()
        Me.chDominio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chOrden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chEstado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmLv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiRetry = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiClean = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lvFinalizadas = New System.Windows.Forms.ListView()
        Me.chFinDominio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFinOrden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFinHora = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lvErrores = New System.Windows.Forms.ListView()
        Me.chErrDominio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chErrOrden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chErHora = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chErrMensaje = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.bw = New System.ComponentModel.BackgroundWorker()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.cmLv.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTasks
        '
        Me.lblTasks.AccessibleDescription = Nothing
        Me.lblTasks.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTasks, "lblTasks")
        Me.lblTasks.Font = Nothing
        Me.lblTasks.Name = "lblTasks"
        '
        'pbTasks
        '
        Me.pbTasks.AccessibleDescription = Nothing
        Me.pbTasks.AccessibleName = Nothing
        resources.ApplyResources(Me.pbTasks, "pbTasks")
        Me.pbTasks.BackgroundImage = Nothing
        Me.pbTasks.Font = Nothing
        Me.pbTasks.Name = "pbTasks"
        '
        'buCancelTasks
        '
        Me.buCancelTasks.AccessibleDescription = Nothing
        Me.buCancelTasks.AccessibleName = Nothing
        resources.ApplyResources(Me.buCancelTasks, "buCancelTasks")
        Me.buCancelTasks.BackgroundImage = Nothing
        Me.buCancelTasks.Font = Nothing
        Me.buCancelTasks.Name = "buCancelTasks"
        Me.buCancelTasks.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.AccessibleDescription = Nothing
        Me.TabControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.BackgroundImage = Nothing
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AccessibleDescription = Nothing
        Me.TabPage1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.BackgroundImage = Nothing
        Me.TabPage1.Controls.Add(Me.buCancelTask)
        Me.TabPage1.Controls.Add(Me.lvPending)
        Me.TabPage1.Font = Nothing
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'buCancelTask
        '
        Me.buCancelTask.AccessibleDescription = Nothing
        Me.buCancelTask.AccessibleName = Nothing
        resources.ApplyResources(Me.buCancelTask, "buCancelTask")
        Me.buCancelTask.BackgroundImage = Nothing
        Me.buCancelTask.Font = Nothing
        Me.buCancelTask.Name = "buCancelTask"
        Me.buCancelTask.UseVisualStyleBackColor = True
        '
        'lvPending
        '
        Me.lvPending.AccessibleDescription = Nothing
        Me.lvPending.AccessibleName = Nothing
        resources.ApplyResources(Me.lvPending, "lvPending")
        Me.lvPending.BackgroundImage = Nothing
        Me.lvPending.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDominio, Me.chOrden, Me.chEstado})
        Me.lvPending.ContextMenuStrip = Me.cmLv
        Me.lvPending.Font = Nothing
        Me.lvPending.FullRowSelect = True
        Me.lvPending.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPending.HideSelection = False
        Me.lvPending.Name = "lvPending"
        Me.lvPending.UseCompatibleStateImageBehavior = False
        Me.lvPending.View = System.Windows.Forms.View.Details
        '
        'chDominio
        '
        resources.ApplyResources(Me.chDominio, "chDominio")
        '
        'chOrden
        '
        resources.ApplyResources(Me.chOrden, "chOrden")
        '
        'chEstado
        '
        resources.ApplyResources(Me.chEstado, "chEstado")
        '
        'cmLv
        '
        Me.cmLv.AccessibleDescription = Nothing
        Me.cmLv.AccessibleName = Nothing
        resources.ApplyResources(Me.cmLv, "cmLv")
        Me.cmLv.BackgroundImage = Nothing
        Me.cmLv.Font = Nothing
        Me.cmLv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRetry, Me.ToolStripSeparator1, Me.tsmiClean})
        Me.cmLv.Name = "cmLv"
        '
        'tsmiRetry
        '
        Me.tsmiRetry.AccessibleDescription = Nothing
        Me.tsmiRetry.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmiRetry, "tsmiRetry")
        Me.tsmiRetry.BackgroundImage = Nothing
        Me.tsmiRetry.Name = "tsmiRetry"
        Me.tsmiRetry.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AccessibleDescription = Nothing
        Me.ToolStripSeparator1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tsmiClean
        '
        Me.tsmiClean.AccessibleDescription = Nothing
        Me.tsmiClean.AccessibleName = Nothing
        resources.ApplyResources(Me.tsmiClean, "tsmiClean")
        Me.tsmiClean.BackgroundImage = Nothing
        Me.tsmiClean.Name = "tsmiClean"
        Me.tsmiClean.ShortcutKeyDisplayString = Nothing
        '
        'TabPage2
        '
        Me.TabPage2.AccessibleDescription = Nothing
        Me.TabPage2.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.BackgroundImage = Nothing
        Me.TabPage2.Controls.Add(Me.lvFinalizadas)
        Me.TabPage2.Font = Nothing
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lvFinalizadas
        '
        Me.lvFinalizadas.AccessibleDescription = Nothing
        Me.lvFinalizadas.AccessibleName = Nothing
        resources.ApplyResources(Me.lvFinalizadas, "lvFinalizadas")
        Me.lvFinalizadas.BackgroundImage = Nothing
        Me.lvFinalizadas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFinDominio, Me.chFinOrden, Me.chFinHora})
        Me.lvFinalizadas.Font = Nothing
        Me.lvFinalizadas.FullRowSelect = True
        Me.lvFinalizadas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFinalizadas.Name = "lvFinalizadas"
        Me.lvFinalizadas.UseCompatibleStateImageBehavior = False
        Me.lvFinalizadas.View = System.Windows.Forms.View.Details
        '
        'chFinDominio
        '
        resources.ApplyResources(Me.chFinDominio, "chFinDominio")
        '
        'chFinOrden
        '
        resources.ApplyResources(Me.chFinOrden, "chFinOrden")
        '
        'chFinHora
        '
        resources.ApplyResources(Me.chFinHora, "chFinHora")
        '
        'TabPage3
        '
        Me.TabPage3.AccessibleDescription = Nothing
        Me.TabPage3.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.BackgroundImage = Nothing
        Me.TabPage3.Controls.Add(Me.lvErrores)
        Me.TabPage3.Font = Nothing
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lvErrores
        '
        Me.lvErrores.AccessibleDescription = Nothing
        Me.lvErrores.AccessibleName = Nothing
        resources.ApplyResources(Me.lvErrores, "lvErrores")
        Me.lvErrores.BackgroundImage = Nothing
        Me.lvErrores.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chErrDominio, Me.chErrOrden, Me.chErHora, Me.chErrMensaje})
        Me.lvErrores.Font = Nothing
        Me.lvErrores.FullRowSelect = True
        Me.lvErrores.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvErrores.Name = "lvErrores"
        Me.lvErrores.UseCompatibleStateImageBehavior = False
        Me.lvErrores.View = System.Windows.Forms.View.Details
        '
        'chErrDominio
        '
        resources.ApplyResources(Me.chErrDominio, "chErrDominio")
        '
        'chErrOrden
        '
        resources.ApplyResources(Me.chErrOrden, "chErrOrden")
        '
        'chErHora
        '
        resources.ApplyResources(Me.chErHora, "chErHora")
        '
        'chErrMensaje
        '
        resources.ApplyResources(Me.chErrMensaje, "chErrMensaje")
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'bw
        '
        Me.bw.WorkerReportsProgress = True
        Me.bw.WorkerSupportsCancellation = True
        '
        'frmTasks
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.buCancelTasks)
        Me.Controls.Add(Me.pbTasks)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTasks)
        Me.Font = Nothing
        Me.Icon = My.Resources.Resources.MainIco
        Me.MaximizeBox = False
        Me.Name = "frmTasks"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.cmLv.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTasks As System.Windows.Forms.Label
    Friend WithEvents pbTasks As System.Windows.Forms.ProgressBar
    Friend WithEvents buCancelTasks As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lvPending As System.Windows.Forms.ListView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents buCancelTask As System.Windows.Forms.Button
    Friend WithEvents chDominio As System.Windows.Forms.ColumnHeader
    Friend WithEvents chOrden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chEstado As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvFinalizadas As System.Windows.Forms.ListView
    Friend WithEvents chFinDominio As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFinOrden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFinHora As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvErrores As System.Windows.Forms.ListView
    Friend WithEvents chErrDominio As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrOrden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErHora As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrMensaje As System.Windows.Forms.ColumnHeader
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
    Friend WithEvents cmLv As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiClean As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRetry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
