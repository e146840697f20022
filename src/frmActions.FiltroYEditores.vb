' Turns the search panel's ticked criteria into an SQL WHERE clause, and keeps each criterion's
' check box in step with edits to its fields. It also fills and extends the tag list, adds and
' removes DNS label/textbox pairs, and builds key/value lists for contact and handle changes.
' Field edits reach CheackParentFilter, which ticks the matching check box, and GetFiltro later
' reads only the ticked criteria. bIgnoreChanges is shared state: while it is set,
' CheackParentFilter does nothing. ctrlDNSLast holds the DNS box that the delete button removes.
Partial Public Class frmActions
    Inherits System.Windows.Forms.Form

#Region " Atributos/eventos Find "

    ''' <summary>
    ''' Each ticked criterion adds one condition, and the conditions are joined with AND. When
    ''' bForceToEnd is False, a missing value shows a message, focuses the control and throws
    ''' CancelProccess, which stops the whole build. When it is True, a missing domain, DNS, contact
    ''' or tag criterion is skipped without a message. A date criterion with no option chosen still
    ''' adds a range, because both ends stay at Now, which covers today.
    ''' </summary>
    Private Function GetFiltro(Optional bForceToEnd As Boolean = False) As String
        ' With the summary collapsed, every summary group is hidden and the empty label shown
        ' before the criteria run; the empty label is decided again at the end from the number of
        ' conditions.
        If scFinder.Panel2Collapsed Then
            flpFiltroResumenDominio.Visible = False
            flpFiltroResumenExtension.Visible = False
            flpFiltroResumenEstado.Visible = False
            flpFiltroResumenDNS.Visible = False
            flpFiltroResumenContacto.Visible = False
            flpFiltroResumenFecha.Visible = False
            flpFiltroResumenExpiracion.Visible = False
            flpFiltroResumenEtiquetas.Visible = False
            lblFiltroResumenEmpty.Visible = True
        End If

        Dim lFiltro As New List(Of String)
        If chkDominio.Checked Then
            ' In Visual Basic an empty string compares equal to Nothing, so an empty box counts as
            ' missing.
            If txDominio.Text = Nothing Then
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Introduzca_el_dominio_que_desea_buscar, MsgBoxStyle.Exclamation)
                    txDominio.Focus()
                    Throw New CancelProccess
                End If
            Else
                ' dictTipoBusqueda maps the combo's text to a pattern whose {0} takes the value.
                ' Single quotes are doubled so the value stays inside the SQL literal, e.g. O'Neil
                ' becomes O''Neil.
                lFiltro.Add("tabla.dominio " & String.Format(dictTipoBusqueda(cbDominio.Text), txDominio.Text.Replace("'", "''")))
                SetValueResumen("Dominio", cbDominio.Text & " '" & txDominio.Text & "'")
            End If
        End If
        If chkExtension.Checked Then
            Dim lAuxProductType As New List(Of String)
            ' Several product-type keys can share one translated text, so every matching key goes
            ' into the IN list. When none match, the list becomes IN ('').
            For Each kvp In TranslateTipoProducto
                If kvp.Value = cbExtension.Text Then lAuxProductType.Add(kvp.Key)
            Next

            lFiltro.Add("tabla.tipo_producto IN ('" & String.Join("','", lAuxProductType.ToArray) & "')")
            SetValueResumen("Extension", cbExtension.Text)
        End If
        If chkEstado.Checked Then
            Dim ProductState As String = Nothing
            ' Only the first key whose translation equals the combo text is used.
            For Each kvp In TranslateEstado
                If kvp.Value = cbEstado.Text Then
                    ProductState = kvp.Key
                    Exit For
                End If
            Next

            lFiltro.Add("tabla.estado ='" & ProductState & "'")
            SetValueResumen("Estado", TranslateEstado(ProductState))
        End If
        If chkDNS.Checked Then
            If cbDNS.Text = Nothing Then
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Introduzca_el_nombre_del_servidor_DNS_que_desea_buscar, MsgBoxStyle.Exclamation)
                    cbDNS.Focus()
                    Throw New CancelProccess
                End If
            Else
                Dim lAux As New List(Of String)
                ' A server can sit in any of the columns dns1 to dns12, so one equality test per
                ' column is joined with OR. GROUP BY returns each domain once, and the table name
                ' is prefixed with actLogin.Token.
                For I = 1 To 12
                    lAux.Add("t3.dns" & I & "='" & cbDNS.Text.Replace("'", "''") & "'")
                Next
                lFiltro.Add("tabla.dominio IN (SELECT dominio FROM " & actLogin.Token & "t3 AS t3 WHERE (" & String.Join(" OR ", lAux.ToArray) & ") GROUP BY dominio)")
                SetValueResumen("DNS", cbDNS.Text)
            End If
        End If
        If chkContacto.Checked Then
            If txContacto.Text = Nothing Then
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Introduzca_el_nombre_del_contacto_que_desea_buscar, MsgBoxStyle.Exclamation)
                    txContacto.Focus()
                    Throw New CancelProccess
                End If
            Else
                Dim AliasWith As String = "email_contacto"
                ' For types that do not start with "email", the search runs against "nombre
                ' apellidos (empresa)", with null parts replaced by '' and only the outer spaces
                ' trimmed. For example, nombre Ana with no surname and no company gives "Ana  ()".
                If cbContactoTipo.Text.StartsWith("email") = False Then AliasWith = "rtrim(ltrim(case when nombre is null then '' else nombre end+' '+case when apellidos is null then '' else apellidos end+' ('+case when empresa is null then '' else empresa end+')'))"

                ' {0} is the token prefix, {1} is the t3 column from dictTipoContacto that joins
                ' to t4.id and so picks the contact role, {2} is the compared expression and {3}
                ' is the condition built from the search pattern.
                lFiltro.Add(String.Format("tabla.dominio IN (SELECT dominio FROM {0}t3 AS t3 INNER JOIN {0}t4 AS t4 ON {1}=t4.id WHERE {2} {3} GROUP BY dominio)", actLogin.Token, dictTipoContacto(cbContactoTipo.Text), AliasWith, String.Format(dictTipoBusqueda(cbContactoFiltro.Text), txContacto.Text.Replace("'", "''"))))

                SetValueResumen("Contacto", cbContactoTipo.Text & " " & cbContactoFiltro.Text & " '" & txContacto.Text & "'")
            End If
        End If
        If chkFechaDominio.Checked Then
            Dim strFecha As String = Nothing
            ' Registration ranges look back from now. For "week" the range starts seven days ago
            ' and ends now. FormatDateSQL widens both ends to whole days, from midnight on the
            ' start day to 23:59:59.999 today.
            Dim dtIni As DateTime = Now
            Dim dtFin As DateTime = Now

            If rbFechaDominioSemana.Checked Then
                dtIni = Now.AddDays(-7)
                strFecha = rbFechaDominioSemana.Text
            ElseIf rbFechaDominioMes.Checked Then
                dtIni = Now.AddMonths(-1)
                strFecha = rbFechaDominioMes.Text
            ElseIf rbFechaDominioMeses.Checked Then
                dtIni = Now.AddMonths(-3)
                strFecha = rbFechaDominioMeses.Text
            ElseIf rbFechaDominioAno.Checked Then
                dtIni = Now.AddYears(-1)
                strFecha = rbFechaDominioAno.Text
            ElseIf rbFechaDominioEntre.Checked Then
                ' The picker values are used as given; a start later than the end is not
                ' reordered.
                dtIni = dtpFechaDominioEntreIni.Value
                dtFin = dtpFechaDominioEntreFin.Value
                strFecha = String.Format(My.Resources.Translates.entre_fechas, dtIni.ToShortDateString, dtFin.ToShortDateString)
            Else
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Introduzca_la_fecha_del_dominio_que_desea_buscar, MsgBoxStyle.Exclamation)
                    Throw New CancelProccess
                End If
            End If

            lFiltro.Add("inicio" & String.Format(" BETWEEN '{0}' AND '{1}'", FormatDateSQL(dtIni, True), FormatDateSQL(dtFin, False)))
            SetValueResumen("Fecha", strFecha)
        End If
        If chkFechaExpiracion.Checked Then
            ' Expiry ranges look forward: they start today and end one week, one month, three
            ' months or one year from now, again widened to whole days.
            Dim dtIni As DateTime = Now
            Dim dtFin As DateTime = Now
            Dim strFecha As String = Nothing

            If rbFechaExpiracionSemana.Checked Then
                dtFin = Now.AddDays(7)
                strFecha = rbFechaExpiracionSemana.Text
            ElseIf rbFechaExpiracionMes.Checked Then
                dtFin = Now.AddMonths(1)
                strFecha = rbFechaExpiracionMes.Text
            ElseIf rbFechaExpiracionMeses.Checked Then
                dtFin = Now.AddMonths(3)
                strFecha = rbFechaExpiracionMeses.Text
            ElseIf rbFechaExpiracionAno.Checked Then
                dtFin = Now.AddYears(1)
                strFecha = rbFechaExpiracionAno.Text
            ElseIf rbFechaExpiracionEntre.Checked Then
                dtIni = dtpFechaExpiracionEntreIni.Value
                dtFin = dtpFechaExpiracionEntreFin.Value
                strFecha = String.Format(My.Resources.Translates.entre_fechas, dtIni.ToShortDateString, dtFin.ToShortDateString)
            Else
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Introduzca_la_fecha_de_expiración_que_desea_buscar, MsgBoxStyle.Exclamation)
                    Throw New CancelProccess
                End If
            End If

            lFiltro.Add("fin" & String.Format(" BETWEEN '{0}' AND '{1}'", FormatDateSQL(dtIni, True), FormatDateSQL(dtFin, False)))
            SetValueResumen("Expiracion", strFecha)
        End If
        If chkEtiquetas.Checked Then
            If lvEtiquetas.CheckedItems Is Nothing OrElse lvEtiquetas.CheckedItems.Count = 0 Then
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Seleccione_las_etiquetas_de_los_dominios_que_desea_buscar, MsgBoxStyle.Exclamation)
                    lvEtiquetas.Focus()
                    Throw New CancelProccess
                End If
            Else
                Dim lEtiquetas As New List(Of String)
                Dim lDomains As New List(Of String)

                ' Index 1 of cbEtiquetas keeps only domains that carry every ticked tag. Other
                ' indexes take the union of each tag's domains, and index 2 also turns the test
                ' into NOT IN. With one ticked tag, both paths give the same list.
                If cbEtiquetas.SelectedIndex <> 1 Or lvEtiquetas.CheckedItems.Count = 1 Then
                    For Each lvil As ListViewItem In lvEtiquetas.CheckedItems
                        lEtiquetas.Add(lvil.Text)
                        lDomains.AddRange(actLogin.Etiquetas(lvil.Text))
                    Next
                Else
                    lDomains.AddRange(actLogin.Etiquetas(lvEtiquetas.CheckedItems(0).Text))
                    lEtiquetas.Add(lvEtiquetas.CheckedItems(0).Text)

                    For I = 1 To lvEtiquetas.CheckedItems.Count - 1
                        lEtiquetas.Add(lvEtiquetas.CheckedItems(I).Text)

                        Dim lDomainsAux As List(Of String) = actLogin.Etiquetas(lvEtiquetas.CheckedItems(I).Text)
                        Dim bExiste As Boolean = False
                        Dim iDomain As Integer = 0
                        ' The index moves on only when a domain is kept, because Remove shifts
                        ' later items down. For example, {a,b,c} checked against a tag holding
                        ' {b,c,d} leaves {b,c}.
                        While iDomain < lDomains.Count
                            If (lDomainsAux.Contains(lDomains(iDomain)) = False) Then
                                lDomains.Remove(lDomains(iDomain))
                            Else
                                iDomain += 1
                            End If
                        End While
                    Next
                End If

                ' Null entries become empty strings and quotes are doubled. An empty list yields
                ' IN ('') or NOT IN ('').
                Dim lDomainsSQL As List(Of String) = lDomains.ConvertAll(Function(s) If(s, "").Replace("'", "''"))
                If cbEtiquetas.SelectedIndex <> 2 Then
                    lFiltro.Add("tabla.dominio IN ('" & String.Join("','", lDomainsSQL.ToArray) & "')")
                Else
                    lFiltro.Add("tabla.dominio NOT IN ('" & String.Join("','", lDomainsSQL.ToArray) & "')")
                End If
                SetValueResumen("Etiquetas", String.Join(", ", lEtiquetas.ToArray))
            End If
        End If
        If scFinder.Panel2Collapsed Then
            lblFiltroResumenEmpty.Visible = lFiltro.Count = 0
            ' The splitter sits 50 pixels down plus any summary height above 19. A summary 45 high
            ' gives 50+26=76, and one 19 or less gives 50.
            scMain.SplitterDistance = 50 + (If(flpFiltroResumen.Height > 19, flpFiltroResumen.Height - 19, 0))
        End If
        ' The result is Nothing when nothing is ticked. Otherwise it is " WHERE a AND b", with a
        ' leading space so it can be appended straight to a query.
        If lFiltro.Count = 0 Then Return Nothing
        Return " WHERE " & String.Join(" AND ", lFiltro.ToArray)
    End Function

    ''' <summary>
    ''' With bMin True the result is "yyyy-MM-dd 00:00:00.000", and with False it is "yyyy-MM-dd
    ''' 23:59:59.999", so a BETWEEN built from the same day spans that whole day.
    ''' </summary>
    Private Function FormatDateSQL(dt As DateTime, bMin As Boolean) As String
        Return dt.ToString("yyyy-MM-dd " & IIf(bMin, "00:00:00.000", "23:59:59.999"))
    End Function

    ''' <summary>
    ''' Each column's Tag keeps its sort order between clicks: it is read, handed to SortListView
    ''' and stored back. Any error in sorting is swallowed, so a header click never shows an error.
    ''' </summary>
    Private Sub lvResults_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvResults.ColumnClick
        Try
            With lvResults.Columns(e.Column)
                Dim previousSortOrder = CType(.Tag, SortOrder)
                SortListView(lvResults, previousSortOrder, e.Column, True)
                .Tag = previousSortOrder
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Editing a range picker ticks its "Entre" radio. Name trace: dtpFechaDominioEntreIni minus
    ''' its first 3 and last 3 characters is FechaDominioEntre. Dropping "entre" gives the box
    ''' gbFechaDominio, inside which rbFechaDominioEntre is set. A picker's text is never empty, so
    ''' the radio becomes checked.
    ''' </summary>
    Private Sub dtps_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpFechaDominioEntreFin.ValueChanged, dtpFechaDominioEntreIni.ValueChanged, dtpFechaExpiracionEntreFin.ValueChanged, dtpFechaExpiracionEntreIni.ValueChanged
        CheackParentFilter(sender, "rb")
    End Sub

    ''' <summary>
    ''' A radio ticks the check box named after its parent, e.g. gbFechaDominio becomes
    ''' chkFechaDominio. This runs on both checking and unchecking, and it depends only on whether
    ''' the radio has text.
    ''' </summary>
    Private Sub rbForParents_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbFechaDominioAno.CheckedChanged, rbFechaDominioEntre.CheckedChanged, rbFechaDominioMeses.CheckedChanged, rbFechaDominioMes.CheckedChanged, rbFechaDominioSemana.CheckedChanged, rbFechaExpiracionAno.CheckedChanged, rbFechaExpiracionEntre.CheckedChanged, rbFechaExpiracionMeses.CheckedChanged, rbFechaExpiracionMes.CheckedChanged, rbFechaExpiracionSemana.CheckedChanged
        CheackParentFilter(sender)
    End Sub

    ''' <summary>
    ''' txDominio leads to chkDominio, cbDNS to chkDNS and txContacto to chkContacto. The box is
    ''' ticked while the text is non-empty and unticked when the text is cleared.
    ''' </summary>
    Private Sub txForParents_TextChanged(sender As Object, e As System.EventArgs) Handles cbDNS.TextChanged, cbDNS.SelectedIndexChanged, txContacto.TextChanged, txDominio.TextChanged
        CheackParentFilter(sender)
    End Sub

    ''' <summary>
    ''' cbContactoTipo and cbContactoFiltro both reduce to Contacto, so either one ticks
    ''' chkContacto.
    ''' </summary>
    Private Sub cbs_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbContactoFiltro.SelectedIndexChanged, cbContactoTipo.SelectedIndexChanged, cbDominio.SelectedIndexChanged, cbEstado.SelectedIndexChanged, cbExtension.SelectedIndexChanged
        CheackParentFilter(sender)
    End Sub

    ''' <summary>
    ''' sender is used late-bound, so any control passed in needs Name and Text, plus Parent for
    ''' radios. The targets are found by name among ctrlParent's controls, which default to
    ''' gbParametrosBusqueda. Any name that doesn't follow the prefix scheme breaks the lookup.
    ''' </summary>
    Private Sub CheackParentFilter(sender As Object, Optional strStarts As String = "chk", Optional ctrlParent As Control = Nothing)
        If bIgnoreChanges Then Return
        Dim strName As String = Nothing
        If strStarts = "rb" Then
            strName = sender.name.substring(3, sender.name.length - 6)
        ElseIf strStarts = "chk" Then
            Select Case sender.GetType.Name
                Case GetType(TextBox).Name, GetType(ComboBox).Name
                    strName = sender.name.substring(2)
                Case GetType(RadioButton).Name
                    strName = sender.parent.name.substring(2)
            End Select
        End If
        ' Contact type, contact filter and contact text all share the one chkContacto box.
        If strName.StartsWith("Contacto") Then strName = "Contacto"

        If ctrlParent Is Nothing Then ctrlParent = gbParametrosBusqueda
        If strStarts = "rb" Then
            DirectCast(ctrlParent.Controls("gb" & strName.Substring(0, strName.Length - "entre".Length)).Controls(strStarts & strName), RadioButton).Checked = (sender.text <> Nothing)
        ElseIf strStarts = "chk" Then
            DirectCast(ctrlParent.Controls(strStarts & strName), CheckBox).Checked = (sender.text <> Nothing)
        End If
    End Sub

#End Region

#Region " Atributos/eventos Categorias "

    ''' <summary>
    ''' One item is added per tag, keyed by the tag name. It is checked when any of the given
    ''' domains carries that tag, and the search stops at the first match.
    ''' </summary>
    Private Sub CheckEtiquetas(lDomains As List(Of String))
        For Each kvpLM In actLogin.Etiquetas
            lvCategorias.Items.Add(kvpLM.Key, kvpLM.Key, 0)
            For Each strDomain In lDomains
                If kvpLM.Value.Contains(strDomain) Then
                    lvCategorias.Items.Item(kvpLM.Key).Checked = True
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The new name goes into both the category list and the search tag list while bIgnoreChanges
    ''' is set, so CheackParentFilter ignores those additions. The flag is cleared before the new
    ''' item is checked, so that change is handled normally. An empty name does nothing.
    ''' </summary>
    Private Sub buAddCategorie_Click(sender As Object, e As System.EventArgs) Handles buCategorieAdd.Click
        If txCategorieNew.Text = Nothing Then Return
        bIgnoreChanges = True
        lvCategorias.Items.Add(txCategorieNew.Text, txCategorieNew.Text, 0)
        lvEtiquetas.Items.Add(txCategorieNew.Text)
        bIgnoreChanges = False
        lvCategorias.Items.Item(txCategorieNew.Text).Checked = True
        txCategorieNew.Text = Nothing
    End Sub

#End Region

#Region " Atributos/eventos DNSs "

    Private Sub buDNSAdd_Click(sender As System.Object, e As System.EventArgs) Handles buDNSAdd.Click
        ' Each row is a label plus a textbox, so 24 controls make 12 pairs. CheckDNSButtons uses
        ' the same limit to enable the add button.
        If flpDNSs.Controls.Count >= 24 Then Return
        Dim lblDNS As New Label
        lblDNS.Text = Me.lblDNS.Text
        lblDNS.Size = Me.lblDNS.Size
        lblDNS.TextAlign = Me.lblDNS.TextAlign
        ' The pair number is the first one no box holds: with boxes 1 and 2 the new pair is number
        ' 3, and with boxes 1 and 3 (2 removed) it is number 2, so no two pairs share a name.
        Dim intDNS As Integer = 1
        While flpDNSs.Controls.ContainsKey("txDNSChange" & intDNS)
            intDNS += 1
        End While
        lblDNS.Name = "lblDNS" & intDNS

        Dim txDNSChange As New TextBox
        ' Autocomplete source, size and Tag are copied from txDNSChange1. That shared Tag is later
        ' passed to SetPendingTasks.
        txDNSChange.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        txDNSChange.AutoCompleteSource = AutoCompleteSource.CustomSource
        txDNSChange.AutoCompleteCustomSource = txDNSChange1.AutoCompleteCustomSource
        txDNSChange.Size = txDNSChange1.Size
        txDNSChange.Name = "txDNSChange" & intDNS
        txDNSChange.Tag = txDNSChange1.Tag

        flpDNSs.Controls.Add(lblDNS)
        flpDNSs.Controls.Add(txDNSChange)
        ' The flow break gives each pair its own row.
        flpDNSs.SetFlowBreak(txDNSChange, True)
        flpDNSs.ScrollControlIntoView(txDNSChange)
        ' The new box becomes the delete target. It takes focus only on a real click; a call with
        ' sender Nothing adds a row without moving focus.
        ctrlDNSLast = txDNSChange
        If sender IsNot Nothing Then txDNSChange.Focus()
        ' The handlers are attached after Focus, so focusing the new box here does not yet run
        ' CurrentDNSControl or tick chkDNSServers.
        AddHandler txDNSChange.GotFocus, AddressOf CurrentDNSControl
        AddHandler txDNSChange.TextChanged, AddressOf txs_TextChanged
        CheckDNSButtons()
    End Sub

    ''' <summary>
    ''' Any DNS box that gains focus becomes the one the delete button removes, and chkDNSServers is
    ''' ticked.
    ''' </summary>
    Private Sub CurrentDNSControl(sender As Object, e As EventArgs)
        ctrlDNSLast = sender
        chkDNSServers.Checked = True
    End Sub

    Private Sub buDNSDel_Click(sender As System.Object, e As System.EventArgs) Handles buDNSDel.Click
        If ctrlDNSLast Is Nothing = False Then
            ' The control before the pair's label in tab order is found first, because the label
            ' is removed next. The label's name comes from the box's name, e.g. txDNSChange3 gives
            ' lblDNS3.
            Dim ctrlGoTo As Control = flpDNSs.GetNextControl(flpDNSs.Controls.Item(ctrlDNSLast.Name.Replace("txDNSChange", "lblDNS")), False)

            flpDNSs.Controls.Remove(flpDNSs.Controls.Item(ctrlDNSLast.Name.Replace("txDNSChange", "lblDNS")))
            flpDNSs.Controls.Remove(ctrlDNSLast)
            ' Clearing the target means a second click without refocusing removes nothing more.
            ctrlDNSLast = Nothing
            flpDNSs.ScrollControlIntoView(ctrlGoTo)
            Console.WriteLine(ctrlGoTo.Name)
            ctrlGoTo.Focus()
        End If
        CheckDNSButtons()
        ' Delete is enabled only while more than 2 controls remain. Once it turns off, focus
        ' returns to txDNSChange1.
        If buDNSDel.Enabled = False Then txDNSChange1.Focus()
        SetPendingTasks(txDNSChange1.Tag, False)
    End Sub

    Private Sub CheckDNSButtons()
        buDNSAdd.Enabled = flpDNSs.Controls.Count < 24
        buDNSDel.Enabled = flpDNSs.Controls.Count > 2
    End Sub

#End Region

#Region " Atributos/eventos Contactos "

    ''' <summary>
    ''' Crea un Contacto a partir de una lista clave-valor
    ''' </summary>
    ''' <returns>Contacto creado a partir de la lista</returns>
    Private Function GetContactFromValues(eContactType As solviLia.Tasks.TipoAccion, lValues As Serializing.ListKeyValue) As Contact
        ' A Nothing list is replaced by an empty one, so every field falls back to its default.
        ' Text fields default to ForAll.k_DeleteValue and CloneAdminData defaults to
        ' TriState.False. Keys are prefixed with the enum member's name minus "Contact"; a member
        ' named ContactAdmin would read AdminFirstName.
        If lValues Is Nothing Then lValues = New Serializing.ListKeyValue
        Dim strContactType As String = System.Enum.GetName(GetType(solviLia.Tasks.TipoAccion), eContactType).Replace("Contact", Nothing)
        Return New Contact With
        {
            .FirstName = lValues.GetValue(strContactType & "FirstName", ForAll.k_DeleteValue),
            .LastName = lValues.GetValue(strContactType & "LastName", ForAll.k_DeleteValue),
            .Address1 = lValues.GetValue(strContactType & "Address1", ForAll.k_DeleteValue),
            .City = lValues.GetValue(strContactType & "City", ForAll.k_DeleteValue),
            .Country = lValues.GetValue(strContactType & "Country", ForAll.k_DeleteValue),
            .StateProvince = lValues.GetValue(strContactType & "StateProvince", ForAll.k_DeleteValue),
            .PostalCode = lValues.GetValue(strContactType & "PostalCode", ForAll.k_DeleteValue),
            .Phone = lValues.GetValue(strContactType & "Phone", ForAll.k_DeleteValue),
            .Fax = lValues.GetValue(strContactType & "Fax", ForAll.k_DeleteValue),
            .EmailAddress = lValues.GetValue(strContactType & "EmailAddress", ForAll.k_DeleteValue),
            .OrganizationName = lValues.GetValue(strContactType & "OrganizationName", ForAll.k_DeleteValue),
            .Identificacion = lValues.GetValue(strContactType & "Identificacion", ForAll.k_DeleteValue),
            .CloneAdminData = lValues.GetValue(strContactType & "CloneAdminData", TriState.False)
        }
    End Function

    ''' <summary>
    ''' Empty input adds nothing. Any value already stored in the task under the same key is handed
    ''' to GetValueForTask as the old value. When GetValueForTask returns an empty result, the key
    ''' is left out.
    ''' </summary>
    Private Sub ValueNicHandle(lValues As Serializing.ListKeyValue, tsk As Tasks.Pending, ByVal strKey As String, ByVal strValue As String)
        If strValue = Nothing Then Return
        Dim objOldValue As Object = Nothing
        If tsk.Values IsNot Nothing AndAlso tsk.Values.ContainsKey(strKey) Then
            objOldValue = tsk.Values.GetValue(strKey, ForAll.k_DeleteValue)
        Else
            objOldValue = Nothing
        End If
        Dim strValueReturn As String = GetValueForTask(strValue, New Serializing.KeyValue(strKey, objOldValue), False)
        If strValueReturn = Nothing Then Return
        lValues.Add(strKey, strValueReturn)
    End Sub

    ''' <summary>
    ''' The Admin, Tech and Billing handles are each handled on their own, so the list holds only
    ''' the roles that produced a value.
    ''' </summary>
    Private Function ValuesNicHandles(tsk As Tasks.Pending) As Serializing.ListKeyValue
        Dim lValues As New Serializing.ListKeyValue
        ValueNicHandle(lValues, tsk, "Admin", txContactNicAdmin.Text)
        ValueNicHandle(lValues, tsk, "Tech", txContactNicTech.Text)
        ValueNicHandle(lValues, tsk, "Billing", txContactNicBilling.Text)
        Return lValues
    End Function

    ''' <summary>
    ''' Obtiene la lista de valores del Contacto que cambian desde el valor encontrado en la BBDD a un valor nuevo
    ''' </summary>
    ''' <returns>Lista de valores cambiados del Contacto</returns>
    Private Function ValuesForContact(eContactType As solviLia.Tasks.TipoAccion, cntOld As Contact, cntNew As Contact, strDomain As String) As Serializing.ListKeyValue
        ' The list stays empty when the new contact is Nothing or IsSameAsNothingContact reports
        ' it as such. Otherwise each field is passed as an old/new pair under the role-prefixed
        ' key.
        Dim lValues As New Serializing.ListKeyValue
        Dim strContactType As String = System.Enum.GetName(GetType(solviLia.Tasks.TipoAccion), eContactType).Replace("Contact", Nothing)

        If IsSameAsNothingContact(cntNew) = False AndAlso cntNew Is Nothing = False Then

            'Es un dominio Europeo y no se cambia ni First ni LastNAme
            Dim bIsNotEuropean As Boolean = Not (strDomain.ToLower.EndsWith(".es") Or strDomain.ToLower.EndsWith(".eu"))
            ' Domains ending in .es or .eu, in any case, pass the old value as both old and new
            ' for FirstName, LastName and OrganizationName, so the new contact's values for those
            ' fields are not used.
            If bIsNotEuropean Then
                AddValueForContactProperty(lValues, strContactType & "FirstName", cntOld.FirstName, cntNew.FirstName)
                AddValueForContactProperty(lValues, strContactType & "LastName", cntOld.LastName, cntNew.LastName)
            Else
                AddValueForContactProperty(lValues, strContactType & "FirstName", cntOld.FirstName, cntOld.FirstName)
                AddValueForContactProperty(lValues, strContactType & "LastName", cntOld.LastName, cntOld.LastName)
            End If
            AddValueForContactProperty(lValues, strContactType & "Address1", cntOld.Address1, cntNew.Address1)
            AddValueForContactProperty(lValues, strContactType & "City", cntOld.City, cntNew.City)
            AddValueForContactProperty(lValues, strContactType & "Country", cntOld.Country, cntNew.Country)
            AddValueForContactProperty(lValues, strContactType & "StateProvince", cntOld.StateProvince, cntNew.StateProvince)
            AddValueForContactProperty(lValues, strContactType & "PostalCode", cntOld.PostalCode, cntNew.PostalCode)
            AddValueForContactProperty(lValues, strContactType & "Phone", cntOld.Phone, cntNew.Phone)
            AddValueForContactProperty(lValues, strContactType & "Fax", cntOld.Fax, cntNew.Fax)
            AddValueForContactProperty(lValues, strContactType & "EmailAddress", cntOld.EmailAddress, cntNew.EmailAddress)
            If bIsNotEuropean Then
                AddValueForContactProperty(lValues, strContactType & "OrganizationName", cntOld.OrganizationName, cntNew.OrganizationName)
            Else
                AddValueForContactProperty(lValues, strContactType & "OrganizationName", cntOld.OrganizationName, cntOld.OrganizationName)
            End If
            AddValueForContactProperty(lValues, strContactType & "Identificacion", cntOld.Identificacion, cntNew.Identificacion)
            ' CloneAdminData is passed only when an earlier call has put an entry in the list, or
            ' when the new contact asks for cloning.
            If lValues.Count <> 0 OrElse cntNew.CloneAdminData = TriState.True Then
                AddValueForContactProperty(lValues, strContactType & "CloneAdminData", cntOld.CloneAdminData, cntNew.CloneAdminData)
            End If
        End If
        Return lValues
    End Function

#End Region

End Class
