' Keeps the per-domain pending tasks in step with the form's action controls. Checkbox, combo and
' text events call SetPendingTasks, which for each selected domain fetches a pending task from
' ForAll.actLogin by the control's Tag pair, rebuilds its values from the current controls and
' drops tasks left empty. Rows are tinted with ForAll.k_ColorSelected while their domain still has
' tasks. The shared bIgnoreChanges flag stops handlers from re-entering while values are set in
' code. CompletedTask clears tints from the thread that owns the list, and checking a label saves
' its domain list to the registry.
Imports System.Collections.Generic
Imports Serializing
Imports System.Windows.Forms
Partial Public Class frmActionsWithInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when cnt is not Nothing and at least one field equals the distintValues
    ''' resource text, or CloneAdminData is UseDefault. For example, a contact whose City holds that
    ''' text breaks the AndAlso chain, so the result is True. A Nothing contact returns False.
    ''' </summary>
    Private Function HasDistinctValuesContact(ByVal cnt As Contact) As Boolean
        If cnt Is Nothing Then
            Return False
        End If
        If cnt.FirstName <> My.Resources.Translates.distintValues _
                AndAlso cnt.LastName <> My.Resources.Translates.distintValues _
                AndAlso cnt.Address1 <> My.Resources.Translates.distintValues _
                AndAlso cnt.City <> My.Resources.Translates.distintValues _
                AndAlso cnt.Country <> My.Resources.Translates.distintValues _
                AndAlso cnt.StateProvince <> My.Resources.Translates.distintValues _
                AndAlso cnt.PostalCode <> My.Resources.Translates.distintValues _
                AndAlso cnt.Phone <> My.Resources.Translates.distintValues _
                AndAlso cnt.Fax <> My.Resources.Translates.distintValues _
                AndAlso cnt.EmailAddress <> My.Resources.Translates.distintValues _
                AndAlso cnt.OrganizationName <> My.Resources.Translates.distintValues _
                AndAlso cnt.Identificacion <> My.Resources.Translates.distintValues _
                AndAlso cnt.CloneAdminData <> TriState.UseDefault Then

            Return False
        End If
        Return True
    End Function
    Private Sub lvResults_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvResults.MouseDoubleClick
        ' GetItemAt gives Nothing when the click lands on empty space, so nothing opens; otherwise
        ' ForAll.ViewFullInfo chooses between the full and the short domain form.
        Dim itm As ListViewItem = lvResults.GetItemAt(e.X, e.Y)
        If itm Is Nothing Then
            Return
        End If
        If ForAll.ViewFullInfo Then
            Dim f2 As New frmInfoDominio
            f2.StartPosition = FormStartPosition.CenterParent
            f2.Show(itm.Text)
        Else
            Dim f2 As New frmInfoDominioShort
            f2.StartPosition = FormStartPosition.CenterParent
            f2.Show(itm.Text)
        End If
    End Sub

    Private Sub chks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAuto.CheckedChanged, chkContactNic.CheckedChanged, chkDNSDel.CheckedChanged, chkDNSSearch.CheckedChanged, chkDNSServers.CheckedChanged, chkLock.CheckedChanged, chkWhois.CheckedChanged
        ' Each checkbox's Tag must hold the two-part change-type/action key that SetPendingTasks
        ' indexes. Unchecking passes bToDelete True, so the task for that pair is removed from
        ' every selected domain.
        SetPendingTasks(sender.tag, Not sender.checked)
    End Sub
    Private Sub txs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDNSNew.TextChanged, cbDNSOld.TextChanged, cbDNSNew.SelectedIndexChanged, cbDNSOld.SelectedIndexChanged, txDNSChange1.TextChanged
        If bIgnoreChanges Then
            Return
        End If
        ' Setting Checked here raises chks_CheckedChanged, which calls SetPendingTasks before the
        ' call below. The search box is ticked only while the combo text is not empty.
        If sender Is cbDNSNew OrElse sender Is cbDNSOld Then
            chkDNSSearch.Checked = (sender.text <> Nothing)
        ElseIf sender.name.startswith("txDNSChange") Then
            chkDNSServers.Checked = True
        End If
        SetPendingTasks(sender.tag, False)
    End Sub
    ''' <summary>
    ''' OrdenAccion must be indexable, with (0) the change type and (1) the action; Nothing does
    ''' nothing. obj is only passed on to ValuesForContact.
    ''' </summary>
    Private Sub SetPendingTasks(ByVal OrdenAccion As Object, ByVal bToDelete As Boolean, Optional ByVal obj As Object = Nothing)
        If bIgnoreChanges OrElse OrdenAccion Is Nothing Then
            Return
        End If
        ' Held True through the loop so that controls changed during the rebuild do not trigger
        ' another pass; it is cleared again after the loop.
        bIgnoreChanges = True
        For Each itm As ListViewItem In lvResults.SelectedItems
            Dim ptsk As Tasks.Pending = ForAll.actLogin.GetPendingTask(itm.Text, OrdenAccion(0), OrdenAccion(1), bToDelete)

            Dim kv As KeyValue = Nothing
            ' When no task comes back, only the row tint below is refreshed.
            If ptsk IsNot Nothing Then
                If bToDelete Then
                    ForAll.actLogin.RemovePendingTask(ptsk)
                Else
                    Dim lkv As New ListKeyValue
                    Select Case ptsk.TipoOrden
                        Case solviLia.XmlRpc.TipoCambio.DNSs
                            Select Case ptsk.TipoAccion
                                Case solviLia.Tasks.TipoAccion.DNSReplace
                                    ' The pair stores the old server as the key and the new one as
                                    ' the value. If the old combo shows the distintValues text,
                                    ' the new one shows "ns1" and the stored pair is (a, b), the
                                    ' rebuilt pair is (a, "ns1").
                                    If cbDNSOld.Text <> Nothing Or cbDNSNew.Text <> Nothing Then
                                        If ptsk.Values IsNot Nothing AndAlso ptsk.Values.Count > 0 Then
                                            kv = ptsk.Values(0)
                                        Else
                                            kv = Nothing
                                        End If
                                        lkv.Add(GetValueForTask(cbDNSOld.Text, kv, True), GetValueForTask(cbDNSNew.Text, kv))
                                    End If
                                Case solviLia.Tasks.TipoAccion.DNSDelete
                                    lkv.Add("Delete", True)
                                Case solviLia.Tasks.TipoAccion.DNSServers
                                    For Each ctrl As Control In flpDNSs.Controls
                                        If TypeOf ctrl Is TextBox Then
                                            ' Box names carry an 11-character prefix, so
                                            ' "txDNSChange1" maps to the stored key "Dns1".
                                            If Not ptsk.Values Is Nothing AndAlso ptsk.Values.ContainsKey("Dns" & ctrl.Name.Substring(11)) Then
                                                kv = ptsk.Values.GetItem("Dns" & ctrl.Name.Substring(11))
                                            Else
                                                kv = Nothing
                                            End If
                                            Dim str As String = GetValueForTask(ctrl.Text, kv)
                                            ' Keys are renumbered from lkv.Count, so blank boxes
                                            ' leave no gaps. If box 1 is empty and box 2 has a
                                            ' server, that server is saved as Dns1.
                                            If str <> Nothing Then lkv.Add("Dns" & lkv.Count + 1, str)
                                        End If
                                    Next
                            End Select
                        Case solviLia.XmlRpc.TipoCambio.Contactos
                            ' The contact values are rebuilt from the contact held in the task's
                            ' current values, plus obj and the domain.
                            lkv = ValuesForContact(OrdenAccion(1), GetContactFromValues(ptsk.TipoAccion, ptsk.Values), obj, itm.Text)
                        Case solviLia.XmlRpc.TipoCambio.NicHandles
                            If chkContactNic.Checked Then
                                lkv = ValuesNicHandles(ptsk)
                            End If
                        Case solviLia.XmlRpc.TipoCambio.Autos
                            If chkAuto.Checked Then
                                ' With neither radio button chosen, lkv stays empty and the task
                                ' is removed further down.
                                If rbAutoAct.Checked OrElse rbAutoDes.Checked Then
                                    lkv.Add("Auto", rbAutoAct.Checked)
                                    If rbAutoAct.Checked Then
                                        ' The pay-method button's Tag carries the method in its
                                        ' value and the type in its key. Activating without one
                                        ' clears lkv, which drops the task.
                                        If buAutoPayMethod.Tag IsNot Nothing Then
                                            lkv.Add("years", CInt(nudAutoAnos.Value))
                                            lkv.Add("metodoId", buAutoPayMethod.Tag.value)
                                            lkv.Add("tipoId", buAutoPayMethod.Tag.key)
                                        Else
                                            lkv.Clear()
                                        End If
                                    End If
                                End If
                            End If
                        Case solviLia.XmlRpc.TipoCambio.Bloqueos
                            If chkLock.Checked Then
                                If rbLockAct.Checked OrElse rbLockDes.Checked Then lkv.Add("Lock", rbLockAct.Checked)
                            End If
                        Case solviLia.XmlRpc.TipoCambio.Whois
                            If chkWhois.Checked Then
                                If rbWhoisAct.Checked OrElse rbWhoisDes.Checked Then lkv.Add("Whois", rbWhoisAct.Checked)
                            End If
                    End Select
                    ' An empty value list means there is nothing to apply, so the task is removed
                    ' instead of kept.
                    ptsk.Values = lkv
                    If lkv.Count = 0 Then
                        ForAll.actLogin.RemovePendingTask(ptsk)
                    End If
                End If
            End If
            ' The tint reflects any task still pending for the domain, not only the one just
            ' edited.
            If ForAll.actLogin.HasTasks(itm.Text) Then
                itm.BackColor = ForAll.k_ColorSelected
            Else
                itm.BackColor = lvResults.BackColor
            End If
        Next
        bIgnoreChanges = False
    End Sub
    Public Sub UpdatePendingTasks(ByVal eState As Tasks.State, ByVal iTasks As String, ByVal strDomain As String)
        ' The label is refreshed from the current count of pending tasks on every call. Only the
        ' Completed state also clears the domain's rows.
        tsslPendingTasks.Text = Utils.GetTextForPendingTasks(ForAll.actLogin.GetPendingTasks.Count)
        If eState = solviLia.Tasks.State.Completed Then
            CompletedTask(strDomain)
        End If
    End Sub

    Private Sub SearchingItemForDomain(ByVal strDomain As String)
        ' Every row with this text is reset, because GetValuesSelected shows that one domain may
        ' have several rows.
        For Each itm As ListViewItem In lvResults.Items
            If itm.Text = strDomain Then
                itm.BackColor = lvResults.BackColor
                itm.Selected = False
            End If
        Next
    End Sub
    Public Sub CompletedTask(ByVal strDomain As String)
        ' For a non-empty domain, each path exits before the label refresh at the end. Calls from
        ' another thread go through dlgToListView on the list's thread. Only a Nothing or empty
        ' domain refreshes the label here.
        If strDomain <> Nothing Then
            If bIgnoreChanges Then
                Return
            End If
            Try
                If lvResults.InvokeRequired Then

                    lvResults.Invoke(dlgToListView, New Object() {strDomain})
                    Exit Sub
                Else
                    SearchingItemForDomain(strDomain)
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        End If
        tsslPendingTasks.Text = Utils.GetTextForPendingTasks(ForAll.actLogin.GetPendingTasks.Count)
    End Sub

    ''' <summary>
    ''' When the new text is the distintValues resource, the stored value is kept. For example, with
    ''' bKeyValue True and OldValue (old, new), the result is "old". With no stored value, the
    ''' result is Nothing.
    ''' </summary>
    Private Function GetValueForTask(ByVal strNewValue As String, ByVal OldValue As KeyValue, Optional ByVal bKeyValue As Boolean = False) As String
        If strNewValue = My.Resources.Translates.distintValues Then
            If OldValue IsNot Nothing Then
                Return IIf(bKeyValue, OldValue.Key, OldValue.Value)
            Else
                Return Nothing
            End If
        Else
            Return strNewValue
        End If
    End Function

    Private Sub lvCategorias_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvCategorias.ItemChecked
        If bIgnoreChanges Then
            Return
        End If
        Dim itml As ListViewItem = e.Item
        ' Checking adds each selected domain once to that label's list in
        ' ForAll.actLogin.Etiquetas, creating the list first if needed. The whole list is then
        ' saved under "label_" plus the label, joined by "|", for example "a.com|b.com".
        If itml.Checked Then
            If Not ForAll.actLogin.Etiquetas.ContainsKey(itml.Text) Then
                ForAll.actLogin.Etiquetas.Add(itml.Text, New List(Of String))
            End If
            For Each itm As ListViewItem In lvResults.SelectedItems
                If Not ForAll.actLogin.Etiquetas(itml.Text).Contains(itm.Text) Then ForAll.actLogin.Etiquetas(itml.Text).Add(itm.Text)
            Next
            Utils2.UpdateOptionRegistry(ForAll.actLogin.Login, "label_" & itml.Text, Join(ForAll.actLogin.Etiquetas(itml.Text).ToArray, "|"), Nothing)
        Else
            For Each itm As ListViewItem In lvResults.SelectedItems
                ' Unchecking needs the label to be in Etiquetas already; the indexer would fail on
                ' an unknown key.
                ForAll.actLogin.Etiquetas(itml.Text).Remove(itm.Text)
            Next
            Utils2.UpdateOptionRegistry(ForAll.actLogin.Login, "label_" & itml.Text, Join(ForAll.actLogin.Etiquetas(itml.Text).ToArray, "|"), Nothing)
        End If
    End Sub

    Private Sub RestartControls()
        Utils.ClearContainer(tcActions, False)
        buContactAdmin.Tag = Nothing
        buContactBilling.Tag = Nothing
        buContactRegistrant.Tag = Nothing
        buContactTech.Tag = Nothing
        buAutoPayMethod.Tag = Nothing

        ' The first two controls of flpDNSs are always kept, and every added server row after them
        ' is removed before CheckDNSButtons runs.
        While flpDNSs.Controls.Count > 2
            flpDNSs.Controls.RemoveAt(flpDNSs.Controls.Count - 1)
        End While
        CheckDNSButtons()
    End Sub

    ''' <summary>
    ''' Fills three ByRef collections. selectedDomains groups the selected rows by domain text.
    ''' curTasks gets the pending tasks of selected domains, and their rows are tinted.
    ''' AddTaskDoDict updates dictNothings whenever a domain has no tasks. Each row's index is also
    ''' removed from lItemsToCheck.
    ''' </summary>
    Private Sub GetValuesSelected(ByRef curTasks As Tasks.Pendings, ByRef dictNothings As Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion)), ByRef selectedDomains As Dictionary(Of String, List(Of ListViewItem)))
        For Each itm As ListViewItem In lvResults.SelectedItems
            Try
                If Not selectedDomains.ContainsKey(itm.Text) Then
                    selectedDomains.Add(itm.Text, New List(Of ListViewItem))
                End If
                selectedDomains(itm.Text).Add(itm)
            Catch ex As Exception
                MsgBox("Contacta con Sytatro: EXCEPCIÓN AÑADINDO UN DOMINIO XA EXISTENTE: " & itm.Text, MsgBoxStyle.Critical)
            End Try
            itm.BackColor = lvResults.BackColor
            If Not lItemsToCheck Is Nothing AndAlso lItemsToCheck.Count > 0 Then
                lItemsToCheck.Remove(itm.Index)
            End If
        Next
        ' There are two lookup orders. If HasRows is set, or more domains have tasks than are
        ' selected, each selected domain is looked up. Otherwise the domains with tasks are
        ' matched against the selection. For example, with 2 task domains and 5 selected, the
        ' second branch runs, and because 2 < 5 AddTaskDoDict is called once more.
        If ForAll.actLogin.HasRows OrElse ForAll.actLogin.GetPendingTasks.Count > selectedDomains.Count Then
            For Each strDomain In selectedDomains.Keys
                Dim actTasksDomain As Dictionary(Of XmlRpc.TipoCambio, Dictionary(Of Tasks.TipoAccion, Tasks.Pending)) = ForAll.actLogin.GetPendingTasks(strDomain)
                If actTasksDomain IsNot Nothing Then
                    curTasks.Add(strDomain, actTasksDomain)
                    For Each itmLst In selectedDomains(strDomain)
                        itmLst.BackColor = ForAll.k_ColorSelected
                    Next
                Else
                    AddTaskDoDict(dictNothings)
                End If
            Next
        Else
            For Each strDomain In ForAll.actLogin.GetPendingTasks.Keys
                If selectedDomains.ContainsKey(strDomain) Then
                    curTasks.Add(strDomain, ForAll.actLogin.GetPendingTasks(strDomain))
                    For Each itmLst In selectedDomains(strDomain)
                        itmLst.BackColor = ForAll.k_ColorSelected
                    Next
                Else
                    AddTaskDoDict(dictNothings)
                End If
            Next
            If ForAll.actLogin.GetPendingTasks.Count < selectedDomains.Count Then
                AddTaskDoDict(dictNothings)
            End If
        End If
    End Sub
End Class
