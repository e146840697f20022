' Shows a modal window with everything stored about one domain, read from several tables whose
' names are prefixed with the login token. Show first builds one Contact per contact role and
' keeps it in the Tag of the matching tab page. It then fills the contact text boxes from the
' registrant tab and appends each non-empty allowed column from the domain, t3, billing and t10
' queries to lvMore. Only after that does it open the dialog. Changing tabs reloads the text boxes
' from that tab's Tag.
Imports solviLia.DB

Public Class frmInfoDominio

    Friend Sub Show(ByVal strDomain As String)
        Dim dt As DataTable = Nothing

        Me.Text = String.Format(My.Resources.Translates.Informacion_del_dominio_tal, strDomain)

        ' Doubling single quotes lets the domain be placed inside the quoted SQL literals below,
        ' e.g. o'neil.com becomes o''neil.com.
        Dim strDominioSql As String = Replace(strDomain, "'", "''")

        ' Carga la info del registrador, del tecnico y del admin
        Dim strAccion As String
        Dim eAccion As Tasks.TipoAccion
        ' Every TipoAccion value is visited, but only the four contact roles map to a name; any
        ' other value leaves strAccion Nothing and is skipped.
        For Each eAccion In [Enum].GetValues(GetType(Tasks.TipoAccion))
            strAccion = Nothing
            Select Case eAccion
                Case Tasks.TipoAccion.ContactAdmin
                    strAccion = "admin"
                Case Tasks.TipoAccion.ContactBilling
                    strAccion = "billing"
                Case Tasks.TipoAccion.ContactRegistrant
                    strAccion = "registrant"
                Case Tasks.TipoAccion.ContactTech
                    strAccion = "tech"
                Case Else
                    strAccion = Nothing
            End Select
            If strAccion <> Nothing Then
                ' The role name is the t3 column holding the contact id, so "tech" yields the join
                ' t3.tech=t4.id.
                dt = ForAll.DH.Conexion.GetTable(String.Format("SELECT t4.* FROM {0}t3 AS t3 INNER JOIN {0}t4 AS t4 ON t3.{1}=t4.id WHERE t3.dominio='{2}'", ForAll.actLogin.Token, strAccion, strDominioSql), "t3", True)
                ' A Contact is only built when exactly one row matches; otherwise that tab keeps
                ' its current Tag.
                If dt.Rows.Count = 1 Then
                    ' The tab name is the enum name without "Contact", so ContactBilling targets
                    ' tpBilling.
                    Me.TabControl1.Controls(String.Format("tp{0}", [Enum].GetName(GetType(Tasks.TipoAccion), eAccion).Replace("Contact", Nothing))).Tag = New Contact(GetValue(dt.Rows(0).Item("nombre")), GetValue(dt.Rows(0).Item("apellidos")), GetValue(dt.Rows(0).Item("direccion")), GetValue(dt.Rows(0).Item("poblacion")), GetValue(dt.Rows(0).Item("pais")), GetValue(dt.Rows(0).Item("provincia")), GetValue(dt.Rows(0).Item("cp")), GetValue(dt.Rows(0).Item("telefono")), GetValue(dt.Rows(0).Item("fax")), GetValue(dt.Rows(0).Item("email_contacto")), GetValue(dt.Rows(0).Item("empresa")), GetValue(dt.Rows(0).Item("nif")))
                End If
            End If
        Next
        ' Carga toda la info
        buContacts_Click(tpRegistrant, Nothing)
        ' Only one matching domain row is used; each column accepted by IsValidColumn for t1
        ' becomes a caption and translated value pair in lvMore.
        dt = ForAll.DH.Conexion.GetTable(String.Format("SELECT * FROM {0}t1 AS t1 WHERE t1.dominio='{1}'", ForAll.actLogin.Token, strDominioSql), "t3", True)
        Dim value As Object
        If dt.Rows.Count = 1 Then
            For Each col As DataColumn In dt.Columns
                If Utils.IsValidColumn("t1", col.Caption) Then
                    value = GetValue(dt.Rows(0).Item(col.Caption))
                    ' Values equal to Nothing, such as empty strings, add no list entry.
                    If value <> Nothing Then
                        lvMore.Items.Add(col.Caption).SubItems.Add(ForAll.GetTranslatedValue(col.Caption, value))
                    End If
                End If
            Next
        End If
        dt = ForAll.DH.Conexion.GetTable(String.Format("SELECT * FROM {0}t3 AS t3 WHERE t3.dominio='{1}'", ForAll.actLogin.Token, strDominioSql), "t3", True)
        If dt.Rows.Count = 1 Then
            For Each col As DataColumn In dt.Columns
                If Utils.IsValidColumn("t3", col.Caption) Then
                    value = GetValue(dt.Rows(0).Item(col.Caption))
                    If value <> Nothing Then
                        ' Columns starting with dns go to the form text box named tx plus the
                        ' upper-cased caption, e.g. dns1 fills txDNS1, instead of the list.
                        If col.Caption.StartsWith("dns") Then
                            Me.Controls(String.Format("tx{0}", col.Caption.ToUpper)).Text = GetValue(dt.Rows(0).Item(col.Caption))
                        Else
                            lvMore.Items.Add(col.Caption).SubItems.Add(ForAll.GetTranslatedValue(col.Caption, value))
                        End If
                    End If
                End If
            Next
        End If
        ' Billing detail rows are reached through the t10 rows sharing the domain's
        ' facturacion_id; the LEFT JOINs keep a t5 row even without matches in the other tables,
        ' and only the first returned row is listed.
        dt = ForAll.DH.Conexion.GetTable(String.Format("SELECT t5.*, t6.*, t7.*, t8.* FROM {0}t5 AS t5 LEFT JOIN {0}t6 AS t6 ON t5.idtipo=t6.id LEFT JOIN {0}t7 AS t7 ON t7.facturacion_detalles_id=t5.id LEFT JOIN {0}t8 AS t8 ON t8.facturacion_detalles_id=t5.id LEFT JOIN {0}t9 AS t9 ON t9.facturacion_detalles_id=t5.id WHERE t5.id IN (SELECT t10.facturacion_detalles_pago_id FROM {0}t1 AS t1 INNER JOIN {0}t10 AS t10 ON t1.facturacion_id=t10.facturacion_id WHERE t1.dominio='{1}')", ForAll.actLogin.Token, strDominioSql), "t5", True)
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            For Each col As DataColumn In dt.Columns
                ' Here a column passes when IsValidColumn accepts it for any table in this array.
                If Utils.IsValidColumn(New Object() {"t5", "t6", "t7", "t8", "t9"}, col.Caption) Then
                    value = GetValue(dt.Rows(0).Item(col.Caption))
                    If value <> Nothing Then
                        lvMore.Items.Add(col.Caption).SubItems.Add(ForAll.GetTranslatedValue(col.Caption, value))
                    End If
                End If
            Next
        End If

        ' Only the first t10 row linked to the domain is added to the list.
        dt = ForAll.DH.Conexion.GetTable(String.Format("SELECT t10.* FROM {0}t1 AS t1 INNER JOIN {0}t10 AS t10 ON t1.facturacion_id=t10.facturacion_id WHERE t1.dominio='{1}'", ForAll.actLogin.Token, strDominioSql), "t3", False)
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            For Each col As DataColumn In dt.Columns
                If Utils.IsValidColumn("t10", col.Caption) Then
                    value = GetValue(dt.Rows(0).Item(col.Caption))
                    If value <> Nothing Then
                        lvMore.Items.Add(col.Caption).SubItems.Add(ForAll.GetTranslatedValue(col.Caption, value))
                    End If
                End If
            Next
        End If
        ' The dialog opens only after every tab Tag and list entry has been filled.
        ShowDialog()
    End Sub
    ''' <summary>
    ''' Takes a tab page as sender and copies its Contact's properties into the text boxes through
    ''' late binding; a sender without a Tag leaves the boxes showing the previous contact.
    ''' </summary>
    Private Sub buContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.tag Is Nothing Then Exit Sub

        txFirstName.Text = sender.tag.FirstName
        txLastName.Text = sender.tag.LastName
        txAddress1.Text = sender.tag.Address1
        txCity.Text = sender.tag.City
        txCountry.Text = sender.tag.Country
        txStateProvince.Text = sender.tag.StateProvince
        txPostalCode.Text = sender.tag.PostalCode
        txPhone.Text = sender.tag.Phone
        txFax.Text = sender.tag.Fax
        txEmailAddress.Text = sender.tag.EmailAddress
        txOrganizationName.Text = sender.tag.OrganizationName
        txIdentificacion.Text = sender.tag.Identificacion
    End Sub
    Private Sub lvMore_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvMore.ColumnClick
        ' The clicked column's Tag is passed on together with the column index to choose how the
        ' list is sorted.
        Utils.SortListView(CType(sender, ListView), sender.Columns(e.Column).Tag, e.Column, True)
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Shows the contact stored for the newly selected tab.
        buContacts_Click(TabControl1.SelectedTab, Nothing)
    End Sub

End Class
