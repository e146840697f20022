''' <summary>
''' Drives a search window over the local database. Load fills the filter combos from lookup
''' dictionaries, GetFiltro turns every ticked filter into a WHERE clause, and buMostrar_Click joins
''' that clause to the SELECT chosen in cbMostrar and fills lvResults, whose first column is the
''' domain. Checked result rows then feed three actions: saving them under labels stored with
''' UpdateOptionRegistry, queueing DNS changes built by ValuesForDNS, and queueing contact changes
''' from the contacts held in the four buContact buttons' Tags. The change handlers tick a filter's
''' parent check box or radio button by deriving its name from the sender's name, so control names
''' must keep those prefixes. bIgnoreChanges keeps this behaviour off until Load ends.
''' </summary>
Public Class frmTables

    ''' <summary>
    ''' Maps each search wording shown in cbDominioFiltro and cbContactoFiltro to a SQL condition
    ''' template whose {0} takes the quote-escaped user text, e.g. "contiene" with abc gives LIKE
    ''' '%abc%'.
    ''' </summary>
    Private dictTipoBusqueda As Dictionary(Of String, String)
    ''' <summary>
    ''' Maps contact wording to the t3 column that holds that role's contact id. Because the
    ''' dictionary is sorted, its keys reach cbContactoTipo in alphabetical order, so index 0 is
    ''' "admin". The two keys starting with "email" reuse a role column and make GetFiltro compare
    ''' e-mail addresses instead.
    ''' </summary>
    Private dictTipoContacto As SortedDictionary(Of String, String)
    ''' <summary>
    ''' Starts True so that the SelectedIndex assignments made during Load don't reach
    ''' CheackParentFilter and tick filters. Load clears it at its end.
    ''' </summary>
    Private bIgnoreChanges As Boolean = True

    Public Enum ContactType
        Admin
        AuxBilling
        Registrant
        Tech
    End Enum

    Private Sub frmTables_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        For Each strTable As String In actLogin.Tables.Keys
            cbTablas.Items.Add(strTable)
        Next

        ' The order of these entries is the index that buMostrar_Click switches on, so a new view
        ' must be appended with a matching Case.
        cbMostrar.Items.Add("Por terminación")
        cbMostrar.Items.Add("Por tipo de servicio")
        cbMostrar.Items.Add("Por titular asignado")
        cbMostrar.Items.Add("Por contacto secundario asignado")
        cbMostrar.Items.Add("Por DNS asignadas")
        cbMostrar.Items.Add("Por autorrenovación")
        cbMostrar.Items.Add("Por fecha de caducidad")

        dictTipoBusqueda = New Dictionary(Of String, String)
        dictTipoBusqueda.Add("igual a", "='{0}'")
        dictTipoBusqueda.Add("comienza con", "LIKE '{0}%'")
        dictTipoBusqueda.Add("contiene", "LIKE '%{0}%'")
        dictTipoBusqueda.Add("no contiene", "NOT LIKE '%{0}%'")
        dictTipoBusqueda.Add("termina en", "LIKE '%{0}'")

        ' Both search-type combos list the keys in insertion order and start at "igual a".
        For Each strBusqueda As String In dictTipoBusqueda.Keys
            cbDominioFiltro.Items.Add(strBusqueda)
            cbContactoFiltro.Items.Add(strBusqueda)
        Next
        cbDominioFiltro.SelectedIndex = 0
        cbContactoFiltro.SelectedIndex = 0

        ' Se usa un diccionario donde en el KEY mostramos los valores
        ' al usuario, y en el VALUE están los comandos para buscarlos en la base de datos local
        dictTipoContacto = New SortedDictionary(Of String, String)
        dictTipoContacto.Add("registrante", "registrant")
        dictTipoContacto.Add("admin", "admin")
        dictTipoContacto.Add("facturación", "billing")
        dictTipoContacto.Add("soporte", "tech")
        dictTipoContacto.Add("email registrante", "registrant")
        dictTipoContacto.Add("email del admin", "admin")

        For Each strBusqueda As String In dictTipoContacto.Keys
            cbContactoTipo.Items.Add(strBusqueda)
        Next
        cbContactoTipo.SelectedIndex = 0

        ' Importamos los estados (ordenados) en la lista
        Dim listEstados As New List(Of String)
        ' Display values are sorted so the combo is alphabetical. GetFiltro maps the chosen text
        ' back to its code.
        For Each strEstado As String In TranslateEstado.Values
            listEstados.Add(strEstado)
        Next
        listEstados.Sort()
        For Each strEstado As String In listEstados
            cbEstado.Items.Add(strEstado)
        Next
        cbEstado.SelectedIndex = 0

        ' Cargamos las extensiones (ordenadas) en la lista
        listEstados.Clear()
        For Each strProducto As String In TranslateTipoProducto.Values
            If Not listEstados.Contains(strProducto) Then
                listEstados.Add(strProducto)
            End If
        Next
        listEstados.Sort()
        For Each strProducto As String In listEstados
            cbExtension.Items.Add(strProducto)
        Next
        cbExtension.SelectedIndex = 0

        ' Fills both label lists from actLogin.Etiquetas before change tracking is switched on.
        RefreshEtiquetas()


        bIgnoreChanges = False

    End Sub

    Private Sub buMostrarTabla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buMostrarTabla.Click
        ' Comparing a String with Nothing is also true for an empty string, so with no table
        ' chosen the list stays as it is.
        If cbTablas.Text = Nothing Then Return
        Dim ltabla As LocalDB.TableDefinition = actLogin.Tables.Item(cbTablas.Text)
        lvResults.Invalidate()
        ' The sorter is removed before refilling so that adding items does not sort by a column
        ' clicked earlier.
        lvResults.ListViewItemSorter = Nothing
        lvResults.Columns.Clear()
        lvResults.Items.Clear()

        Dim strCampos As String = Nothing
        ' Each column of the table definition becomes a list column and a selected field. For
        ' example, fields id and name give "id, name, ", and the trailing ", " is cut below.
        For Each lColumn As LocalDB.ColumnDefinition In ltabla.Columns
            lvResults.Columns.Add(lColumn.Field)
            strCampos += lColumn.Field & ", "
        Next
        strCampos = strCampos.Substring(0, strCampos.Length - 2)

        ' The table is addressed by the login's Token prefix plus its name, both in FROM and as
        ' the DataTable name.
        Dim rsTabla As DataTable = DH.Conexion.GetTable("SELECT " & strCampos & " FROM " & ltabla.Token & ltabla.Name, ltabla.Token & ltabla.Name, True)
        If rsTabla IsNot Nothing Then
            If rsTabla.Rows.Count = 0 Then Return
            For Each drFila As DataRow In rsTabla.Rows
                ' The item text is read by the name of the first column header, which is the first
                ' field. The remaining fields are read by index, and database nulls show as the
                ' word NULL.
                With lvResults.Items.Add(drFila.Item(lvResults.Columns(0).Text))
                    For col As Integer = 1 To lvResults.Columns.Count - 1
                        .SubItems.Add(IIf(TypeOf drFila.Item(col) Is System.DBNull, "NULL", drFila.Item(col)))
                    Next
                End With
            Next
            rsTabla.DataSet.Dispose()
            rsTabla.Dispose()
            lvResults.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            lblRows.Text = lvResults.Items.Count & " filas"
            lvResults.Refresh()
        End If
    End Sub

    Private Sub buMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buMostrar.Click

        Try
            SetCursorWait(Nothing)

            ' The filter is built first: when GetFiltro throws CancelProccess after its prompt,
            ' the current results are still on screen because nothing has been cleared yet. No
            ' filter gives Nothing, which concatenates as an empty string.
            Dim strWhere As String = GetFiltro()
            Dim strSelect As String = Nothing

            ' Construimos la consulta a hacer teniendo en cuenta 
            ' el tipo de búsqueda a realizar
            Select Case cbMostrar.SelectedIndex
                ' Every view selects from the Token-prefixed t1 table under the alias Tabla and
                ' keeps tabla.dominio as its first column. The item text and every later action
                ' rely on that column.
                Case 0 ' Ordenar por extensiones
                    strSelect = "SELECT DISTINCT tabla.dominio, tipo_producto FROM " & actLogin.Token & "t1 as Tabla"
                    strSelect = "SELECT DISTINCT tabla.dominio, tipo_producto, tipo_contratacion, estado, inicio, fin  FROM " & actLogin.Token & "t1 as Tabla"
                Case 1 ' Productos expirados / activos / suspendidos
                    strSelect = "SELECT DISTINCT tabla.dominio, tipo_contratacion, estado FROM " & actLogin.Token & "t1 as Tabla"
                ' The contact table is joined on any of the four roles, so a domain can give one
                ' row per distinct contact.
                Case 2, 3 ' Contactos asignados
                    ' Both contact views share this query. With the LEFT JOIN, a domain whose role
                    ' ids match no t4 row still appears, with empty contact columns.
                    strSelect = "SELECT DISTINCT tabla.dominio, t4.* FROM " & actLogin.Token & "t1 as Tabla INNER JOIN " & actLogin.Token & _
                        "t3 AS t3 ON tabla.dominio=t3.dominio LEFT JOIN " & actLogin.Token & _
                        "t4 AS t4 ON t3.registrant=t4.id OR t3.admin=t4.id OR t3.tech=t4.id OR t3.billing=t4.id"
                Case 4 ' DNS asignadas
                    ' ValuesForDNS takes the dns columns as the DNS slots. The DNS action therefore
                    ' expects the result list to have this layout, with dns1 to dns12.
                    strSelect = "SELECT DISTINCT tabla.dominio, t3.dns1, t3.dns2, t3.dns3, t3.dns4, t3.dns5, t3.dns6, t3.dns7, t3.dns8, t3.dns9, t3.dns10, t3.dns11, t3.dns12 FROM " & actLogin.Token & "t1 as Tabla INNER JOIN " & actLogin.Token & "t3 AS t3 ON tabla.dominio=t3.dominio"
                Case 5 ' Dominios con renovación automática
                    strSelect = "SELECT DISTINCT tabla.dominio, autorenovacion FROM " & actLogin.Token & "t1 as Tabla"
                Case 6 ' Caducan en X meses
                    strSelect = "SELECT DISTINCT tabla.dominio, fin FROM " & actLogin.Token & "t1 as Tabla"
                ' A selection with no index (-1) returns here before the list is cleared, so the
                ' previous results stay.
                Case Else
                    Return
            End Select


            lvResults.Invalidate()
            lvResults.Columns.Clear()
            lvResults.Items.Clear()
            lvResults.ListViewItemSorter = Nothing

            ' Cargamos los datos de la tabla
            Dim rsTabla As DataTable = DH.Conexion.GetTable(strSelect & strWhere & " ORDER BY tabla.dominio", "tabla", True)
            ' The list has already been cleared, so a search with no matches leaves it blank
            ' besides showing the message.
            If rsTabla Is Nothing OrElse rsTabla.Rows.Count = 0 Then
                MsgBox("No hay elementos que mostrar", MsgBoxStyle.Exclamation)
                Return
            End If

            ' Creamos las columnas del Listview
            For Each drColumn As DataColumn In rsTabla.Columns
                lvResults.Columns.Add(drColumn.ColumnName)
            Next

            ' Ahora creamos los elementos
            For Each drFila As DataRow In rsTabla.Rows

                With lvResults.Items.Add(drFila.Item(lvResults.Columns(0).Text))

                    For col As Integer = 1 To lvResults.Columns.Count - 1

                        Dim mlValor As String = Nothing
                        ' Nulls become empty text here, unlike the NULL shown by the raw table
                        ' view. Other values go through GetTranslatedValue, keyed on the column
                        ' name, so codes appear as their display text.
                        If TypeOf drFila.Item(col) Is System.DBNull Then
                            mlValor = ""
                        Else
                            ' Traducimos el valor si fuera necesario
                            mlValor = GetTranslatedValue(drFila.Table.Columns.Item(col).ColumnName, drFila.Item(col))
                        End If

                        .SubItems.Add(mlValor)

                    Next
                End With

            Next

            rsTabla.DataSet.Dispose()
            rsTabla.Dispose()

            lvResults.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            lblRows.Text = lvResults.Items.Count & " filas"
            lvResults.Refresh()

        Catch ex As CancelProccess
        Catch ex As Exception
        Finally
            ClearMemory()
            SetCursorDefault()
        End Try

    End Sub

    ''' <summary>
    ''' Collects one SQL condition per ticked filter and joins them with AND behind " WHERE ". It
    ''' returns Nothing when no filter is ticked. Filters that need text throw CancelProccess after
    ''' prompting, so the caller must catch it.
    ''' </summary>
    Private Function GetFiltro() As String

        Dim listFiltros As New List(Of String)

        ' DOMINIO
        If chkDominio.Checked Then
            If txDominio.Text = Nothing Then
                MsgBox("Introduzca el dominio que desea buscar", MsgBoxStyle.Exclamation)
                txDominio.Focus()
                Throw New CancelProccess
            Else
                ' Single quotes are doubled for the SQL literal. For example, "comienza con" with
                ' o'r gives tabla.dominio LIKE 'o''r%'.
                listFiltros.Add("tabla.dominio " & String.Format(dictTipoBusqueda(cbDominioFiltro.Text), txDominio.Text.Replace("'", "''")))
            End If
        End If

        ' EXTENSION
        If chkExtension.Checked Then
            ' Every product code whose display text equals the chosen one goes into the IN list,
            ' matching the merged entries Load put in cbExtension.
            Dim list As New List(Of String)
            For Each kvp As KeyValuePair(Of String, String) In TranslateTipoProducto
                If kvp.Value = cbExtension.Text Then
                    list.Add(kvp.Key)
                End If
            Next
            listFiltros.Add("tabla.tipo_producto IN ('" & String.Join("','", list.ToArray) & "')")
        End If

        ' ESTADO DEL DOMINIO
        If chkEstado.Checked Then
            Dim strItem As String = Nothing
            ' The first code whose display text matches the chosen state is used.
            For Each kvp As KeyValuePair(Of String, String) In TranslateEstado
                If kvp.Value = cbEstado.Text Then
                    strItem = kvp.Key : Exit For
                End If
            Next
            listFiltros.Add("tabla.estado ='" & strItem & "'")
        End If

        ' DNSs
        If chkDNS.Checked Then
            If txDNS.Text = Nothing Then
                MsgBox("Introduzca el nombre del servidor DNS que desea buscar", MsgBoxStyle.Exclamation)
                txDNS.Focus()
                Throw New CancelProccess
            Else
                Dim list As New List(Of String)
                ' The server may sit in any of the twelve slots, so a domain matches if any dns
                ' column equals the text exactly.
                For i As Integer = 1 To 12
                    list.Add("t3.dns" & i & "='" & txDNS.Text.Replace("'", "''") & "'")
                Next
                listFiltros.Add(String.Format("tabla.dominio IN (SELECT dominio FROM {0}t3 AS t3 WHERE ({1}))", actLogin.Token, String.Join(" OR ", list.ToArray)))
            End If
        End If

        ' CONTACTOS ASIGNADOS
        If chkContacto.Checked Then
            If txContacto.Text = Nothing Then
                MsgBox("Introduzca el nombre del contacto que desea buscar", MsgBoxStyle.Exclamation)
                txContacto.Focus()
                Throw New CancelProccess
            Else
                ' As in the actions window: the contact of that role (t3 column joined to t4.id),
                ' compared by e-mail or by "nombre apellidos (empresa)".
                Dim strCampo As String = "email_contacto"
                ' For the non-email choices, the comparison is against "nombre apellidos
                ' (empresa)", with null parts treated as empty and outer spaces trimmed. For
                ' example, X, Y and Z give "X Y (Z)", and with empresa null the result is "X Y
                ' ()".
                If cbContactoTipo.Text.StartsWith("email") = False Then strCampo = "rtrim(ltrim(case when nombre is null then '' else nombre end+' '+case when apellidos is null then '' else apellidos end+' ('+case when empresa is null then '' else empresa end+')'))"
                ' The role column from dictTipoContacto joins t3 to t4; for example, "soporte"
                ' joins on tech. GROUP BY keeps one row per domain in the subquery.
                listFiltros.Add(String.Format("tabla.dominio IN (SELECT dominio FROM {0}t3 AS t3 INNER JOIN {0}t4 AS t4 ON {1}=t4.id WHERE {2} {3} GROUP BY dominio)", actLogin.Token, dictTipoContacto(cbContactoTipo.Text), strCampo, String.Format(dictTipoBusqueda(cbContactoFiltro.Text), txContacto.Text.Replace("'", "''"))))
            End If
        End If

        ' FECHA DEL DOMINIO
        If chkFechaDominio.Checked Then

            Dim dt1, dt2 As DateTime
            dt1 = Now : dt2 = Now

            ' Creation-date presets run backwards from now. If no option is checked, both ends
            ' stay at now and the range covers today only.
            If rbFechaDominioSemana.Checked Then
                dt1 = Now.AddDays(-7)
            ElseIf rbFechaDominioMes.Checked Then
                dt1 = Now.AddMonths(-1)
            ElseIf rbFechaDominioMeses.Checked Then
                dt1 = Now.AddMonths(-3)
            ElseIf rbFechaDominioAno.Checked Then
                dt1 = Now.AddYears(-1)
            ElseIf rbFechaDominioEntre.Checked Then
                dt1 = dtpFechaDominioEntreIni.Value
                dt2 = dtpFechaDominioEntreFin.Value
            End If

            ' FormatDateSQL widens both ends to whole days. A one-week preset therefore runs from
            ' the start of the day seven days back to the end of today.
            listFiltros.Add("inicio" & String.Format(" BETWEEN '{0}' AND '{1}'", FormatDateSQL(dt1, True), FormatDateSQL(dt2, False)))

        End If

        ' FECHA DE EXPIRACION DEL DOMINIO
        If chkFechaExpiracion.Checked Then

            Dim dt1, dt2 As DateTime
            dt1 = Now : dt2 = Now

            ' Expiry presets run forward from now; for example, the month option spans today to
            ' the same day next month. "Entre" takes both pickers as they are.
            If rbFechaExpiracionSemana.Checked Then
                dt2 = Now.AddDays(7)
            ElseIf rbFechaExpiracionMes.Checked Then
                dt2 = Now.AddMonths(1)
            ElseIf rbFechaExpiracionMeses.Checked Then
                dt2 = Now.AddMonths(3)
            ElseIf rbFechaExpiracionAno.Checked Then
                dt2 = Now.AddYears(1)
            ElseIf rbFechaExpiracionEntre.Checked Then
                dt1 = dtpFechaExpiracionEntreIni.Value
                dt2 = dtpFechaExpiracionEntreFin.Value
            End If

            listFiltros.Add("fin" & String.Format(" BETWEEN '{0}' AND '{1}'", FormatDateSQL(dt1, True), FormatDateSQL(dt2, False)))

        End If

        ' ETIQUETAS
        If chkEtiquetas.Checked Then
            If lvEtiquetas.CheckedItems Is Nothing OrElse lvEtiquetas.CheckedItems.Count = 0 Then
                MsgBox("Seleccione las etiquetas de los dominios que desea buscar", MsgBoxStyle.Exclamation)
                lvEtiquetas.Focus()
                Throw New CancelProccess
            Else
                Dim list As New List(Of String)
                For Each itCategorie As ListViewItem In lvEtiquetas.CheckedItems
                    ' Each checked label adds its stored domains. A domain in several labels is
                    ' repeated in the IN list, which does not change the result.
                    list.AddRange(actLogin.Etiquetas.Item(itCategorie.Text))
                Next
                listFiltros.Add("tabla.dominio IN ('" & String.Join("','", list.ToArray) & "')")
            End If
        End If

        If listFiltros.Count = 0 Then
            Return Nothing
        End If

        Return " WHERE " & String.Join(" AND ", listFiltros.ToArray)

    End Function

    ''' <summary>
    ''' Renders a date as SQL text and keeps only the day. bMin gives the day's first moment
    ''' (00:00:00.000), otherwise its last (23:59:59.999), so a value at 15:30 still covers the
    ''' whole day on either end of a BETWEEN.
    ''' </summary>
    Private Function FormatDateSQL(ByVal dt As DateTime, ByVal bMin As Boolean) As String
        Return dt.ToString("yyyy-MM-dd " & IIf(bMin, "00:00:00.000", "23:59:59.999"))
    End Function

    Private Sub lvResults_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvResults.ColumnClick
        ' Columns built by this form have no Tag, so Nothing is passed as the sort hint.
        Utils.SortListView(lvResults, lvResults.Columns.Item(e.Column).Tag, e.Column, True)
    End Sub

    Private Sub dtps_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaDominioEntreFin.ValueChanged, dtpFechaDominioEntreIni.ValueChanged, dtpFechaExpiracionEntreFin.ValueChanged, dtpFechaExpiracionEntreIni.ValueChanged
        ' A date picker change ticks the "entre" radio button of its group; the name mapping is in
        ' CheackParentFilter.
        CheackParentFilter(sender, "rb")
    End Sub

    Private Sub rbs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
     rbFechaDominioAno.CheckedChanged, _
     rbFechaDominioEntre.CheckedChanged, _
     rbFechaDominioMes.CheckedChanged, _
     rbFechaDominioMeses.CheckedChanged, _
     rbFechaDominioSemana.CheckedChanged, _
     rbFechaExpiracionSemana.CheckedChanged, _
     rbFechaExpiracionMes.CheckedChanged, _
     rbFechaExpiracionMeses.CheckedChanged, _
     rbFechaExpiracionEntre.CheckedChanged, _
     rbFechaExpiracionAno.CheckedChanged
        ' A preset radio change ticks the check box of its date filter.
        CheackParentFilter(sender, "chk")
    End Sub

    Private Sub txs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txDominio.TextChanged, _
    txDNS.TextChanged, _
    txContacto.TextChanged
        CheackParentFilter(sender, "chk")
    End Sub

    Private Sub cbs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    cbDominioFiltro.SelectedIndexChanged, _
    cbEstado.SelectedIndexChanged, _
    cbContactoFiltro.SelectedIndexChanged, _
    cbExtension.SelectedIndexChanged, _
    cbContactoTipo.SelectedIndexChanged
        CheackParentFilter(sender, "chk")
    End Sub

    ''' <summary>
    ''' Finds the filter control that owns the sender by stripping name prefixes, then checks it
    ''' when the sender has text. In "rb" mode, dtpFechaDominioEntreIni drops "dtp" and its last
    ''' three characters to give FechaDominioEntre, which selects rbFechaDominioEntre inside
    ''' gbFechaDominio. In "chk" mode, txDominio gives chkDominio, and a radio inside
    ''' gbFechaExpiracion gives chkFechaExpiracion. Members are late bound through Object.
    ''' </summary>
    Private Sub CheackParentFilter(ByVal sender As Object, Optional ByVal strStarts As String = "chk")
        If bIgnoreChanges Then Return
        Dim strParent As String = Nothing
        If strStarts = "rb" Then
            strParent = sender.name.substring(3, sender.name.length - 6)
        ElseIf strStarts = "chk" Then
            Select Case sender.GetType.Name
                Case GetType(TextBox).Name, GetType(ComboBox).Name
                    strParent = sender.name.substring(2)
                Case GetType(RadioButton).Name
                    strParent = sender.parent.name.substring(2)
            End Select
        End If

        If strStarts = "rb" Then
            ' The group box is looked up only among gbParametrosBusqueda's direct children.
            DirectCast(gbParametrosBusqueda.Controls("gb" & strParent.Substring(0, strParent.Length - "entre".Length)).Controls(strStarts & strParent), RadioButton).Checked = CBool(sender.text <> Nothing)
        ElseIf strStarts = "chk" Then
            Dim chkParent As CheckBox = DirectCast(gbParametrosBusqueda.Controls(strStarts & strParent), CheckBox)
            ' A name with no matching check box, such as chkDominioFiltro from cbDominioFiltro,
            ' yields Nothing and is skipped. For a combo the text is the selected item, so any
            ' selection ticks the filter.
            If chkParent IsNot Nothing Then chkParent.Checked = CBool(sender.text <> Nothing)
        End If
    End Sub

    ''' <summary>
    ''' For each checked label, the checked result domains replace, rather than extend, that label's
    ''' list. The change is made in memory and in the stored option "label_" plus the name, as a
    ''' "|"-joined string. A label checked while no results are checked is saved empty. Both lists
    ''' are then unchecked and rebuilt.
    ''' </summary>
    Private Sub buEtiquetasExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buExecuteEtiquetas.Click

        For Each itCategorie As ListViewItem In lvCategorias.CheckedItems
            Dim list As New List(Of String)
            For Each it As ListViewItem In lvResults.CheckedItems
                list.Add(it.Text)
            Next
            If Not actLogin.Etiquetas.ContainsKey(itCategorie.Text) Then
                actLogin.Etiquetas.Add(itCategorie.Text, New List(Of String))
            End If
            actLogin.Etiquetas.Item(itCategorie.Text) = list
            UpdateOptionRegistry(actLogin.Login, "label_" & itCategorie.Text, String.Join("|", list.ToArray), Nothing)
            itCategorie.Checked = False
        Next
        For Each it As ListViewItem In lvResults.CheckedItems
            it.Checked = False
        Next

        RefreshEtiquetas()

    End Sub

    ''' <summary>
    ''' Rebuilds both label lists from actLogin.Etiquetas alone. A category added with
    ''' buAddCategorie but never executed therefore disappears on the next refresh.
    ''' </summary>
    Private Sub RefreshEtiquetas()

        lvEtiquetas.Items.Clear()
        lvCategorias.Items.Clear()
        For Each strCategorie As String In actLogin.Etiquetas.Keys
            lvEtiquetas.Items.Add(strCategorie)
            lvCategorias.Items.Add(strCategorie)
        Next

    End Sub

    Private Sub buAddCategorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buCategorieAdd.Click
        ' A new category starts checked, so the next execute saves the checked domains under it.
        lvCategorias.Items.Add(txCategorieNew.Text).Checked = True
        txCategorieNew.Text = Nothing
    End Sub


    Private Sub buDNSAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buDNSAdd.Click

        ' flpDNSs holds label/text-box pairs, with lblDNS1 and txDNSChange1 as the fixed first
        ' pair. 24 controls means twelve pairs, the same as the twelve dns slots.
        If flpDNSs.Controls.Count < 24 Then
            Dim lDNSLabel As New Label()
            lDNSLabel.Text = lblDNS1.Text
            lDNSLabel.Size = lblDNS1.Size
            lDNSLabel.TextAlign = lblDNS1.TextAlign
            ' The label and text box share the same number suffix, so buDNSDel can find the label
            ' by swapping the name prefix. It is the first number no box holds, the DNS slot the
            ' box sets: 2, 3, ... in order, or the slot of a pair removed before.
            Dim intDNS As Integer = 1
            While flpDNSs.Controls.ContainsKey("txDNSChange" & intDNS)
                intDNS += 1
            End While
            lDNSLabel.Name = "lblDNS" & intDNS
            flpDNSs.Controls.Add(lDNSLabel)

            Dim lDNSText As New TextBox()
            lDNSText.Size = txDNSChange1.Size
            lDNSText.Name = "txDNSChange" & intDNS
            lDNSText.Tag = txDNS.Tag
            flpDNSs.Controls.Add(lDNSText)
            ' A flow break after each box puts every pair on its own row.
            flpDNSs.SetFlowBreak(lDNSText, True)
            flpDNSs.ScrollControlIntoView(lDNSText)

            ' The new box is the one buDNSDel removes, unless another added box gets focus first.
            ctrlDNSLast = lDNSText

            lDNSText.Focus()

            ' Focusing an added box makes it the target of buDNSDel and ticks the explicit-servers
            ' option.
            AddHandler lDNSText.GotFocus, AddressOf CurrentDNSControl

            ' The buttons follow the count: adding stops at twelve pairs, and deleting needs more
            ' than the first pair.
            buDNSAdd.Enabled = (flpDNSs.Controls.Count < 24)
            buDNSDel.Enabled = (flpDNSs.Controls.Count > 2)

        End If

    End Sub

    ''' <summary>
    ''' Holds the last added or focused extra DNS text box. It is Nothing after a delete, so a
    ''' second delete needs a box to be focused again.
    ''' </summary>
    Private ctrlDNSLast As Control = Nothing

    Private Sub CurrentDNSControl(ByVal sender As Object, ByVal e As System.EventArgs)
        ctrlDNSLast = DirectCast(sender, Control)
        chkDNSServers.Checked = True
    End Sub

    Private Sub buDNSDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buDNSDel.Click

        If ctrlDNSLast IsNot Nothing Then

            ' The control before the label in tab order, normally the previous pair's box, is
            ' found before removal and gets the focus afterwards.
            Dim ctrlFocus As Control = flpDNSs.GetNextControl(flpDNSs.Controls(ctrlDNSLast.Name.Replace("txDNSChange", "lblDNS")), False)
            ' The label is found by turning txDNSChangeN into lblDNSN, so both members of a pair
            ' go together.
            flpDNSs.Controls.Remove(flpDNSs.Controls(ctrlDNSLast.Name.Replace("txDNSChange", "lblDNS")))
            flpDNSs.Controls.Remove(ctrlDNSLast)
            ctrlDNSLast = Nothing
            flpDNSs.ScrollControlIntoView(ctrlFocus)
            Console.WriteLine(ctrlFocus.Name)
            ctrlFocus.Focus()
        End If

        buDNSDel.Enabled = (flpDNSs.Controls.Count > 2)
        If Not buDNSDel.Enabled Then txDNSChange1.Focus()
        buDNSAdd.Enabled = (flpDNSs.Controls.Count < 24)

    End Sub

    ''' <summary>
    ''' Needs checked domains and, in find-and-replace mode, both an old and a new server. After
    ''' queueing, the tab is cleared and the DNS list is cut back to its first pair.
    ''' </summary>
    Private Sub buDNSExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buExecuteDNS.Click

        If lvResults.CheckedItems.Count() = 0 Then
            MsgBox("Seleccione los dominios a los que quiere aplicar los cambios", MsgBoxStyle.Exclamation)
            Return
        End If

        ' Or evaluates both sides, and either empty text stops the run.
        If chkDNSSearch.Checked AndAlso (txDNSOld.Text = Nothing Or txDNSNew.Text = Nothing) Then
            MsgBox("Introduzca correctamente el cambio de servidor DNS que quiere realizar.", MsgBoxStyle.Exclamation)
            txDNSOld.Focus()
            Return
        End If

        ExecuteForItems(XmlRpc.TipoCambio.DNSs)

        ClearContainer(tpDNS, False)
        While flpDNSs.Controls.Count > 2
            flpDNSs.Controls.RemoveAt(flpDNSs.Controls.Count - 1)
        End While

    End Sub

    ''' <summary>
    ''' Each checked domain gets a queued task only when its value list is non-empty. Every checked
    ''' item is unchecked either way, so a second run does not repeat it.
    ''' </summary>
    Private Sub ExecuteForItems(ByVal eType As XmlRpc.TipoCambio)
        For Each it As ListViewItem In lvResults.CheckedItems
            Dim objValues As Object = Nothing, bAdd As Boolean = False
            Select Case eType
                Case XmlRpc.TipoCambio.DNSs
                    objValues = ValuesForDNS(it)
                    ' objValues is late bound; both builders return collections with a Count.
                    bAdd = (objValues.count > 0)
                Case XmlRpc.TipoCambio.Contactos
                    objValues = ValuesForContact(it.Text) ' iterate for only usable contacts
                    bAdd = (objValues.count > 0)
            End Select
            If bAdd Then ForAll.ExecutorAgent.AddTask(New Tasks.ToExecute(it.Text, eType, objValues, New List(Of Integer)))
            it.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Builds one DNSChange per dns column of lvResults, holding the domain's current server, then
    ''' applies the ticked modes in order: find-and-replace, explicit per-slot values from flpDNSs,
    ''' then clearing unchanged slots. For example, with Dns1 x and Dns2 y, replacing x with z and
    ''' ticking delete leaves Dns1 as z and Dns2 as Nothing.
    ''' </summary>
    Private Function ValuesForDNS(ByVal it As ListViewItem) As Object

        Dim dnsList As New List(Of DNSChange)
        For i As Integer = 1 To lvResults.Columns.Count - 1
            ' A column named "dns3" becomes slot "Dns3". The other views' columns (dates, product
            ' type...) are no DNS slots, so from them no server is known and nothing is queued.
            If lvResults.Columns(i).Text.StartsWith("dns") Then dnsList.Add(New DNSChange(lvResults.Columns(i).Text.Replace("dns", "Dns"), it.SubItems(i).Text, False))
        Next


        If chkDNSSearch.Checked Then
            For Each dns As DNSChange In dnsList
                If dns.Server = txDNSOld.Text Then dns.Server = txDNSNew.Text : dns.Changed = True
            Next
        End If

        If chkDNSServers.Checked Then
            For Each ctrlCtrl As Control In flpDNSs.Controls
                If TypeOf ctrlCtrl Is TextBox Then
                    ' Box txDNSChange3 addresses slot Dns3. Its text is written even when empty
                    ' and overrides any replacement made above.
                    Dim strDNS As String = ctrlCtrl.Name.Replace("txDNSChange", "Dns")
                    For Each dns As DNSChange In dnsList
                        If dns.DNS = strDNS Then dns.Server = ctrlCtrl.Text : dns.Changed = True
                    Next
                End If
            Next
        End If

        If chkDNSDel.Checked Then
            For Each dns As DNSChange In dnsList
                ' Slots that no mode changed are emptied, so only replaced or typed servers
                ' remain.
                If Not dns.Changed Then dns.Server = Nothing
            Next
        End If

        Return dnsList

    End Function

    ''' <summary>
    ''' Concatenates the values of all four roles in enum order. Roles with no contact chosen add
    ''' nothing, so the result is empty when no buContact button has a Tag.
    ''' </summary>
    Private Function ValuesForContact(ByVal strDomain As String) As Serializing.ListKeyValue

        Dim listValues As New Serializing.ListKeyValue

        For Each eContact As ContactType In [Enum].GetValues(GetType(ContactType))
            listValues.AddRange(ValuesForContact(eContact, strDomain))
        Next

        Return listValues

    End Function

    ''' <summary>
    ''' Turns the Contact stored in the role's button Tag into keys such as AdminFirstName. Fields
    ''' left empty or set to "&lt;varios&gt;" are taken from the domain's current contact for that
    ''' role in the local database, so only edited fields change. The enum name must match the
    ''' buContact button suffix.
    ''' </summary>
    Private Function ValuesForContact(ByVal eContactType As ContactType, ByVal strDomain As String) As Serializing.ListKeyValue

        Dim listValues As New Serializing.ListKeyValue

        Dim strContactType As String = [Enum].GetName(GetType(ContactType), eContactType)
        Dim objContact As Contact = DirectCast(tpContacts.Controls("buContact" & strContactType).Tag, Contact)
        If objContact IsNot Nothing Then

            Dim strContact As String = Nothing
            Select Case eContactType
                Case ContactType.Admin
                    strContact = "admin"
                Case ContactType.AuxBilling
                    ' The AuxBilling role reads the billing column of t3.
                    strContact = "billing"
                Case ContactType.Registrant
                    strContact = "registrant"
                Case ContactType.Tech
                    strContact = "tech"
            End Select

            Dim miDictin As New Dictionary(Of String, String)
            miDictin.Add("nombre", objContact.FirstName)
            miDictin.Add("apellidos", objContact.LastName)
            miDictin.Add("direccion", objContact.Address1)
            miDictin.Add("poblacion", objContact.City)
            miDictin.Add("pais", objContact.Country)
            miDictin.Add("provincia", objContact.StateProvince)
            miDictin.Add("cp", objContact.PostalCode)
            miDictin.Add("telefono", objContact.Phone)
            miDictin.Add("fax", objContact.Fax)
            miDictin.Add("email_contacto", objContact.EmailAddress)
            miDictin.Add("empresa", objContact.OrganizationName)
            miDictin.Add("nif", objContact.Identificacion)

            Dim rsContacto As DataTable = DH.Conexion.GetTable(String.Format("SELECT * FROM {0}t3 AS t3 INNER JOIN {0}t4 AS t4 ON t3.{1}=t4.id WHERE t3.dominio='{2}'", _
                                                                            actLogin.Token, strContact, strDomain.Replace("'", "''")), "t3", True)
            ' Only the first joined row is used. If the domain has no such contact, empty and
            ' "<varios>" values are passed on as they are.
            If rsContacto.Rows.Count > 0 Then
                For j As Integer = 0 To miDictin.Count - 1
                    Dim strKey As String = miDictin.ElementAt(j).Key
                    ' Comparing with Nothing is also true for empty strings, so blank fields are
                    ' filled as well.
                    If miDictin.Item(strKey) = "<varios>" Or miDictin.Item(strKey) = Nothing Then
                        miDictin.Item(strKey) = DB.ConnectionUtils.GetValue(rsContacto.Rows(0).Item(strKey))
                        ' Null database values end up as empty strings.
                        If miDictin.Item(strKey) = Nothing Then miDictin.Item(strKey) = ""
                    End If
                Next
            End If

            listValues.Add(strContactType & "FirstName", miDictin.Item("nombre"))
            listValues.Add(strContactType & "LastName", miDictin.Item("apellidos"))
            listValues.Add(strContactType & "Address1", miDictin.Item("direccion"))
            listValues.Add(strContactType & "City", miDictin.Item("poblacion"))
            listValues.Add(strContactType & "Country", miDictin.Item("pais"))
            listValues.Add(strContactType & "StateProvince", miDictin.Item("provincia"))
            listValues.Add(strContactType & "PostalCode", miDictin.Item("cp"))
            listValues.Add(strContactType & "Phone", miDictin.Item("telefono"))
            listValues.Add(strContactType & "Fax", miDictin.Item("fax"))
            listValues.Add(strContactType & "EmailAddress", miDictin.Item("email_contacto"))
            listValues.Add(strContactType & "OrganizationName", miDictin.Item("empresa"))
            listValues.Add(strContactType & "Identificacion", miDictin.Item("nif"))

        End If

        Return listValues

    End Function

    Private Sub lvEtiquetas_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvEtiquetas.ItemChecked
        ' The label filter follows whether any label is checked.
        chkEtiquetas.Checked = lvEtiquetas.CheckedItems.Count > 0
    End Sub


    Private Sub buContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buContactRegistrant.Click, buContactAuxBilling.Click, buContactTech.Click, buContactAdmin.Click

        Dim frmItems As New frmContact
        frmItems.StartPosition = FormStartPosition.CenterParent

        Dim listItems As New List(Of String)
        For Each item As ListViewItem In lvResults.CheckedItems
            listItems.Add(item.Text)
        Next

        ' The button's name gives the role: "buContactAuxBilling" opens ContactBilling. The
        ' current Tag is passed in so the previous edit is shown again.
        Dim objContact As Contact = frmItems.Show(CType([Enum].Parse(GetType(Tasks.TipoAccion), sender.name.replace("buContact", "Contact").replace("Aux", Nothing)), Tasks.TipoAccion), sender.tag, listItems, 0)
        ' Cancelling keeps the previous Tag.
        If objContact Is Nothing Then Return

        sender.tag = objContact

    End Sub

    Private Sub buExecuteContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buExecuteContact.Click

        ' The Tags must still hold the chosen contacts here, because ValuesForContact reads them
        ' for every domain; they are cleared only afterwards.
        ExecuteForItems(XmlRpc.TipoCambio.Contactos)

        ' Reseteamos las etiquetas
        buContactAdmin.Tag = Nothing
        buContactTech.Tag = Nothing
        buContactAuxBilling.Tag = Nothing
        buContactRegistrant.Tag = Nothing

    End Sub


    Private Sub lvResults_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvResults.MouseDoubleClick
        ' Opens the domain information window for the row under the pointer, whose text is the
        ' domain.
        Dim it As ListViewItem = lvResults.GetItemAt(e.X, e.Y)
        If it Is Nothing Then Return
        Dim frmItem As New frmInfoDominio()
        frmItem.StartPosition = FormStartPosition.CenterParent
        frmItem.Show(it.Text)
    End Sub

End Class
