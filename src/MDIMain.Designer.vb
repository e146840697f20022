<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiConnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssFile = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiToolBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExecutePending = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCancelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssTools1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiUpdateDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssTools2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiTasks = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssWindows1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiWindowsCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiWindowsTileVert = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiWindowsTileHor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiWindowsArrange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssWindows2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiCloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiContent = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbConnect = New System.Windows.Forms.ToolStripButton()
        Me.tssToolBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsbActions = New System.Windows.Forms.ToolStripButton()
        Me.tsbTables = New System.Windows.Forms.ToolStripButton()
        Me.tsbCats = New System.Windows.Forms.ToolStripButton()
        Me.tsbPendingTasks = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsslUpdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslBackup = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssbWindows = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiStatusTasks = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiStatusLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsslStart = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslCancel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspbBack = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmUpdates = New System.Windows.Forms.Timer(Me.components)
        Me.tmBackups = New System.Windows.Forms.Timer(Me.components)
        Me.bwExecutor = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiView, Me.tsmiTools, Me.tsmiWindows, Me.tsmiHelp})
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.MdiWindowListItem = Me.tsmiWindows
        Me.MenuStrip.Name = "MenuStrip"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiConnect, Me.tssFile, Me.tsmiExit})
        resources.ApplyResources(Me.tsmiFile, "tsmiFile")
        Me.tsmiFile.Name = "tsmiFile"
        '
        'tsmiConnect
        '
        resources.ApplyResources(Me.tsmiConnect, "tsmiConnect")
        Me.tsmiConnect.Name = "tsmiConnect"
        '
        'tssFile
        '
        Me.tssFile.Name = "tssFile"
        resources.ApplyResources(Me.tssFile, "tssFile")
        '
        'tsmiExit
        '
        resources.ApplyResources(Me.tsmiExit, "tsmiExit")
        Me.tsmiExit.Name = "tsmiExit"
        '
        'tsmiView
        '
        Me.tsmiView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiToolBar, Me.tsmiStatusBar})
        Me.tsmiView.Name = "tsmiView"
        resources.ApplyResources(Me.tsmiView, "tsmiView")
        '
        'tsmiToolBar
        '
        Me.tsmiToolBar.Checked = True
        Me.tsmiToolBar.CheckOnClick = True
        Me.tsmiToolBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiToolBar.Name = "tsmiToolBar"
        resources.ApplyResources(Me.tsmiToolBar, "tsmiToolBar")
        '
        'tsmiStatusBar
        '
        Me.tsmiStatusBar.Checked = True
        Me.tsmiStatusBar.CheckOnClick = True
        Me.tsmiStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiStatusBar.Name = "tsmiStatusBar"
        resources.ApplyResources(Me.tsmiStatusBar, "tsmiStatusBar")
        '
        'tsmiTools
        '
        Me.tsmiTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExecutePending, Me.tsmiCancelAll, Me.tssTools1, Me.tsmiUpdateDB, Me.tsmiBackup, Me.tsmiRestore, Me.tssTools2, Me.tsmiOptions})
        Me.tsmiTools.Name = "tsmiTools"
        resources.ApplyResources(Me.tsmiTools, "tsmiTools")
        '
        'tsmiExecutePending
        '
        resources.ApplyResources(Me.tsmiExecutePending, "tsmiExecutePending")
        Me.tsmiExecutePending.Name = "tsmiExecutePending"
        '
        'tsmiCancelAll
        '
        resources.ApplyResources(Me.tsmiCancelAll, "tsmiCancelAll")
        Me.tsmiCancelAll.Name = "tsmiCancelAll"
        '
        'tssTools1
        '
        Me.tssTools1.Name = "tssTools1"
        resources.ApplyResources(Me.tssTools1, "tssTools1")
        '
        'tsmiUpdateDB
        '
        resources.ApplyResources(Me.tsmiUpdateDB, "tsmiUpdateDB")
        Me.tsmiUpdateDB.Name = "tsmiUpdateDB"
        '
        'tsmiBackup
        '
        resources.ApplyResources(Me.tsmiBackup, "tsmiBackup")
        Me.tsmiBackup.Name = "tsmiBackup"
        '
        'tsmiRestore
        '
        resources.ApplyResources(Me.tsmiRestore, "tsmiRestore")
        Me.tsmiRestore.Name = "tsmiRestore"
        '
        'tssTools2
        '
        Me.tssTools2.Name = "tssTools2"
        resources.ApplyResources(Me.tssTools2, "tssTools2")
        '
        'tsmiOptions
        '
        resources.ApplyResources(Me.tsmiOptions, "tsmiOptions")
        Me.tsmiOptions.Name = "tsmiOptions"
        '
        'tsmiWindows
        '
        Me.tsmiWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLog, Me.tsmiTasks, Me.tssWindows1, Me.tsmiWindowsCascade, Me.tsmiWindowsTileVert, Me.tsmiWindowsTileHor, Me.tsmiWindowsArrange, Me.tssWindows2, Me.tsmiCloseAll})
        Me.tsmiWindows.Name = "tsmiWindows"
        resources.ApplyResources(Me.tsmiWindows, "tsmiWindows")
        '
        'tsmiLog
        '
        resources.ApplyResources(Me.tsmiLog, "tsmiLog")
        Me.tsmiLog.Name = "tsmiLog"
        '
        'tsmiTasks
        '
        resources.ApplyResources(Me.tsmiTasks, "tsmiTasks")
        Me.tsmiTasks.Name = "tsmiTasks"
        '
        'tssWindows1
        '
        Me.tssWindows1.Name = "tssWindows1"
        resources.ApplyResources(Me.tssWindows1, "tssWindows1")
        '
        'tsmiWindowsCascade
        '
        Me.tsmiWindowsCascade.Name = "tsmiWindowsCascade"
        resources.ApplyResources(Me.tsmiWindowsCascade, "tsmiWindowsCascade")
        '
        'tsmiWindowsTileVert
        '
        Me.tsmiWindowsTileVert.Name = "tsmiWindowsTileVert"
        resources.ApplyResources(Me.tsmiWindowsTileVert, "tsmiWindowsTileVert")
        '
        'tsmiWindowsTileHor
        '
        Me.tsmiWindowsTileHor.Name = "tsmiWindowsTileHor"
        resources.ApplyResources(Me.tsmiWindowsTileHor, "tsmiWindowsTileHor")
        '
        'tsmiWindowsArrange
        '
        Me.tsmiWindowsArrange.Name = "tsmiWindowsArrange"
        resources.ApplyResources(Me.tsmiWindowsArrange, "tsmiWindowsArrange")
        '
        'tssWindows2
        '
        Me.tssWindows2.Name = "tssWindows2"
        resources.ApplyResources(Me.tssWindows2, "tssWindows2")
        '
        'tsmiCloseAll
        '
        Me.tsmiCloseAll.Name = "tsmiCloseAll"
        resources.ApplyResources(Me.tsmiCloseAll, "tsmiCloseAll")
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiContent, Me.tsmiIndex, Me.tsmiSearch, Me.tssHelp, Me.tsmiAbout})
        Me.tsmiHelp.Name = "tsmiHelp"
        resources.ApplyResources(Me.tsmiHelp, "tsmiHelp")
        '
        'tsmiContent
        '
        Me.tsmiContent.Name = "tsmiContent"
        resources.ApplyResources(Me.tsmiContent, "tsmiContent")
        '
        'tsmiIndex
        '
        resources.ApplyResources(Me.tsmiIndex, "tsmiIndex")
        Me.tsmiIndex.Name = "tsmiIndex"
        '
        'tsmiSearch
        '
        resources.ApplyResources(Me.tsmiSearch, "tsmiSearch")
        Me.tsmiSearch.Name = "tsmiSearch"
        '
        'tssHelp
        '
        Me.tssHelp.Name = "tssHelp"
        resources.ApplyResources(Me.tssHelp, "tssHelp")
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        resources.ApplyResources(Me.tsmiAbout, "tsmiAbout")
        '
        'ToolStrip
        '
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbConnect, Me.tssToolBar1, Me.tsbHelp, Me.tsbActions, Me.tsbTables, Me.tsbCats, Me.tsbPendingTasks})
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Name = "ToolStrip"
        '
        'tsbConnect
        '
        resources.ApplyResources(Me.tsbConnect, "tsbConnect")
        Me.tsbConnect.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbConnect.Name = "tsbConnect"
        '
        'tssToolBar1
        '
        Me.tssToolBar1.Name = "tssToolBar1"
        resources.ApplyResources(Me.tssToolBar1, "tssToolBar1")
        '
        'tsbHelp
        '
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbHelp, "tsbHelp")
        Me.tsbHelp.Name = "tsbHelp"
        '
        'tsbActions
        '
        resources.ApplyResources(Me.tsbActions, "tsbActions")
        Me.tsbActions.Name = "tsbActions"
        '
        'tsbTables
        '
        resources.ApplyResources(Me.tsbTables, "tsbTables")
        Me.tsbTables.Name = "tsbTables"
        '
        'tsbCats
        '
        resources.ApplyResources(Me.tsbCats, "tsbCats")
        Me.tsbCats.Name = "tsbCats"
        '
        'tsbPendingTasks
        '
        Me.tsbPendingTasks.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPendingTasks.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tsbPendingTasks, "tsbPendingTasks")
        Me.tsbPendingTasks.Image = My.Resources.Resources.NoTasks
        Me.tsbPendingTasks.Name = "tsbPendingTasks"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslUpdate, Me.tsslBackup, Me.tssbWindows, Me.tsslStart, Me.tsslCancel, Me.tspbBack, Me.tsslStatus})
        resources.ApplyResources(Me.StatusStrip, "StatusStrip")
        Me.StatusStrip.Name = "StatusStrip"
        '
        'tsslUpdate
        '
        Me.tsslUpdate.Name = "tsslUpdate"
        resources.ApplyResources(Me.tsslUpdate, "tsslUpdate")
        '
        'tsslBackup
        '
        Me.tsslBackup.Name = "tsslBackup"
        resources.ApplyResources(Me.tsslBackup, "tsslBackup")
        '
        'tssbWindows
        '
        Me.tssbWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiStatusTasks, Me.tsmiStatusLog})
        resources.ApplyResources(Me.tssbWindows, "tssbWindows")
        Me.tssbWindows.Name = "tssbWindows"
        '
        'tsmiStatusTasks
        '
        resources.ApplyResources(Me.tsmiStatusTasks, "tsmiStatusTasks")
        Me.tsmiStatusTasks.Name = "tsmiStatusTasks"
        '
        'tsmiStatusLog
        '
        resources.ApplyResources(Me.tsmiStatusLog, "tsmiStatusLog")
        Me.tsmiStatusLog.Name = "tsmiStatusLog"
        '
        'tsslStart
        '
        Me.tsslStart.Name = "tsslStart"
        resources.ApplyResources(Me.tsslStart, "tsslStart")
        '
        'tsslCancel
        '
        Me.tsslCancel.Name = "tsslCancel"
        resources.ApplyResources(Me.tsslCancel, "tsslCancel")
        '
        'tspbBack
        '
        Me.tspbBack.Name = "tspbBack"
        resources.ApplyResources(Me.tspbBack, "tspbBack")
        '
        'tsslStatus
        '
        Me.tsslStatus.Name = "tsslStatus"
        resources.ApplyResources(Me.tsslStatus, "tsslStatus")
        Me.tsslStatus.Spring = True
        '
        'bwExecutor
        '
        Me.bwExecutor.WorkerReportsProgress = True
        Me.bwExecutor.WorkerSupportsCancellation = True
        '
        'MDIMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIMain"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsmiContent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiWindowsArrange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiWindowsCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiWindowsTileVert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiWindowsTileHor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssToolBar1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssFile As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiToolBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiStatusBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUpdateDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmUpdates As System.Windows.Forms.Timer
    Friend WithEvents tsmiBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmBackups As System.Windows.Forms.Timer
    Friend WithEvents tsslUpdate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslBackup As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssbWindows As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tssTools2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbTables As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssWindows1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTasks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssWindows2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCats As System.Windows.Forms.ToolStripButton
    Friend WithEvents bwExecutor As System.ComponentModel.BackgroundWorker
    Friend WithEvents tsslCancel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tspbBack As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsslStart As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmiStatusLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiStatusTasks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExecutePending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssTools1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbActions As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiCancelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPendingTasks As System.Windows.Forms.ToolStripButton

End Class
