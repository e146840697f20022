Partial Class frmActionsWithInfo
    Inherits System.Windows.Forms.Form

    Friend WithEvents lvEtiquetas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents bwSaver As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents ssActions As System.Windows.Forms.StatusStrip
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim pi As System.Reflection.PropertyInfo = GetType(ListView).GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(lvResults, True, Nothing)
    End Sub
    Friend WithEvents tsslPendingTasks As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslRows As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents scActions As System.Windows.Forms.SplitContainer
    Friend WithEvents lvResults As System.Windows.Forms.ListView
    Friend WithEvents cbMostrar As System.Windows.Forms.ComboBox
    Friend WithEvents buMostrar As System.Windows.Forms.Button
    Friend WithEvents tcActions As System.Windows.Forms.TabControl
    Friend WithEvents tpDNS As System.Windows.Forms.TabPage
    Friend WithEvents lblDNSChange As System.Windows.Forms.Label
    Friend WithEvents chkDNSDel As System.Windows.Forms.CheckBox
    Friend WithEvents chkDNSServers As System.Windows.Forms.CheckBox
    Friend WithEvents chkDNSSearch As System.Windows.Forms.CheckBox
    Friend WithEvents gbDNSServers As System.Windows.Forms.GroupBox
    Friend WithEvents lblDNSServers As System.Windows.Forms.Label
    Friend WithEvents buDNSDel As System.Windows.Forms.Button
    Friend WithEvents buDNSAdd As System.Windows.Forms.Button
    Friend WithEvents flpDNSs As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblDNS As System.Windows.Forms.Label
    Friend WithEvents txDNSChange1 As System.Windows.Forms.TextBox
    Friend WithEvents tpContacts As System.Windows.Forms.TabPage
    Friend WithEvents buContactBilling As System.Windows.Forms.Button
    Friend WithEvents buContactTech As System.Windows.Forms.Button
    Friend WithEvents buContactAdmin As System.Windows.Forms.Button
    Friend WithEvents buContactRegistrant As System.Windows.Forms.Button
    Friend WithEvents gbCategories As System.Windows.Forms.GroupBox
    Friend WithEvents buCategorieAdd As System.Windows.Forms.Button
    Friend WithEvents lblCategoriesNew As System.Windows.Forms.Label
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txCategorieNew As System.Windows.Forms.TextBox
    Friend WithEvents buDelTasks As System.Windows.Forms.Button
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents chkWhois As System.Windows.Forms.CheckBox
    Friend WithEvents gbWhois As System.Windows.Forms.GroupBox
    Friend WithEvents rbWhoisDes As System.Windows.Forms.RadioButton
    Friend WithEvents rbWhoisAct As System.Windows.Forms.RadioButton
    Friend WithEvents chkLock As System.Windows.Forms.CheckBox
    Friend WithEvents gbLock As System.Windows.Forms.GroupBox
    Friend WithEvents rbLockDes As System.Windows.Forms.RadioButton
    Friend WithEvents rbLockAct As System.Windows.Forms.RadioButton
    Friend WithEvents gbAuto As System.Windows.Forms.GroupBox
    Friend WithEvents rbAutoDes As System.Windows.Forms.RadioButton
    Friend WithEvents rbAutoAct As System.Windows.Forms.RadioButton
    Friend WithEvents chkContactNic As System.Windows.Forms.CheckBox
    Friend WithEvents gbContactNic As System.Windows.Forms.GroupBox
    Friend WithEvents lblContactNicBilling As System.Windows.Forms.Label
    Friend WithEvents lblContactNicTech As System.Windows.Forms.Label
    Friend WithEvents lblContactNicAdmin As System.Windows.Forms.Label
    Friend WithEvents txContactNicBilling As System.Windows.Forms.TextBox
    Friend WithEvents txContactNicTech As System.Windows.Forms.TextBox
    Friend WithEvents txContactNicAdmin As System.Windows.Forms.TextBox
    Friend WithEvents ttHelp As System.Windows.Forms.ToolTip
    Friend WithEvents buAutoPayMethod As System.Windows.Forms.Button
    Friend WithEvents lblAutoAnos As System.Windows.Forms.Label
    Friend WithEvents nudAutoAnos As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbDNSOld As System.Windows.Forms.ComboBox
    Friend WithEvents cbDNSNew As System.Windows.Forms.ComboBox
    Friend WithEvents lblCategorieDel As System.Windows.Forms.Label
    Friend WithEvents scLeft As System.Windows.Forms.SplitContainer
End Class
