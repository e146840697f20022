''' <summary>
''' Looks up one domain in several database tables and shows what it finds in a modal dialog. Show
''' runs three groups of queries in a fixed order. It first stores a Contact for each contact kind
''' in the Tag of its tab page, then fills the domain status, date and DNS fields, and then builds
''' the auto-renewal summary. Only after that does it call ShowDialog. All contact kinds share one
''' set of text boxes, so buContacts_Click copies the Contact held by a tab page into them whenever
''' that tab is selected.
''' </summary>
Public Class frmInfoDominioShort

    Friend Overloads Sub Show(strDomain As String)
        ' Sets the current thread's culture and UI culture to the application's own culture names
        ' before any translated resource strings are read.
        My.Application.ChangeCulture(My.Application.Culture.Name)
        My.Application.ChangeUICulture(My.Application.UICulture.Name)
        Dim tbDatos As DataTable = Nothing
        Text = String.Format(My.Resources.Translates.Informacion_del_dominio_tal, strDomain)
        ' Doubles every apostrophe so the domain can sit inside the single-quoted literals of
        ' every query below.
        Dim strDomainSql As String = Replace(strDomain, "'", "''")
        ' Only the four contact values map to a column name. For those, that column of t3 is
        ' joined to t4.id. Every other enum value leaves tipo empty and is skipped.
        For Each act As Tasks.TipoAccion In [Enum].GetValues(GetType(Tasks.TipoAccion))
            Dim tipo As String = Nothing
            Select Case act
                Case Tasks.TipoAccion.ContactAdmin
                    tipo = "admin"
                Case Tasks.TipoAccion.ContactBilling
                    tipo = "billing"
                Case Tasks.TipoAccion.ContactRegistrant
                    tipo = "registrant"
                Case Tasks.TipoAccion.ContactTech
                    tipo = "tech"
                Case Else
                    tipo = Nothing
            End Select
            If tipo = Nothing Then Continue For

            tbDatos = ForAll.DH.Conexion.GetTable(String.Format("SELECT t4.* FROM {0}t3 AS t3 INNER JOIN {0}t4 AS t4 ON t3.{1}=t4.id WHERE t3.dominio='{2}'", ForAll.actLogin.Token, tipo, strDomainSql), "t3", True)
            ' The Tag is set only when exactly one row comes back. With zero or several rows, this
            ' tab's Tag is not set here.
            If tbDatos.Rows.Count = 1 Then
                ' The tab page name comes from the enum name with "Contact" removed, so
                ' ContactAdmin becomes "tpAdmin".
                TabControl1.Controls("tp" & [Enum].GetName(GetType(Tasks.TipoAccion), act).Replace("Contact", Nothing)).Tag = _
                 New Contact(DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("nombre")), DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("apellidos")), DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("direccion")), _
                                         DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("poblacion")), DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("pais")), DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("provincia")), _
                                         DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("cp")), DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("telefono")), DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("fax")), _
                                         DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("email_contacto")), DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("empresa")), _
                                         DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("nif")))
            End If
        Next
        ' Passes the registrant tab page as the sender so its stored Contact fills the shared
        ' fields first. This does not change which tab is selected.
        buContacts_Click(tpRegistrant, Nothing)

        ' Reads the domain's own row. Only columns accepted by IsValidColumn and holding a
        ' non-empty value are shown.
        tbDatos = ForAll.DH.Conexion.GetTable(String.Format("SELECT * FROM {0}t3 AS t3 WHERE t3.dominio='{1}'", ForAll.actLogin.Token, strDomainSql), "t3", True)
        If tbDatos.Rows.Count = 1 Then
            For Each col As DataColumn In tbDatos.Columns
                If IsValidColumn("t3", col.Caption) Then
                    Dim v As Object = DB.ConnectionUtils.GetValue(tbDatos.Rows(0)(col.Caption))
                    If v <> Nothing Then
                        ' Any column starting with "dns" goes into a form-level text box named
                        ' "tx" plus the upper-cased caption, so "dns1" fills "txDNS1". An
                        ' exception from that assignment is swallowed, and the column is skipped.
                        If col.Caption.StartsWith("dns") Then
                            Try
                                Controls("tx" & col.Caption.ToUpper).Text = DB.ConnectionUtils.GetValue(tbDatos.Rows(0)(col.Caption))
                            Catch ex As Exception
                            End Try
                            Continue For
                        End If
                        Select Case col.Caption
                            Case "estado"
                                lblEstadoDom.Text = v
                            Case "fecha_up"
                                lblDataDom.Text = SafeCDate(v).ToShortDateString
                            Case "fecha_ex"
                                lblExpDom.Text = SafeCDate(v).ToShortDateString
                            Case "authcode"
                                ' The auth code is shown only while the domain's estado column is
                                ' "ok".
                                If DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("estado")) = "ok" Then
                                    txAuthCode.Text = v
                                End If
                        End Select
                    End If
                End If
            Next
        End If

        ' Joins the domain's billing rows through t10 to the payment detail (t5) and its type
        ' (t6). Unlike the earlier queries, this one passes False and checks the result for
        ' Nothing.
        tbDatos = ForAll.DH.Conexion.GetTable(String.Format("SELECT DISTINCT t1.autorenovacion, t1.autorenovacion_periodo, t5.id, t5.idtipo, t6.tipo FROM (SELECT t1.* FROM {0}t1 AS t1 INNER JOIN {0}t10 AS t10 ON t1.facturacion_id=t10.facturacion_id WHERE t1.dominio ='{1}') AS t1 LEFT JOIN {0}t10 AS t10 ON t1.facturacion_id=t10.facturacion_id LEFT JOIN {0}t5 AS t5 ON t10.facturacion_detalles_pago_id=t5.id LEFT JOIN {0}t6 AS t6 ON t5.idtipo=t6.id", ForAll.actLogin.Token, strDomainSql), "t5", False)
        If Not tbDatos Is Nothing AndAlso tbDatos.Rows.Count > 0 Then
            Dim autorenovacion As Object = DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("autorenovacion"))
            ' A missing autorenovacion value is treated the same as "s", meaning renewal is on.
            If autorenovacion Is Nothing OrElse autorenovacion.ToString.ToLower = "s" Then
                Dim idTipoPago As Object = DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("idtipo"))
                ' Preset to N. It is replaced at the end of this branch once the payment data has
                ' been read.
                lblAutoDom.Text = My.Resources.Translates.N
                Dim tpago As String = Nothing
                Dim consTP As String = "metodo.*"
                ' The payment type id picks the table holding the payment details. Card payments
                ' read a fixed column list, and an unknown type falls back to t7.
                Select Case CStr(idTipoPago)
                    Case ModelSAT.PAYMETHODS.Contado
                        tpago = "t7"
                    Case ModelSAT.PAYMETHODS.Tarjeta
                        tpago = "t9"
                        consTP = "metodo.facturacion_detalles_id, metodo.numero, metodo.ccv, metodo.titular, metodo.caducidad, metodo.comprobada"
                    Case ModelSAT.PAYMETHODS.eMonedero
                        tpago = "t12"
                    Case Else
                        tpago = "t7"
                End Select
                ' Only the payment data the domain's billing record points to (t5.id).
                Dim tbTipoPago As DataTable = ForAll.DH.Conexion.GetTable(String.Format("SELECT DISTINCT {2} FROM {0}{1} AS metodo WHERE metodo.facturacion_detalles_id={3}", ForAll.actLogin.Token, tpago, consTP, SafeCInt(DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("id")), True)), "metodo", True)
                Dim lista As New List(Of String)
                ' Flattens every accepted column of every returned row into one list, with DBNull
                ' written as "---". Row order is kept.
                For Each fila As DataRow In tbTipoPago.Rows
                    For i As Integer = 0 To tbTipoPago.Columns.Count - 1
                        If IsValidColumn(tpago, tbTipoPago.Columns(i).ColumnName) Then
                            If TypeOf fila(i) Is DBNull Then
                                lista.Add("---")
                            Else
                                lista.Add(fila(i))
                            End If
                        End If
                    Next
                Next
                ' With p = 3, the Meses_tantos pattern is formatted with 3. With p = 1 or 0, the
                ' Meses_un pattern is used. The label then reads "S, months - type: value -
                ' value".
                Dim p As Integer = SafeCInt(DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("autorenovacion_periodo")), False)
                lblAutoDom.Text = String.Format("{0}, {1} - {2}: {3}", My.Resources.Translates.S, String.Format(IIf(p > 1, My.Resources.Translates.Meses_tantos, My.Resources.Translates.Meses_un), p), DB.ConnectionUtils.GetValue(tbDatos.Rows(0)("tipo")), String.Join(" - ", lista.ToArray))
            Else
                lblAutoDom.Text = My.Resources.Translates.N
            End If
        End If

        ' Opens the form modally only after all the queries above have filled it. The call returns
        ' when the dialog closes.
        ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the Contact through the late-bound sender.tag. When no Contact was stored, the fields
    ''' in Panel1 are cleared instead.
    ''' </summary>
    Private Sub buContacts_Click(sender As Object, e As System.EventArgs)
        If sender.tag Is Nothing Then
            ClearContainer(Panel1, True)
            Return
        End If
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


    Private Sub lvMore_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs)
        ' Sorts the clicked list view by that column, passing the column header's Tag along with
        ' its index.
        SortListView(DirectCast(sender, ListView), sender.Columns(e.Column).Tag, e.Column, True)
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Refills the shared contact fields from the Tag of the newly selected tab page.
        buContacts_Click(TabControl1.SelectedTab, Nothing)
    End Sub

End Class
