' Partial Windows Forms form class holding the designer-side field declarations for a
' search-and-actions screen. It declares filter controls (domain, extension, status, two date
' groups, DNS, contact, tags), a results list view, a status strip, two BackgroundWorker
' components and a DNS actions tab. It also holds private lookup dictionaries, a list of integers,
' a DataTable, a tracked Control, a redraw message constant and a user32 SendMessage import.
' Dispose releases the designer component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmActions
    Inherits System.Windows.Forms.Form

    'Descartar invalidaciones de formulario reemplazando el método Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws, so the form's own handle and child controls are still released.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True),
            ' not during finalization. The Nothing check covers a form whose designer never
            ' created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class attach event handlers to these controls. Friend
    ''' access lets other code in the same assembly reach them directly.
    ''' </summary>
    Friend WithEvents gbEtiquetas As System.Windows.Forms.GroupBox
    Friend WithEvents lvEtiquetas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkDominio As System.Windows.Forms.CheckBox
    Friend WithEvents cbDominio As System.Windows.Forms.ComboBox
    Friend WithEvents txDominio As System.Windows.Forms.TextBox
    Friend WithEvents chkExtension As System.Windows.Forms.CheckBox
    Friend WithEvents chkEstado As System.Windows.Forms.CheckBox
    Friend WithEvents cbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents chkFechaDominio As System.Windows.Forms.CheckBox
    Friend WithEvents rbFechaDominioSemana As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioMes As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioMeses As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioAno As System.Windows.Forms.RadioButton
    Friend WithEvents rbFechaDominioEntre As System.Windows.Forms.RadioButton
    Friend WithEvents dtpFechaDominioEntreIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaDominioEntreFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFechaDominioEntre As System.Windows.Forms.Label
    Friend WithEvents gbFechaDominio As System.Windows.Forms.GroupBox
    Friend WithEvents pnFechaDominioEntre As System.Windows.Forms.Panel
    Friend WithEvents chkFechaExpiracion As System.Windows.Forms.CheckBox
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
    Friend WithEvents chkDNS As System.Windows.Forms.CheckBox
    Friend WithEvents cbDNS As System.Windows.Forms.ComboBox
    Friend WithEvents chkContacto As System.Windows.Forms.CheckBox
    Friend WithEvents cbContactoTipo As System.Windows.Forms.ComboBox
    Friend WithEvents txContacto As System.Windows.Forms.TextBox
    Friend WithEvents cbContactoFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents gbParametrosBusqueda As System.Windows.Forms.GroupBox
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents chkEtiquetas As System.Windows.Forms.CheckBox
    Friend WithEvents cbExtension As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A BackgroundWorker raises DoWork on a thread-pool thread, so code there must not touch these
    ''' controls. ProgressChanged and RunWorkerCompleted are raised on the UI thread when the worker
    ''' is started from it.
    ''' </summary>
    Friend WithEvents bwSaver As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents ssActions As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslPendingTasks As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslRows As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents scActions As System.Windows.Forms.SplitContainer
    Friend WithEvents lvResults As System.Windows.Forms.ListView
    Friend WithEvents cbMostrar As System.Windows.Forms.ComboBox
    Friend WithEvents lblMostrar As System.Windows.Forms.Label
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
    ''' <summary>
    ''' A FlowLayoutPanel positions its child controls one after another in add order, so controls
    ''' added to or removed from it at run time reflow without explicit coordinates.
    ''' </summary>
    Friend WithEvents flpDNSs As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblDNS As System.Windows.Forms.Label

    Private dictTipoBusqueda As Dictionary(Of String, String)
    ''' <summary>
    ''' Being a SortedDictionary, enumerating it yields entries ordered by key under the default
    ''' string comparer, unlike the plain Dictionary above, whose enumeration order is not
    ''' guaranteed.
    ''' </summary>
    Private dictTipoContacto As SortedDictionary(Of String, String)
    Private lItemsToCheck As List(Of Integer)
    Private dtCurrentSearch As DataTable
    ''' <summary>
    ''' Win32 message number 11 is WM_SETREDRAW. Sent with wParam 0 it stops a window from
    ''' repainting, and with a nonzero wParam it allows repainting again, so bulk updates to a
    ''' control can be drawn once.
    ''' </summary>
    Private Const WM_SETREDRAW As Long = 11
    Private ctrlDNSLast As Control

    ''' <summary>
    ''' P/Invoke into user32 SendMessage, which delivers wMsg to the window behind hWnd and blocks
    ''' until it is processed, returning that window's result. The empty body is required because
    ''' the runtime supplies the implementation.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.DLL", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

End Class
