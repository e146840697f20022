' Sets up the bulk-action form when it loads. The display combo is filled first, then the label
' lists are reloaded. Each action control is tagged with its kind of change and action, the first
' result display runs, and the form gathers every DNS server name in use. That name list feeds the
' DNS combos, autocomplete and a new filter form. bIgnoreChanges is set True while selections and
' tags are rebuilt, and set back to False afterwards.
Imports solviLia.Tasks
Imports solviLia.XmlRpc
Imports solviLia.DB

Partial Public Class frmActionsWithInfo
    Inherits System.Windows.Forms.Form


#Region " Llenar Combos "
    Public Sub LoadItemsCbMostrar()

        bIgnoreChanges = True

        ' On first load the combo is empty, so index 1 (by service type) is chosen. Otherwise the
        ' current index is kept, which is valid because the seven entries are re-added in the same
        ' order.
        Dim iSelected As Integer = IIf(cbMostrar.Items.Count = 0, 1, cbMostrar.SelectedIndex)

        cbMostrar.Items.Clear()
        cbMostrar.Items.Add(My.Resources.Translates.Por_terminacion)
        cbMostrar.Items.Add(My.Resources.Translates.Por_tipo_de_servicio)
        cbMostrar.Items.Add(My.Resources.Translates.Por_titular_asignado)
        cbMostrar.Items.Add(My.Resources.Translates.Por_contacto_secundario_asignado)
        cbMostrar.Items.Add(My.Resources.Translates.Por_DNS_asignadas)
        cbMostrar.Items.Add(My.Resources.Translates.Por_autorrenovacion)
        cbMostrar.Items.Add(My.Resources.Translates.Por_fecha_de_caducidad)
        ' Rebuilding the display choice makes any listed results stale, so they are cleared.
        lvResults.Items.Clear()

        cbMostrar.SelectedIndex = iSelected

        bIgnoreChanges = False
    End Sub

    ''' <summary>
    ''' Reloads labels from the login, lists their keys in lvEtiquetas, then rebuilds lvCategorias
    ''' with CheckEtiquetas for the selected result rows.
    ''' </summary>
    Private Sub reloadCategories()

        ForAll.actLogin.ReloadEtiquetas()

        lvEtiquetas.Items.Clear()

        Dim strCategorie As String
        For Each strCategorie In ForAll.actLogin.Etiquetas.Keys
            lvEtiquetas.Items.Add(strCategorie)
        Next
        lvEtiquetas.Refresh()


        ' Uses the Text of each selected result row, and the list is empty when nothing is
        ' selected.
        Dim strSelected As New List(Of String)
        Dim lvItem As ListViewItem
        For Each lvItem In lvResults.SelectedItems
            strSelected.Add(lvItem.Text)
        Next
        lvCategorias.Items.Clear()
        CheckEtiquetas(strSelected)
    End Sub
#End Region


    Private Sub frmActionsWithInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadItemsCbMostrar()

        ' LoadItemsCbMostrar sets the flag back to False on exit, so it is raised again here to
        ' cover the reload and tag setup.
        bIgnoreChanges = True

        reloadCategories()

        ' Each Tag is an Object array holding the TipoCambio at index 0 and the TipoAccion at
        ' index 1. Related inputs share the same array instance as their checkbox.
        Me.chkDNSSearch.Tag = New Object() {XmlRpc.TipoCambio.DNSs, TipoAccion.DNSReplace}
        Me.chkDNSServers.Tag = New Object() {XmlRpc.TipoCambio.DNSs, TipoAccion.DNSServers}
        Me.chkDNSDel.Tag = New Object() {XmlRpc.TipoCambio.DNSs, TipoAccion.DNSDelete}
        Me.cbDNSOld.Tag = New Object() {XmlRpc.TipoCambio.DNSs, TipoAccion.DNSReplace}
        Me.cbDNSNew.Tag = New Object() {XmlRpc.TipoCambio.DNSs, TipoAccion.DNSReplace}
        Me.txDNSChange1.Tag = New Object() {XmlRpc.TipoCambio.DNSs, TipoAccion.DNSServers}

        Me.chkContactNic.Tag = New Object() {XmlRpc.TipoCambio.NicHandles, TipoAccion.NicHandle}
        Me.txContactNicAdmin.Tag = Me.chkContactNic.Tag
        Me.txContactNicTech.Tag = Me.chkContactNic.Tag
        Me.txContactNicBilling.Tag = Me.chkContactNic.Tag

        Me.chkAuto.Tag = New Object() {XmlRpc.TipoCambio.Autos, TipoAccion.Autos}
        Me.rbAutoAct.Tag = Me.chkAuto.Tag
        Me.rbAutoDes.Tag = Me.chkAuto.Tag

        Me.chkLock.Tag = New Object() {XmlRpc.TipoCambio.Bloqueos, TipoAccion.Lock}
        Me.rbLockAct.Tag = Me.chkLock.Tag
        Me.rbLockDes.Tag = Me.chkLock.Tag

        Me.chkWhois.Tag = New Object() {XmlRpc.TipoCambio.Whois, TipoAccion.Whois}
        Me.rbWhoisAct.Tag = Me.chkWhois.Tag
        Me.rbWhoisDes.Tag = Me.chkWhois.Tag

        bIgnoreChanges = False

        ' The click handler is called directly with Nothing for sender and e, so it must not
        ' depend on either argument.
        buMostrar_Click(Nothing, Nothing)

        ' The query reads dns1 through dns12 from the t3 table, whose name is prefixed with the
        ' login Token. UNION removes duplicates across all twelve columns, so each server name
        ' comes back once, sorted.
        Dim dtDNS As DataTable = ForAll.DH.Conexion.GetTable(String.Format("SELECT distinct dns1 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns2 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns3 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns4 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns5 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns6 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns7 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns8 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns9 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns10 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns11 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "UNION  SELECT distinct dns12 as DNS " & _
                                                                        "FROM {0}t3 AS t3 " & _
                                                                        "ORDER BY dns", ForAll.actLogin.Token), "t3", True)

        ' Only cbDNSOld gets a blank first entry, which lets the old server be left unselected.
        ' cbDNSNew starts straight with real names.
        cbDNSOld.Items.Add("")
        For Each rDNS As DataRow In dtDNS.Rows
            Dim DNS = ConnectionUtils.GetValue(rDNS("DNS"))
            ' Values equal to Nothing are skipped, so empty DNS slots add no entries.
            If DNS <> Nothing Then
                cbDNSOld.Items.Add(DNS)
                cbDNSNew.Items.Add(DNS)
                strAvailableDNS.Add(DNS)
            End If
        Next
        ' Both autocomplete sources share the single strAvailableDNS collection.
        cbDNSNew.AutoCompleteCustomSource = strAvailableDNS
        txDNSChange1.AutoCompleteCustomSource = strAvailableDNS

        ' A fresh filter form is built on each load from the gathered DNS names.
        frmFiltro = New frmFiltros(strAvailableDNS)
    End Sub

End Class
