' Sets up the form and switches on the results list's DoubleBuffered property through reflection,
' because the ListView class does not expose it publicly.
Imports System.Windows

Partial Public Class frmActions
    Inherits System.Windows.Forms.Form

    Private bIgnoreChanges As Boolean = True
    Private bCancelProcess As Boolean = False
    Private bClose As Boolean = False
    Private bLoadingItems As Boolean = False
    Private dlgToListViewItem As ToListViewItem = New ToListViewItem(AddressOf ChangeBackColorListViewItem)
    Private dlgToListView As ToListView = New ToListView(AddressOf SearchingItemForDomain)

    Public Sub New()
        InitializeComponent()
        Dim LvType As Type = GetType(ListView)
        ' The NonPublic and Instance flags are both required to find this protected property;
        ' without them pi is Nothing and SetValue throws.
        Dim pi As Reflection.PropertyInfo = LvType.GetProperty("DoubleBuffered", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        pi.SetValue(Me.lvResults, True, Nothing)
    End Sub
End Class
