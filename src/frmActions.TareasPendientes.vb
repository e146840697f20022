' Turns the controls of the bulk domain-actions form into per-domain pending tasks and keeps them
' in step with the form. Check boxes, text boxes and contact buttons carry a {TipoCambio,
' TipoAccion} pair in their Tag. Their handlers pass that pair to SetPendingTasks, which rebuilds
' or removes the matching task for every selected domain in lvResults and recolours the rows. The
' shared flag bIgnoreChanges must be false for a change to be recorded. SetPendingTasks raises it
' while it runs, so control changes made during the update do not start a second update. Other
' methods persist category labels, react to completed tasks, reset the controls and collect the
' tasks that exist for the current selection.
Imports Serializing

Partial Public Class frmActions
    Inherits System.Windows.Forms.Form

#Region "STATUS"

#End Region

#Region "CHANGE VALUES"
    ''' <summary>
    ''' Decides what one text property of a multi-domain contact should become. If the new value is
    ''' the "distinct values" placeholder or the TriState.UseDefault text, the old value is kept,
    ''' and the key is skipped when there is no old value. k_DeleteValue stores Nothing so the value
    ''' is cleared. An empty new value leaves the key out, so that property is not changed.
    ''' </summary>
    Private Sub AddValueForContactProperty(ByRef lValues As ListKeyValue, ByVal strKey As String, ByVal strOld As String, ByVal strNew As String)
        'si son distintos os valores o no tiene valor... establecemos/elimimanos valor. Sino no se cambia nada
        Dim objValue As String = Nothing
        Select Case strNew
            Case My.Resources.Translates.distintValues, CStr(TriState.UseDefault)
                ' In VB, comparing a String with Nothing is also true for "", so an empty old
                ' value is skipped too.
                If strOld = Nothing Then Exit Sub
                objValue = strOld
            Case ForAll.k_DeleteValue
                objValue = Nothing
            ' Reached only when no earlier case matched; it catches both Nothing and "".
            Case Nothing
                Exit Sub
            Case Else
                objValue = strNew
        End Select
        lValues.Add(strKey, objValue)
    End Sub

    ''' <summary>
    ''' TriState version: UseDefault means the field was left undecided, so the old state is carried
    ''' over. True or False is stored as given.
    ''' </summary>
    Private Sub AddValueForContactProperty(ByRef lValues As ListKeyValue, ByVal strKey As String, ByVal triOld As TriState, ByVal triNew As TriState)
        'si son distintos os valores o no tiene valor... establecemos/elimimanos valor. Sino no se cambia nada
        Dim objValue As TriState = triNew
        Select Case triNew
            Case TriState.UseDefault  'ignorar campo
                objValue = triOld
        End Select
        lValues.Add(strKey, objValue)
    End Sub
#End Region

#Region "CATEGORIES"
    Private Sub lvEtiquetas_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvEtiquetas.ItemChecked
        ' Keeps the master labels check box in step with the list: it is checked while at least
        ' one label is checked.
        chkEtiquetas.Checked = lvEtiquetas.CheckedItems.Count > 0
    End Sub
#End Region

#Region "BUTTON CONTACTS"
    ''' <summary>
    ''' Shared by the four contact buttons. Each button's Tag holds the contact edited last time,
    ''' and the button name chooses the contact role.
    ''' </summary>
    Private Sub buContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buContactAdmin.Click, _
        buContactTech.Click, buContactRegistrant.Click, buContactBilling.Click
        Dim cntToModify As Contact

        Utils.SetCursorWait(Nothing)

        Dim frmModify As New frmContact
        frmModify.StartPosition = FormStartPosition.CenterParent

        Dim iTipoOrden As Tasks.TipoAccion
        Dim lDomainsSelected As New List(Of String)
        Dim iDomsExter As Integer = 0
        ' Counts selected domains ending in .es or .eu, case-insensitively, and passes that count
        ' to the contact dialog.
        For Each it As ListViewItem In lvResults.SelectedItems
            lDomainsSelected.Add(it.Text)
            If it.Text.ToLower.EndsWith(".es") Or it.Text.ToLower.EndsWith(".eu") Then
                iDomsExter += 1
            End If
        Next

        ' The action is taken from the button name, e.g. "buContactAdmin" becomes "ContactAdmin",
        ' which is parsed as a Tasks.TipoAccion member; a button name with no matching member
        ' throws here.
        iTipoOrden = System.Enum.Parse(GetType(Tasks.TipoAccion), sender.name.replace("buContact", "Contact"))
        cntToModify = frmModify.Show(iTipoOrden, sender.tag, lDomainsSelected, iDomsExter)
        ' A Nothing result leaves the Tag, the colour and the tasks untouched.
        If cntToModify Is Nothing Then Exit Sub
        sender.tag = cntToModify

        ColorizeContactButton(CType(sender, Button))

        ' The contact is passed as obj so ValuesForContact can turn it into task values for each
        ' selected domain.
        SetPendingTasks(New Object() {XmlRpc.TipoCambio.Contactos, iTipoOrden}, False, cntToModify)
    End Sub

    ''' <summary>
    ''' True when the contact is missing, or has every text field empty and CloneAdminData exactly
    ''' False.
    ''' </summary>
    Private Function IsSameAsNothingContact(ByVal cnt As Contact) As Boolean
        If cnt Is Nothing Then Return True
        If cnt.FirstName <> Nothing Then Return False
        If cnt.LastName <> Nothing Then Return False
        If cnt.Address1 <> Nothing Then Return False
        If cnt.City <> Nothing Then Return False
        If cnt.Country <> Nothing Then Return False
        If cnt.StateProvince <> Nothing Then Return False
        If cnt.PostalCode <> Nothing Then Return False
        If cnt.Phone <> Nothing Then Return False
        If cnt.Fax <> Nothing Then Return False
        If cnt.EmailAddress <> Nothing Then Return False
        If cnt.OrganizationName <> Nothing Then Return False
        If cnt.Identificacion <> Nothing Then Return False
        If cnt.CloneAdminData <> TriState.False Then Return False

        Return True
    End Function

    ''' <summary>
    ''' True when any field still holds the "distinct values" placeholder, or CloneAdminData is
    ''' UseDefault, meaning the selected domains disagree on that field.
    ''' </summary>
    Private Function HasDistinctValuesContact(cnt As Contact) As Boolean
        If cnt Is Nothing Then Return False
        If cnt.FirstName = My.Resources.Translates.distintValues Then Return True
        If cnt.LastName = My.Resources.Translates.distintValues Then Return True
        If cnt.Address1 = My.Resources.Translates.distintValues Then Return True
        If cnt.City = My.Resources.Translates.distintValues Then Return True
        If cnt.Country = My.Resources.Translates.distintValues Then Return True
        If cnt.StateProvince = My.Resources.Translates.distintValues Then Return True
        If cnt.PostalCode = My.Resources.Translates.distintValues Then Return True
        If cnt.Phone = My.Resources.Translates.distintValues Then Return True
        If cnt.Fax = My.Resources.Translates.distintValues Then Return True
        If cnt.EmailAddress = My.Resources.Translates.distintValues Then Return True
        If cnt.OrganizationName = My.Resources.Translates.distintValues Then Return True
        If cnt.Identificacion = My.Resources.Translates.distintValues Then Return True
        If cnt.CloneAdminData = TriState.UseDefault Then Return True

        Return False
    End Function
#End Region

#Region "RESULTS MOUSE DOUBLE CLICK"
    Private Sub lvResults_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvResults.MouseDoubleClick
        ' A double click on empty space finds no item and does nothing.
        Dim it As ListViewItem = lvResults.GetItemAt(e.X, e.Y)
        If it Is Nothing Then Exit Sub

        ' The ViewFullInfo setting decides whether the full or the short domain info form opens.
        If ForAll.ViewFullInfo Then
            Dim frmInfo As New frmInfoDominio
            frmInfo.StartPosition = FormStartPosition.CenterParent
            frmInfo.Show(it.Text)
        Else
            Dim frmInfo As New frmInfoDominioShort
            frmInfo.StartPosition = FormStartPosition.CenterParent
            frmInfo.Show(it.Text)
        End If
    End Sub
#End Region 'LIST DOUBLECLICK

#Region "CHECKS"
    Private Sub chks_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDNSDel.CheckedChanged, chkLock.CheckedChanged,
            chkWhois.CheckedChanged, chkAuto.CheckedChanged, chkDNSServers.CheckedChanged, chkContactNic.CheckedChanged, chkDNSSearch.CheckedChanged
        ' The Tag holds the order pair. Unchecking a box deletes the matching tasks; checking it
        ' rebuilds them from the current controls.
        SetPendingTasks(sender.tag, Not sender.checked)
    End Sub
#End Region 'CHECKS

#Region "TEXTS"
    Private Sub txs_TextChanged(sender As System.Object, e As System.EventArgs) Handles txDNSChange1.TextChanged, cbDNSOld.TextChanged, cbDNSNew.TextChanged, cbDNSOld.SelectedIndexChanged, cbDNSNew.SelectedIndexChanged
        ' Ignored while the form is being filled or while SetPendingTasks is already running.
        If bIgnoreChanges Then Exit Sub

        If sender Is cbDNSNew OrElse sender Is cbDNSOld Then
            ' Typing an old or new DNS name ticks the search option, and clearing it unticks it;
            ' that change fires chks_CheckedChanged before this handler records its own task.
            chkDNSSearch.Checked = sender.text <> Nothing
        ElseIf sender.name.startswith("txDNSChange") Then
            chkDNSServers.Checked = True
        End If

        SetPendingTasks(sender.tag, False)
    End Sub
#End Region 'TEXTS

    ''' <summary>
    ''' OrdenAccion must be an indexable pair: item 0 is the XmlRpc.TipoCambio and item 1 is the
    ''' Tasks.TipoAccion. GetPendingTask is called for each selected domain. When bToDelete is set,
    ''' the task it returns is removed; otherwise the task's Values are rebuilt from the controls of
    ''' that kind.
    ''' </summary>
    Private Sub SetPendingTasks(OrdenAccion As Object, bToDelete As Boolean, Optional obj As Object = Nothing)
        Dim ptTask As Tasks.Pending

        If bIgnoreChanges Then Exit Sub
        If OrdenAccion Is Nothing Then Exit Sub

        ' Raised so that control changes made during the update do not re-enter this method.
        bIgnoreChanges = True

        Dim OldValue As KeyValue
        For Each it As ListViewItem In lvResults.SelectedItems
            ptTask = ForAll.actLogin.GetPendingTask(it.Text, OrdenAccion(0), OrdenAccion(1), bToDelete)
            OldValue = Nothing
            If ptTask IsNot Nothing Then
                If bToDelete = True Then
                    ForAll.actLogin.RemovePendingTask(ptTask)
                Else
                    Dim lNewValues As New ListKeyValue
                    Select Case ptTask.TipoOrden
                        Case XmlRpc.TipoCambio.DNSs
                            Select Case ptTask.TipoAccion
                                Case Tasks.TipoAccion.DNSReplace
                                    ' The old DNS text becomes the key and the new text the value.
                                    ' A placeholder in either box keeps the matching part of the
                                    ' first stored pair.
                                    If cbDNSOld.Text <> Nothing Or cbDNSNew.Text <> Nothing Then
                                        If ptTask.Values IsNot Nothing AndAlso ptTask.Values.Count > 0 Then
                                            OldValue = ptTask.Values(0)
                                        Else
                                            OldValue = Nothing
                                        End If
                                        lNewValues.Add(GetValueForTask(cbDNSOld.Text, OldValue, True), GetValueForTask(cbDNSNew.Text, OldValue, False))
                                    End If
                                Case Tasks.TipoAccion.DNSDelete
                                    lNewValues.Add("Delete", True)
                                Case Tasks.TipoAccion.DNSServers
                                    Dim sValue As String
                                    For Each cntl As Control In flpDNSs.Controls
                                        If TypeOf cntl Is TextBox Then
                                            ' "txDNSChange" is 11 characters, so box
                                            ' "txDNSChange2" is looked up under "Dns2" in the
                                            ' stored values.
                                            If ptTask.Values IsNot Nothing AndAlso ptTask.Values.ContainsKey("Dns" & cntl.Name.Substring(11)) Then
                                                OldValue = ptTask.Values.GetItem("Dns" & cntl.Name.Substring(11))
                                            Else
                                                OldValue = Nothing
                                            End If
                                            sValue = GetValueForTask(cntl.Text, OldValue, False)
                                            ' Empty boxes are skipped and the keys are renumbered
                                            ' without gaps: if box 1 is empty and box 2 holds a
                                            ' server, the result is stored as "Dns1".
                                            If sValue <> Nothing Then lNewValues.Add("Dns" & lNewValues.Count + 1, sValue)
                                        End If
                                    Next
                            End Select

                        Case XmlRpc.TipoCambio.Contactos
                            ' Merges the stored contact with the edited one through
                            ' ValuesForContact; the role comes from OrdenAccion, not from the
                            ' task.
                            lNewValues = ValuesForContact(OrdenAccion(1), GetContactFromValues(ptTask.TipoAccion, ptTask.Values), obj, it.Text)

                        Case XmlRpc.TipoCambio.NicHandles
                            ' If the NIC box is unchecked, the values stay empty and the task is
                            ' removed below.
                            If chkContactNic.Checked Then lNewValues = ValuesNicHandles(ptTask)

                        Case XmlRpc.TipoCambio.Autos
                            If chkAuto.Checked Then
                                ' Neither radio button chosen leaves the values empty, which
                                ' removes the task.
                                If rbAutoAct.Checked OrElse rbAutoDes.Checked Then
                                    lNewValues.Add("Auto", rbAutoAct.Checked)
                                    If rbAutoAct.Checked Then
                                        ' Switching renewal on needs a payment method in
                                        ' buAutoPayMethod.Tag (Key is the type id, Value the
                                        ' method id). Without one the list is cleared, so the task
                                        ' is dropped instead of being saved half-filled.
                                        If buAutoPayMethod.Tag IsNot Nothing Then
                                            lNewValues.Add("years", CType(nudAutoAnos.Value, Integer))
                                            lNewValues.Add("metodoId", buAutoPayMethod.Tag.value)
                                            lNewValues.Add("tipoId", buAutoPayMethod.Tag.key)
                                        Else
                                            lNewValues.Clear()
                                        End If
                                    End If
                                End If
                            End If
                        Case XmlRpc.TipoCambio.Bloqueos
                            If chkLock.Checked Then
                                If rbLockAct.Checked OrElse rbLockDes.Checked Then
                                    lNewValues.Add("Lock", rbLockAct.Checked)
                                End If
                            End If

                        Case XmlRpc.TipoCambio.Whois
                            If chkWhois.Checked Then
                                If rbWhoisAct.Checked OrElse rbWhoisDes.Checked Then
                                    lNewValues.Add("Whois", rbWhoisAct.Checked)
                                End If
                            End If
                    End Select

                    ptTask.Values = lNewValues

                    ' A task with no values has nothing to send, so it is removed rather than kept
                    ' empty.
                    If lNewValues.Count = 0 Then ForAll.actLogin.RemovePendingTask(ptTask)
                End If
            End If

            ' Rows with any pending task keep the highlight colour; rows left with none go back to
            ' the list's normal colour.
            If ForAll.actLogin.HasTasks(it.Text) Then
                it.BackColor = ForAll.k_ColorSelected
            Else
                it.BackColor = lvResults.BackColor
            End If
        Next


        bIgnoreChanges = False
    End Sub

#Region "MANAGE TASKS"
    Public Sub UpdatePendingTasks(eState As Tasks.State, iTasks As String, strDomain As String)
        ' The iTasks argument is not used; the count shown comes from the login's task collection.
        tsslPendingTasks.Text = Utils.GetTextForPendingTasks(ForAll.actLogin.GetPendingTasks.Count)
        If eState = Tasks.State.Completed Then CompletedTask(strDomain)
    End Sub

    Private Sub SearchingItemForDomain(strDomain As String)
        For Each it As ListViewItem In lvResults.Items
            If it.Text = strDomain Then
                it.BackColor = lvResults.BackColor
                it.Selected = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' For a domain name, clears that row's highlight and selection, moving onto the UI thread
    ''' through dlgToListView when called from another thread, and returns without touching the
    ''' status text. Only an empty domain updates the status text. Exceptions in the lookup or the
    ''' invoke are ignored.
    ''' </summary>
    Public Sub CompletedTask(strDomain As String)
        If strDomain <> Nothing Then
            If bIgnoreChanges Then Exit Sub

            Try
                If lvResults.InvokeRequired Then
                    lvResults.Invoke(dlgToListView, strDomain)
                    Exit Sub
                End If
                SearchingItemForDomain(strDomain)
                Exit Sub
            Catch ex As Exception
            End Try
        End If

        tsslPendingTasks.Text = Utils.GetTextForPendingTasks(ForAll.actLogin.GetPendingTasks.Count)
    End Sub

    ''' <summary>
    ''' Resolves the "distinct values" placeholder to the stored value: the Key when bKeyValue is
    ''' set, otherwise the Value, or Nothing when nothing is stored. Any other text is returned
    ''' unchanged.
    ''' </summary>
    Private Function GetValueForTask(strNewValue As String, OldValue As KeyValue, Optional bKeyValue As Boolean = False) As String
        If strNewValue = My.Resources.Translates.distintValues Then
            If OldValue IsNot Nothing Then Return IIf(bKeyValue, OldValue.Key, OldValue.Value)
            Return Nothing
        End If

        Return strNewValue
    End Function
#End Region 'MANAGE TASKS

    Private Sub lvCategorias_ItemChecked(sender As Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvCategorias.ItemChecked
        If bIgnoreChanges Then Exit Sub

        ' Adds the selected domains to the label's list, or removes them from it, then writes the
        ' whole list to the login's options as "label_" plus the label name, with the domains
        ' joined by "|".
        Dim lvCategoria As ListViewItem = e.Item
        If lvCategoria.Checked Then
            ' Created on first use so the Add below has a list to add to; a domain already in the
            ' list is not added twice.
            If Not ForAll.actLogin.Etiquetas.ContainsKey(lvCategoria.Text) Then ForAll.actLogin.Etiquetas.Add(lvCategoria.Text, New List(Of String))
            For Each it As ListViewItem In lvResults.SelectedItems
                If Not ForAll.actLogin.Etiquetas(lvCategoria.Text).Contains(it.Text) Then ForAll.actLogin.Etiquetas(lvCategoria.Text).Add(it.Text)
            Next

            Utils2.UpdateOptionRegistry(ForAll.actLogin.Login, "label_" & lvCategoria.Text, String.Join("|", ForAll.actLogin.Etiquetas(lvCategoria.Text).ToArray), Nothing)
        Else
            For Each it As ListViewItem In lvResults.SelectedItems
                ForAll.actLogin.Etiquetas(lvCategoria.Text).Remove(it.Text)
            Next

            Utils2.UpdateOptionRegistry(ForAll.actLogin.Login, "label_" & lvCategoria.Text, String.Join("|", ForAll.actLogin.Etiquetas(lvCategoria.Text).ToArray), Nothing)
        End If
    End Sub

#Region "OTHER CONTROLS"
    ''' <summary>
    ''' Resets the action controls for a new selection: it clears the tab contents, forgets the
    ''' stored contacts and payment method, and removes extra DNS rows until only the first two
    ''' flpDNSs controls remain.
    ''' </summary>
    Private Sub RestartControls()
        Utils.ClearContainer(tcActions, False)
        buContactAdmin.Tag = Nothing
        buContactBilling.Tag = Nothing
        buContactRegistrant.Tag = Nothing
        buContactTech.Tag = Nothing
        buAutoPayMethod.Tag = Nothing
        While flpDNSs.Controls.Count > 2
            flpDNSs.Controls.RemoveAt(flpDNSs.Controls.Count - 1)
        End While
        CheckDNSButtons()
    End Sub
#End Region

#Region "GET VALUES"
    ''' <summary>
    ''' Groups the selected rows by domain text; a text can have several rows. Each row's highlight
    ''' is cleared and its Index is removed from lItemsToCheck. The domain's existing tasks are then
    ''' copied into curTasks and its rows are highlighted again.
    ''' </summary>
    Private Sub GetValuesSelected(ByRef curTasks As Tasks.Pendings, ByRef dictNothings As Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion)), _
                                    ByRef selectedDomains As Dictionary(Of String, List(Of ListViewItem)))
        For Each itDoms As ListViewItem In lvResults.SelectedItems
            Try
                If Not selectedDomains.ContainsKey(itDoms.Text) Then selectedDomains.Add(itDoms.Text, New List(Of ListViewItem))
                selectedDomains(itDoms.Text).Add(itDoms)
            Catch ex As Exception
                MsgBox("Contacta con Sytatro: EXCEPCIÓN AÑADINDO UN DOMINIO XA EXISTENTE: " & itDoms.Text, MsgBoxStyle.Critical)
            End Try
            itDoms.BackColor = lvResults.BackColor
            If lItemsToCheck IsNot Nothing AndAlso lItemsToCheck.Count > 0 Then lItemsToCheck.Remove(itDoms.Index)
        Next

        'primero buscamos así, que si hay pocas tareas pero hay muchos dominios, es más rápido el bucle
        If ForAll.actLogin.HasRows OrElse ForAll.actLogin.GetPendingTasks.Count > selectedDomains.Count Then 'si tenemos las filas en disco, las recorremos. Sino...las cogemos todas(cuando hay muchas peticiones es más rápido el otro)
            For Each itDom As String In selectedDomains.Keys
                Dim dictTasks As Dictionary(Of XmlRpc.TipoCambio, Dictionary(Of Tasks.TipoAccion, Tasks.Pending)) = ForAll.actLogin.GetPendingTasks(itDom)
                If dictTasks IsNot Nothing Then
                    curTasks.Add(itDom, dictTasks)
                    For Each itDominio As ListViewItem In selectedDomains(itDom)
                        itDominio.BackColor = ForAll.k_ColorSelected
                    Next
                Else
                    ' Called for a selected domain that has no pending tasks.
                    AddTaskDoDict(dictNothings)
                End If
            Next
        Else 'sino...hay menos tareas que dominios...buscamos por tareas, y no por dominios (es más rápido si hay muchos dominios)
            For Each itDom As String In ForAll.actLogin.GetPendingTasks.Keys
                If selectedDomains.ContainsKey(itDom) Then
                    curTasks.Add(itDom, ForAll.actLogin.GetPendingTasks(itDom))
                    For Each itDominio As ListViewItem In selectedDomains(itDom)
                        itDominio.BackColor = ForAll.k_ColorSelected
                    Next
                Else
                    AddTaskDoDict(dictNothings)
                End If
            Next
            ' When there are fewer task domains than selected domains, some selection has no
            ' tasks, so dictNothings is filled once more.
            If ForAll.actLogin.GetPendingTasks.Count < selectedDomains.Count Then AddTaskDoDict(dictNothings)
        End If
    End Sub
#End Region
End Class
