' Partial form class holding the designer-declared controls and the private state fields the
' form's code works with. Dispose first releases the designer's component container and then
' always hands off to the base Form disposal. The twelve DNS text boxes, the contact fields and
' the four contact tab pages are declared here as WithEvents fields. The state fields at the end
' start at their defaults: False for the flags, Nothing for most references, and an empty
' autocomplete collection.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActionsWithInfo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components container throws,
        ' so the form's own handle and resources are still released.
        Try
            ' disposing is False when called from the finalizer, and then other managed objects
            ' must not be touched; components stays Nothing when the designer added no non-visual
            ' components.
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
    ''' WithEvents lets any handler declared with a Handles clause on these fields attach
    ''' automatically whenever the field is assigned, and detach from the old instance when it is
    ''' replaced.
    ''' </summary>
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbFiltroResults As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The DNS text boxes run from txDNS1 to txDNS12 but are declared out of order, so code that
    ''' walks them by number must build the name, not rely on declaration order.
    ''' </summary>
    Friend WithEvents txDNS12 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS11 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS10 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txDNS9 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents txAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents txCountry As System.Windows.Forms.TextBox
    Friend WithEvents lblStateProvince As System.Windows.Forms.Label
    Friend WithEvents txStateProvince As System.Windows.Forms.TextBox
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents txPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txFax As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents txEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblOrganizationName As System.Windows.Forms.Label
    Friend WithEvents txOrganizationName As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txDNS6 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS3 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS8 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS5 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS2 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS7 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS4 As System.Windows.Forms.TextBox
    Friend WithEvents txDNS1 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' The four tab pages inside TabControl2 each stand for one contact role: registrant, tech,
    ''' admin and billing.
    ''' </summary>
    Friend WithEvents tpRegistrant As System.Windows.Forms.TabPage
    Friend WithEvents tpTech As System.Windows.Forms.TabPage
    Friend WithEvents tpAdmin As System.Windows.Forms.TabPage
    Friend WithEvents tpBilling As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDNS1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' These two types are written as Windows.Forms without System. They resolve only through an
    ''' imported System namespace. A namespace or type called Windows inside solviLia would take
    ''' precedence and break them.
    ''' </summary>
    Friend WithEvents lblIdentifacion As Windows.Forms.Label
    Friend WithEvents TextBox1 As Windows.Forms.TextBox

    Private bIgnoreChanges As Boolean 'campo protegido creado para evitar los handlesn[Activar,Desactivar] cuando se seleccionan todos los elementos del ListView
    Private bCancelProcess As Boolean 'campo para cancelar la sincronización
    ''' <summary>
    ''' Plain Boolean flag that starts as False with every new form instance.
    ''' </summary>
    Private bClose As Boolean
    ''' <summary>
    ''' Declared without New, so it holds Nothing until assigned; calling Add or Contains before
    ''' then throws NullReferenceException.
    ''' </summary>
    Private lItemsToCheck As List(Of Integer)
    ''' <summary>
    ''' Starts False; like bIgnoreChanges it is a per-instance flag, not shared between open forms.
    ''' </summary>
    Private bLoadingItems As Boolean
    Private dlgToListViewItem As ToListViewItem
    Private dlgToListView As ToListView
    ''' <summary>
    ''' Holds Nothing until a table is assigned, so readers must check for Nothing before touching
    ''' Rows.
    ''' </summary>
    Private dtCurrentSearch As DataTable
    ''' <summary>
    ''' Created along with each form instance and starts empty; this collection type is what a
    ''' TextBox accepts as its AutoCompleteCustomSource.
    ''' </summary>
    Private strAvailableDNS As New AutoCompleteStringCollection
    ''' <summary>
    ''' Nothing until assigned, so any code that shows or reads it must check for that first.
    ''' </summary>
    Private frmFiltro As frmFiltros
    ''' <summary>
    ''' Nothing and a zero-length array are different states here, and only the zero-length one can
    ''' be safely looped over or read for Length.
    ''' </summary>
    Private arrCurrentFiltro As String()
    Private ctrlDNSLast As Control 'para recordar el último control que ocasionó el control.leave()
End Class
