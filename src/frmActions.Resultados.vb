Imports solviLia.DB
Imports solviLia.Tasks
Imports solviLia.XmlRpc
Imports solviLia.My.Resources

Partial Public Class frmActions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every search combo box from the translated resources while bIgnoreChanges is set,
    ''' so the change handlers do not react to the refill, and keeps the earlier choice of cbMostrar
    ''' and cbEtiquetas across a refill.
    ''' </summary>
    Public Sub LoadItemsCbs()

        bIgnoreChanges = True

        Dim strColName As String
        ' On the first fill cbMostrar is empty, so index 1 (service type) is preselected; later
        ' refills keep whatever index was chosen.
        Dim iPos As Integer = IIf(cbMostrar.Items.Count = 0, 1, cbMostrar.SelectedIndex)

        cbMostrar.Items.Clear()
        cbMostrar.Items.Add(Translates.Por_terminacion)
        cbMostrar.Items.Add(Translates.Por_tipo_de_servicio)
        cbMostrar.Items.Add(Translates.Por_titular_asignado)
        cbMostrar.Items.Add(Translates.Por_contacto_secundario_asignado)
        cbMostrar.Items.Add(Translates.Por_DNS_asignadas)
        cbMostrar.Items.Add(Translates.Por_autorrenovacion)
        cbMostrar.Items.Add(Translates.Por_fecha_de_caducidad)

        ' The result columns depend on the cbMostrar choice, so the old list and its columns are
        ' dropped.
        lvResults.Items.Clear()
        lvResults.Columns.Clear()
        cbMostrar.SelectedIndex = iPos

        ' On the first fill the saved index is -1, so no label mode is selected until chkEtiquetas
        ' is checked, which then picks index 0.
        iPos = cbEtiquetas.SelectedIndex
        cbEtiquetas.Items.Clear()
        cbEtiquetas.Items.Add(Translates.Alguna_de_estas_etiquetas)
        cbEtiquetas.Items.Add(Translates.Todas_estas_etiquetas)
        cbEtiquetas.Items.Add(Translates.Ninguna_de_estas_etiquetas)
        cbEtiquetas.SelectedIndex = iPos

        cbDominio.Items.Clear()
        cbContactoFiltro.Items.Clear()
        dictTipoBusqueda = New Dictionary(Of String, String)

        ' Each value is a SQL condition with {0} standing for the searched text; for example,
        ' String.Format("LIKE '{0}%'", "abc") gives LIKE 'abc%'.
        dictTipoBusqueda.Add(Translates.igual_a, "='{0}'")
        dictTipoBusqueda.Add(Translates.comienza_con, "LIKE '{0}%'")
        dictTipoBusqueda.Add(Translates.contiene, "LIKE '%{0}%'")
        dictTipoBusqueda.Add(Translates.no_contiene, "NOT LIKE '%{0}%'")
        dictTipoBusqueda.Add(Translates.termina_en, "LIKE '%{0}'")

        ' Both operator combos get the same keys, and index 0 is selected in each.
        For Each strColName In dictTipoBusqueda.Keys
            cbDominio.Items.Add(strColName)
            cbContactoFiltro.Items.Add(strColName)
        Next
        cbDominio.SelectedIndex = 0
        cbContactoFiltro.SelectedIndex = 0

        cbContactoTipo.Items.Clear()
        ' A SortedDictionary lists the contact types alphabetically by their translated text, so
        ' the order shown depends on the UI language. Two keys map to "registrant" and two to
        ' "admin"; values may repeat, but the translated keys must differ or Add throws.
        dictTipoContacto = New SortedDictionary(Of String, String)

        dictTipoContacto.Add(Translates.registrante, "registrant")
        dictTipoContacto.Add(Translates.admin, "admin")
        dictTipoContacto.Add(Translates.facturacion, "billing")
        dictTipoContacto.Add(Translates.soporte, "tech")
        dictTipoContacto.Add(Translates.email_registrante, "registrant")
        dictTipoContacto.Add(Translates.email_del_admin, "admin")

        For Each strColName In dictTipoContacto.Keys
            cbContactoTipo.Items.Add(strColName)
        Next
        cbContactoTipo.SelectedIndex = 0

        Dim lItems As List(Of String)
        lItems = New List(Of String)
        ' Status names are sorted but not deduplicated, unlike the product types below.
        For Each strColName In TranslateEstado.Values
            lItems.Add(strColName)
        Next
        lItems.Sort()

        cbEstado.Items.Clear()
        For Each strColName In lItems
            cbEstado.Items.Add(strColName)
        Next
        ' Setting index 0 needs at least one entry; an empty translation map would raise an
        ' exception here.
        cbEstado.SelectedIndex = 0

        lItems.Clear()
        For Each strColName In TranslateTipoProducto.Values
            ' Several product types can share one translated name, so each name is added only
            ' once.
            If Not lItems.Contains(strColName) Then
                lItems.Add(strColName)
            End If
        Next
        lItems.Sort()

        cbExtension.Items.Clear()
        For Each strColName In lItems
            cbExtension.Items.Add(strColName)
        Next
        cbExtension.SelectedIndex = 0

        bIgnoreChanges = False
    End Sub

    ''' <summary>
    ''' Reloads the labels for the login, lists every label name in lvEtiquetas, then clears
    ''' lvCategorias and hands the texts of the selected result rows to CheckEtiquetas.
    ''' lblCategorieDel_Click calls this after deleting labels.
    ''' </summary>
    Private Sub reloadCategories()

        actLogin.ReloadEtiquetas()

        lvEtiquetas.Items.Clear()

        For Each strColName As String In actLogin.Etiquetas.Keys
            lvEtiquetas.Items.Add(strColName)
        Next

        lvEtiquetas.Refresh()

        ' The first column of a result row is the domain, so these are the domains of the selected
        ' rows.
        Dim lCats As New List(Of String)
        For Each vItem As ListViewItem In lvResults.SelectedItems
            lCats.Add(vItem.Text)
        Next

        lvCategorias.Items.Clear()

        CheckEtiquetas(lCats)

    End Sub

    ''' <summary>
    ''' LoadItemsCbs runs first and clears bIgnoreChanges when it ends, so the flag is set again
    ''' while tags are assigned. The first search is then run without a sender, so it shows no
    ''' message boxes.
    ''' </summary>
    Private Sub frmActions_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        LoadItemsCbs()

        bIgnoreChanges = True


        Me.reloadCategories()

        ' New Object(1) has upper bound 1, so each tag holds two elements: the change type and the
        ' action. Handlers pass sender.tag straight to SetPendingTasks.
        chkDNSSearch.Tag = New Object(1) {TipoCambio.DNSs, TipoAccion.DNSReplace}
        chkDNSServers.Tag = New Object(1) {TipoCambio.DNSs, TipoAccion.DNSServers}
        chkDNSDel.Tag = New Object(1) {TipoCambio.DNSs, TipoAccion.DNSDelete}
        cbDNSOld.Tag = New Object(1) {TipoCambio.DNSs, TipoAccion.DNSReplace}
        cbDNSNew.Tag = New Object(1) {TipoCambio.DNSs, TipoAccion.DNSReplace}
        txDNSChange1.Tag = New Object(1) {TipoCambio.DNSs, TipoAccion.DNSServers}

        chkContactNic.Tag = New Object(1) {TipoCambio.NicHandles, TipoAccion.NicHandle}
        ' The text boxes share the checkbox's array, so editing any handle queues the same
        ' NicHandle task as the checkbox.
        txContactNicAdmin.Tag = chkContactNic.Tag
        txContactNicTech.Tag = chkContactNic.Tag
        txContactNicBilling.Tag = chkContactNic.Tag

        chkAuto.Tag = New Object(1) {TipoCambio.Autos, TipoAccion.Autos}
        ' The radio buttons share their checkbox's tag, so rbs_CheckedChanged queues the same
        ' change and action as the checkbox.
        rbAutoAct.Tag = chkAuto.Tag
        rbAutoDes.Tag = chkAuto.Tag

        chkLock.Tag = New Object(1) {TipoCambio.Bloqueos, TipoAccion.Lock}
        rbLockAct.Tag = chkLock.Tag
        rbLockDes.Tag = chkLock.Tag

        chkWhois.Tag = New Object(1) {TipoCambio.Whois, TipoAccion.Whois}
        rbWhoisAct.Tag = chkWhois.Tag
        rbWhoisDes.Tag = chkWhois.Tag

        tcActions.SelectedTab = tpOtras

        bIgnoreChanges = False

        ' A Nothing sender marks the call as silent: no "nothing to show" or error box appears.
        buMostrar_Click(Nothing, Nothing)


        ' The twelve dns columns are merged into one column, and UNION drops repeats across them.
        ' The token prefixes each table name; for example, token "u1" gives u1t3.
        Dim dtDNS As DataTable = DH.Conexion.GetTable(
                String.Format("SELECT distinct dns1 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns2 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns3 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns4 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns5 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns6 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns7 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns8 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns9 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns10 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns11 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " UNION " &
                             " SELECT distinct dns12 as DNS " &
                             "FROM {0}t3 AS t3 " &
                             " ORDER BY dns", actLogin.Token),
                "t3",
                True)

        ' Only cbDNSOld starts with an empty entry; cbDNS and cbDNSNew do not get one.
        cbDNSOld.Items.Add("")
        Dim dRow As DataRow
        Dim sValue As Object
        Dim cqsC As New Windows.Forms.AutoCompleteStringCollection

        For Each dRow In dtDNS.Rows
            sValue = ConnectionUtils.GetValue(dRow.Item("DNS"))
            ' Values that compare equal to Nothing, which includes an empty string, are skipped,
            ' so unused dns columns add no entries.
            If sValue <> Nothing Then
                cbDNS.Items.Add(sValue)
                cbDNSOld.Items.Add(sValue)
                cbDNSNew.Items.Add(sValue)
                cqsC.Add(sValue)
            End If
        Next

        ' The three controls share one completion collection.
        cbDNSNew.AutoCompleteCustomSource = cqsC
        txDNSChange1.AutoCompleteCustomSource = cqsC
        cbDNS.AutoCompleteCustomSource = cqsC


    End Sub

    ''' <summary>
    ''' Builds a SELECT for the view chosen in cbMostrar, adds the filter from GetFiltro, and fills
    ''' lvResults. It also queues every row index for bwLoader, which colours the rows that have
    ''' pending tasks. A Nothing sender suppresses the message boxes.
    ''' </summary>
    Private Sub buMostrar_Click(sender As System.Object, e As System.EventArgs) Handles buMostrar.Click


        If Not bwSaver.IsBusy Then
            bwSaver.RunWorkerAsync()
        End If

        Try
            SetCursorWait(Nothing)

            Dim strFiltro As String = GetFiltro(False)
            Dim strSelect As String = Nothing

            ' The indices follow the order of the cbMostrar items in LoadItemsCbs. Index -1 leaves
            ' through Exit Try, and Finally still runs.
            Select Case cbMostrar.SelectedIndex
                Case 0
                    strSelect = "SELECT DISTINCT tabla.dominio, tipo_producto FROM " & actLogin.Token & "t1 as Tabla"

                Case 1
                    strSelect = "SELECT DISTINCT tabla.dominio, tipo_producto, tipo_contratacion, estado FROM " & actLogin.Token & "t1 as Tabla"

                Case 2, 3
                    ' Each contact role adds its own power of ten, and the sum is taken per domain
                    ' and person. For example, a person who is both registrant and tech gets 1 +
                    ' 100 = 101, one digit per role.
                    strSelect = String.Format("" &
                                              "SELECT tabla.dominio, tipo_producto, tabla.nombre, tabla.apellidos, tabla.empresa, SUM(tipo_contacto) AS tipo_contacto " &
                                              "FROM (" &
                                              "SELECT DISTINCT tabla.dominio, tipo_producto, t4.nombre, t4.apellidos, t4.empresa, 1 as tipo_contacto " &
                                              "FROM {0}t1 as Tabla INNER JOIN {0}t3 AS t3 " &
                                              "  ON tabla.dominio=t3.dominio INNER JOIN {0}t4 AS t4 " &
                                              "  ON t3.registrant=t4.id{1} " &
                                              "UNION " &
                                              "SELECT DISTINCT tabla.dominio, tipo_producto, t4.nombre, t4.apellidos, t4.empresa, 10 as tipo_contacto " &
                                              "FROM {0}t1 as Tabla INNER JOIN {0}t3 AS t3 " &
                                              "  ON tabla.dominio=t3.dominio INNER JOIN {0}t4 AS t4 " &
                                              "  ON t3.admin=t4.id{1} " &
                                              "UNION " &
                                              "SELECT DISTINCT tabla.dominio, tipo_producto, t4.nombre, t4.apellidos, t4.empresa, 100 as tipo_contacto " &
                                              "FROM {0}t1 as Tabla INNER JOIN {0}t3 AS t3 " &
                                              "  ON tabla.dominio=t3.dominio INNER JOIN {0}t4 AS t4 " &
                                              "  ON t3.tech=t4.id{1} " &
                                              "UNION " &
                                              "SELECT DISTINCT tabla.dominio, tipo_producto, t4.nombre, t4.apellidos, t4.empresa, 1000 as tipo_contacto " &
                                              "FROM {0}t1 as Tabla INNER JOIN {0}t3 AS t3 " &
                                              "  ON tabla.dominio=t3.dominio INNER JOIN {0}t4 AS t4 " &
                                              "  ON t3.billing=t4.id{1}) AS tabla " &
                                              "GROUP BY tabla.dominio, tipo_producto, tabla.nombre, tabla.apellidos, tabla.empresa",
                                              actLogin.Token, strFiltro)
                    ' The filter goes into each part of the union, before GROUP BY, where the
                    ' columns of t1 are still at hand; it is not appended again below.
                    strFiltro = Nothing

                Case 4
                    ' Gives one row per domain with all twelve DNS columns.
                    strSelect = "SELECT DISTINCT tabla.dominio, tipo_producto, t3.dns1, t3.dns2, t3.dns3, t3.dns4, t3.dns5, t3.dns6, t3.dns7, t3.dns8, t3.dns9, t3.dns10, t3.dns11, t3.dns12 FROM " & actLogin.Token & "t1 as Tabla INNER JOIN " & actLogin.Token & "t3 AS t3 ON tabla.dominio=t3.dominio"


                Case 5
                    strSelect = "SELECT DISTINCT tabla.dominio, tipo_producto, autorenovacion FROM " & actLogin.Token & "t1 as Tabla"

                Case 6
                    strSelect = "SELECT DISTINCT tabla.dominio, tipo_producto, fin FROM " & actLogin.Token & "t1 as Tabla"

                Case Else
                    Exit Try

            End Select


            ' Every query above contains this text, and Replace swaps each occurrence (four in the
            ' union) for a subquery. The subquery keeps only the t1 rows whose facturacion_id is
            ' found in t10. Its alias stays Tabla, so the tabla.* references keep working.
            If strSelect.Contains(actLogin.Token & "t1 as Tabla") Then
                strSelect = strSelect.Replace(actLogin.Token & "t1 as Tabla", String.Format("(SELECT t1.* FROM {0}t1 AS t1 INNER JOIN {0}t10 AS t10 ON t1.facturacion_id=t10.facturacion_id) AS Tabla", actLogin.Token))
            End If

            lvResults.Columns.Clear()
            lvResults.Items.Clear()
            lvResults.BeginUpdate()
            lvResults.ListViewItemSorter = Nothing

            ' The earlier result and its DataSet are disposed before the new load replaces them.
            If dtCurrentSearch IsNot Nothing Then
                dtCurrentSearch.DataSet.Dispose()
                dtCurrentSearch.Dispose()
                dtCurrentSearch = Nothing
            End If
            GC.Collect()
            ' In cases 2 and 3 strFiltro is Nothing, which & joins as an empty string. The third
            ' argument is True only for a user click.
            dtCurrentSearch = DH.Conexion.GetTable(strSelect & strFiltro & " ORDER BY tabla.dominio", "tabla", sender IsNot Nothing)

            ' An empty result also resets the action controls and leaves the action panel
            ' disabled.
            If dtCurrentSearch Is Nothing OrElse dtCurrentSearch.Rows.Count = 0 Then
                If sender IsNot Nothing Then
                    MsgBox(Translates.No_hay_elementos_que_mostrar, MsgBoxStyle.Exclamation)
                End If
                RestartControls()
                scActions.Panel2.Enabled = False
                tsslRows.Text = String.Format(Translates.Numero_dominios, 0)
            Else
                Dim dColumn As DataColumn
                Dim strColName As String
                For Each dColumn In dtCurrentSearch.Columns

                    ' Headers are looked up as resource names in the current UI culture. A column
                    ' without a resource, for example "fin", is shown under its raw name.
                    strColName = My.Resources.Translates.ResourceManager.GetString(dColumn.ColumnName, System.Globalization.CultureInfo.CurrentUICulture)
                    If strColName = Nothing Then
                        strColName = dColumn.ColumnName
                    End If
                    lvResults.Columns.Add(strColName)
                Next


                ' bLoadingItems is set before bwLoader starts, so its loop keeps polling while
                ' indices are still being added.
                lItemsToCheck = New List(Of Integer)
                bLoadingItems = True

                If Not bwLoader.IsBusy Then
                    bwLoader.RunWorkerAsync()
                End If

                Dim dRow As DataRow
                Dim I As Integer

                For Each dRow In dtCurrentSearch.Rows
                    ' The item text is the domain, which ChangeBackColorListViewItem passes to
                    ' HasTasks.
                    With lvResults.Items.Add(dRow(dtCurrentSearch.Columns(0).ColumnName))
                        Dim strColValue As String
                        For I = 1 To lvResults.Columns.Count - 1
                            strColValue = Nothing
                            ' Null cells show as empty text. A value that fails to translate is
                            ' shown as its lower-cased raw text.
                            If TypeOf (dRow(I)) Is DBNull Then
                                strColValue = ""
                            Else
                                Try
                                    strColValue = GetTranslatedValue(dtCurrentSearch.Columns(I).ColumnName, dRow(I))

                                Catch ex As Exception
                                    strColValue = dRow(I).ToString.ToLower
                                End Try
                            End If
                            .SubItems.Add(strColValue)
                            ' The index is added inside the column loop, so each row is queued
                            ' once per extra column. For example, a four-column view queues each
                            ' row three times, and bwLoader removes one occurrence per pass.
                            lItemsToCheck.Add(lvResults.Items.Count - 1)
                        Next
                    End With
                Next
                ' With loading finished, bwLoader's loop can end once the queue is drained.
                bLoadingItems = False

                lvResults.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

                tsslRows.Text = String.Format(Translates.Numero_dominios, lvResults.Items.Count)

                RestartControls()
                scActions.Panel2.Enabled = False
            End If

        Catch ex As CancelProccess

        Catch ex As Exception
            ' A search that fails is told to the user who asked for it, as a failed query is.
            If sender IsNot Nothing Then MsgBox(String.Format(Translates.Error_al_cargar_los_datos_, ex.Message), MsgBoxStyle.Critical)
        Finally
            ' EndUpdate pairs with BeginUpdate and also runs on the error and cancel paths.
            lvResults.EndUpdate()
            ClearMemory()
            SetCursorDefault()
        End Try
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Shows a filter value in the summary panel, but only while Panel1 is expanded. The key builds
    ''' both control names; for example, "Estado" finds panel flpFiltroResumenEstado and its label
    ''' lblFiltroResumenEstadoValor. A key with no matching panel makes the With target Nothing, and
    ''' the next line then throws.
    ''' </summary>
    Private Sub SetValueResumen(strKey As String, strNewValue As String)
        If scFinder.Panel1Collapsed Then Exit Sub
        With CType(flpFiltroResumen.Controls("flpFiltroResumen" & strKey), Panel)
            .Controls("lblFiltroResumen" & strKey & "Valor").Text = strNewValue
            .Visible = True
        End With
    End Sub

End Class
