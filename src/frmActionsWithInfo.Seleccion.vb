' Loads the pending tasks of the domains selected in lvResults into the action controls and merges
' them across those domains. A value shared by every selected domain is shown as is, while a
' differing one shows the translated mixed-values text, an unchecked radio pair or an
' indeterminate check box. LoadTasksForSelection gathers the pendings and fills the controls
' through the SetValueTo*, SetContact and CheckValue helpers. It records through AddTaskDoDict
' which actions some entries lack, then enables the option groups from the search table and the
' login tables. Two background workers share the form: bwSaver stores pending tasks on tab changes
' and on closing, coordinating with FormClosing through bClose, and bwLoader colors list rows that
' have tasks by invoking onto the UI thread.
Imports System.Threading
Imports System.ComponentModel

Partial Public Class frmActionsWithInfo
    Inherits System.Windows.Forms.Form

#Region "Cargar en ListView"
#End Region

#Region "Load"
    ''' <summary>
    ''' Rebuilds the action panel for the current selection in two passes. First every pending entry
    ''' writes its values into the controls, then every action missing from some entry turns its
    ''' already checked box indeterminate. The second pass must wait for the first to finish,
    ''' because an entry lacking an action can come before the entry that checks the box.
    ''' </summary>
    Private Sub LoadTasksForSelection()
        Call SetCursorWait(Nothing)
        ' bIgnoreChanges stays set while the controls are filled here and is cleared only at the
        ' end of this method.
        bIgnoreChanges = True
        Call RestartControls()
        ' Radio pairs marked as mixed are forgotten, so each load starts the radio merge afresh.
        lRbDistintos.Clear()

        Dim bDistinctValues As Boolean
        Dim Pendings As New Tasks.Pendings
        ' Per change category, the actions that at least one pending entry lacks; read by the
        ' second pass below.
        Dim dictOrderAndAccions As New Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion))
        Dim colDominios As New Dictionary(Of String, List(Of ListViewItem))
        ' Number of DNS rows left after the last entry with DNS servers; zero until the first such
        ' entry.
        Dim iDNSLastChange As Integer

        ' Fills all three collections from the current selection; the loops below read Pendings,
        ' and the keys of colDominios are the selected domains.
        Call GetValuesSelected(Pendings, dictOrderAndAccions, colDominios)

        iDNSLastChange = 0
        bDistinctValues = False
        ' Each value of Pendings maps change categories to the actions pending in them; categories
        ' are walked in enum order, so every entry is compared against the full set.
        For Each dictOrd As Dictionary(Of XmlRpc.TipoCambio, Dictionary(Of Tasks.TipoAccion, Tasks.Pending)) In Pendings.Values
            For Each fOrden As XmlRpc.TipoCambio In System.Enum.GetValues(GetType(XmlRpc.TipoCambio))
                If dictOrd.ContainsKey(fOrden) Then
                    Select Case fOrden
                        Case XmlRpc.TipoCambio.DNSs
                            For Each eTask As Tasks.TipoAccion In ForAll.ColActionsDNSs
                                If dictOrd(fOrden).ContainsKey(eTask) Then

                                    Select Case eTask
                                        Case Tasks.TipoAccion.DNSReplace ' "dnsSearch"
                                            Me.chkDNSSearch.Checked = True
                                            ' The box is checked even when the replacement carries
                                            ' no values; only the first value pair supplies the
                                            ' old and new server, merged with earlier entries by
                                            ' SetValueToCombo.
                                            If dictOrd(fOrden)(eTask).Values Is Nothing Then Continue For
                                            Me.SetValueToCombo(Me.cbDNSOld, dictOrd(fOrden)(eTask).Values.Item(0).Key)
                                            Me.SetValueToCombo(Me.cbDNSNew, dictOrd(fOrden)(eTask).Values.Item(0).Value)

                                        Case Tasks.TipoAccion.DNSServers
                                            ' Here the missing-values test comes before the check,
                                            ' so an entry without values leaves the box as it was.
                                            If dictOrd(fOrden)(eTask).Values Is Nothing Then Continue For
                                            Me.chkDNSServers.Checked = True
                                            Dim iValue As Integer = 1
                                            For Each dnsValue As Serializing.KeyValue In dictOrd(fOrden)(eTask).Values
                                                ' Half of the flpDNSs control count is used as the
                                                ' row count. For the first entry, or while no rows
                                                ' have been added past what the previous entry left,
                                                ' the value is merged normally. A row this entry
                                                ' added beyond those gets the mixed text, since
                                                ' earlier entries had no server there.
                                                If iDNSLastChange = 0 Or iDNSLastChange >= (Me.flpDNSs.Controls.Count / 2) Then
                                                    ' The value's key, minus its first three characters,
                                                    ' completes the name of the text box it fills.
                                                    Call SetValueToControl(Me.flpDNSs.Controls.Item("txDNSChange" & dnsValue.Key.Substring(3)), dnsValue.Value)
                                                Else
                                                    Call SetValueToControl(Me.flpDNSs.Controls.Item("txDNSChange" & dnsValue.Key.Substring(3)), My.Resources.Translates.distintValues)
                                                End If
                                                ' Adds a row through the add button's handler when
                                                ' another value remains and the rows are used up.
                                                ' Example: three values and two rows; at iValue 2
                                                ' the test 2 < 3 and 2 <= 2 holds, a third row is
                                                ' added, and the third value then finds its box.
                                                If iValue < dictOrd(fOrden)(eTask).Values.Count AndAlso (flpDNSs.Controls.Count / 2) <= iValue Then 'buDNSAdd = sender
                                                    Call buDNSAdd_Click(Nothing, Nothing)
                                                End If
                                                iValue += 1
                                            Next

                                            ' Stored as an Integer for the row test above when the
                                            ' next entry is read.
                                            iDNSLastChange = Me.flpDNSs.Controls.Count / 2

                                        Case Tasks.TipoAccion.DNSDelete
                                            Me.chkDNSDel.Checked = True

                                    End Select

                                Else
                                    ' The entry has DNS changes but not this one, so the action is
                                    ' recorded as partial.
                                    Call Me.AddTaskDoDict(dictOrderAndAccions, fOrden, eTask)
                                End If
                            Next

                        Case XmlRpc.TipoCambio.Contactos
                            For Each eTask As Tasks.TipoAccion In ForAll.ColActionsContacts
                                If dictOrd(fOrden).ContainsKey(eTask) Then
                                    ' Built before the Select, so each contact action hands
                                    ' SetContact the contact rebuilt from its own values.
                                    Dim cnt As Contact = GetContactFromValues(eTask, dictOrd(fOrden)(eTask).Values)
                                    Select Case eTask
                                        Case Tasks.TipoAccion.ContactAdmin
                                            Call Me.SetContact(Me.buContactAdmin, cnt)

                                        Case Tasks.TipoAccion.ContactBilling
                                            Call Me.SetContact(Me.buContactBilling, cnt)

                                        Case Tasks.TipoAccion.ContactRegistrant
                                            Call Me.SetContact(Me.buContactRegistrant, cnt)

                                        Case Tasks.TipoAccion.ContactTech
                                            Call Me.SetContact(Me.buContactTech, cnt)

                                    End Select
                                Else
                                    Call Me.AddTaskDoDict(dictOrderAndAccions, fOrden, eTask)
                                End If
                            Next

                        Case XmlRpc.TipoCambio.NicHandles
                            If dictOrd(fOrden).ContainsKey(Tasks.TipoAccion.NicHandle) Then
                                Me.chkContactNic.Checked = True
                                ' A role missing from the values falls back to
                                ' ForAll.k_DeleteValue, and each box merges with earlier entries
                                ' through SetValueToControl.
                                Call Me.SetValueToControl(Me.txContactNicAdmin, dictOrd(fOrden)(Tasks.TipoAccion.NicHandle).Values.GetValue("Admin", ForAll.k_DeleteValue))
                                Call Me.SetValueToControl(Me.txContactNicBilling, dictOrd(fOrden)(Tasks.TipoAccion.NicHandle).Values.GetValue("Billing", ForAll.k_DeleteValue))
                                Call Me.SetValueToControl(Me.txContactNicTech, dictOrd(fOrden)(Tasks.TipoAccion.NicHandle).Values.GetValue("Tech", ForAll.k_DeleteValue))
                            Else
                                Call Me.AddTaskDoDict(dictOrderAndAccions, fOrden, Tasks.TipoAccion.NicHandle)
                            End If

                        Case XmlRpc.TipoCambio.Autos
                            If dictOrd(fOrden).ContainsKey(Tasks.TipoAccion.Autos) Then
                                Me.chkAuto.Checked = True
                                ' A missing Auto flag reads as False and so counts for the
                                ' deactivate button.
                                Call Me.SetValueToControl(Me.rbAutoAct, Me.rbAutoDes, dictOrd(fOrden)(Tasks.TipoAccion.Autos).Values.GetValue("Auto", False))
                                ' Years and payment method are read only while the activate button
                                ' is still checked after merging; each such entry overwrites them
                                ' instead of merging.
                                If Me.rbAutoAct.Checked Then
                                    Me.nudAutoAnos.Value = dictOrd(fOrden)(Tasks.TipoAccion.Autos).Values.GetValue("years", 1)
                                    ' The tag pairs the type id with the method id, each
                                    ' defaulting to ForAll.k_DeleteValue.
                                    Me.buAutoPayMethod.Tag = New Serializing.KeyValue(dictOrd(fOrden)(Tasks.TipoAccion.Autos).Values.GetValue("tipoId", ForAll.k_DeleteValue), dictOrd(fOrden)(Tasks.TipoAccion.Autos).Values.GetValue("metodoId", ForAll.k_DeleteValue))
                                End If
                            Else
                                Call Me.AddTaskDoDict(dictOrderAndAccions, fOrden, Tasks.TipoAccion.Autos)
                            End If

                        Case XmlRpc.TipoCambio.Bloqueos 'Lock
                            If dictOrd(fOrden).ContainsKey(Tasks.TipoAccion.Lock) Then
                                Me.chkLock.Checked = True
                                Call Me.SetValueToControl(Me.rbLockAct, Me.rbLockDes, dictOrd(fOrden)(Tasks.TipoAccion.Lock).Values.GetValue("Lock", False))
                            Else
                                Call Me.AddTaskDoDict(dictOrderAndAccions, fOrden, Tasks.TipoAccion.Lock)
                            End If

                        Case XmlRpc.TipoCambio.Whois
                            If dictOrd(fOrden).ContainsKey(Tasks.TipoAccion.Whois) Then
                                Me.chkWhois.Checked = True
                                Call Me.SetValueToControl(Me.rbWhoisAct, Me.rbWhoisDes, dictOrd(fOrden)(Tasks.TipoAccion.Whois).Values.GetValue("Whois", False))
                            Else
                                Call Me.AddTaskDoDict(dictOrderAndAccions, fOrden, Tasks.TipoAccion.Whois)
                            End If

                    End Select

                Else
                    ' The entry has no change in this category at all, so every action of the
                    ' category is recorded as partial.
                    Call Me.AddTaskDoDict(dictOrderAndAccions, fOrden)
                End If
            Next
        Next

        ' Second pass: dictOrderAndAccions now holds every action that some entry lacked. A box
        ' checked by another entry becomes indeterminate, while an unchecked box stays unchecked,
        ' so an action that no entry has stays off.
        For Each eOrden As XmlRpc.TipoCambio In dictOrderAndAccions.Keys
            For Each eTask As Tasks.TipoAccion In dictOrderAndAccions(eOrden)
                Select Case eTask
                    Case Tasks.TipoAccion.DNSReplace
                        If Me.chkDNSSearch.Checked Then
                            Me.chkDNSSearch.CheckState = CheckState.Indeterminate
                            ' Passing Nothing to the merge helper turns a combo that already shows
                            ' text into the mixed text and leaves an empty one empty.
                            Me.SetValueToCombo(Me.cbDNSOld, Nothing)
                            Me.SetValueToCombo(Me.cbDNSNew, Nothing)
                        End If

                    Case Tasks.TipoAccion.DNSServers
                        If Me.chkDNSServers.Checked Then
                            Me.chkDNSServers.CheckState = CheckState.Indeterminate
                            ' Only the text boxes are touched; the other controls in the panel are
                            ' left alone.
                            For Each ctlDNS As Control In flpDNSs.Controls
                                If TypeOf ctlDNS Is TextBox Then
                                    Call Me.SetValueToControl(ctlDNS, Nothing)
                                End If
                            Next
                        End If

                    Case Tasks.TipoAccion.ContactAdmin
                        ' With a contact already stored, merging against an empty contact marks
                        ' its filled fields as mixed; with none stored, the tag stays Nothing.
                        Call Me.SetContact(Me.buContactAdmin, Nothing)

                    Case Tasks.TipoAccion.ContactBilling
                        Call Me.SetContact(Me.buContactBilling, Nothing)

                    Case Tasks.TipoAccion.ContactRegistrant
                        Call Me.SetContact(Me.buContactRegistrant, Nothing)

                    Case Tasks.TipoAccion.ContactTech
                        Call Me.SetContact(Me.buContactTech, Nothing)

                    Case Tasks.TipoAccion.NicHandle
                        If Me.chkContactNic.Checked Then
                            Me.chkContactNic.CheckState = CheckState.Indeterminate
                            Me.SetValueToControl(Me.txContactNicAdmin, Nothing)
                            Me.SetValueToControl(Me.txContactNicBilling, Nothing)
                            Me.SetValueToControl(Me.txContactNicTech, Nothing)
                        End If

                    Case Tasks.TipoAccion.Autos
                        If Me.chkAuto.Checked Then
                            ' Only the check state changes; the radio pair keeps what the merge
                            ' left.
                            Me.chkAuto.CheckState = CheckState.Indeterminate
                        End If

                    Case Tasks.TipoAccion.Lock
                        If Me.chkLock.Checked Then
                            Me.chkLock.CheckState = CheckState.Indeterminate
                        End If

                    Case Tasks.TipoAccion.Whois
                        If Me.chkWhois.Checked Then
                            Me.chkWhois.CheckState = CheckState.Indeterminate
                        End If

                End Select
            Next
        Next

        If colDominios.Count > 0 Then
            scActions.Panel2.Enabled = True

            ' OBTENEMOS SI TODOS LOS SELECCIONADOS SON COMPATIBLES CON "CambiarContacNic"
            Dim iCount As Integer = 0
            ' If the whole search table has fewer ESE rows than there are selected domains, they
            ' cannot all be ESE. Otherwise the ESE rows among the selected domains are counted.
            ' Example: three selected domains of which two are ESE rows give a count of 2, not 3,
            ' and the group is disabled.
            If dtCurrentSearch.Select("tipo_producto='ESE'").Length < colDominios.Count Then
                iCount = 0
            Else
                iCount = dtCurrentSearch.Select(String.Format("dominio IN ('{0}') AND tipo_producto='ESE'", String.Join("','", colDominios.Keys.ToArray))).Length
            End If
            Me.gbContactNic.Enabled = (iCount = colDominios.Count)

            ' OBTENEMOS SI TODOS LOS SELECCIONADOS SON COMPATIBLES CON "VerificarWhois"
            Dim dtMirror As DataTable = ForAll.DH.Conexion.GetTable(String.Format("SELECT dominio FROM {0}t11 WHERE familia='WHO' GROUP BY dominio", ForAll.actLogin.Token), "t11", False)
            ' No table, no rows, or fewer domains than are selected means not every selected
            ' domain can be in it.
            If dtMirror Is Nothing OrElse dtMirror.Rows.Count = 0 OrElse dtMirror.Rows.Count < colDominios.Keys.Count Then
                iCount = 0
            Else
                iCount = dtMirror.Select(String.Format("dominio IN ('{0}')", String.Join("','", colDominios.Keys.ToArray))).Count
            End If
            Me.gbWhois.Enabled = (iCount = colDominios.Count)

            ' OBTENEMOS SI TODOS LOS SELECCIONADOS SON COMPATIBLES CON "Autos" (SI EXISTEN DOMINIOS EN T6)
            iCount = CInt(ForAll.DH.Conexion.GetTable(String.Format("SELECT count(*) FROM {0}t6 AS t6", ForAll.actLogin.Token), "t6", False).Rows(0).Item(0))
            Me.gbAuto.Enabled = (iCount > 0)
        Else
            ' With nothing selected the panel is disabled and the group boxes keep their previous
            ' enabled state, which the check boxes below copy.
            scActions.Panel2.Enabled = False
        End If
        Me.chkContactNic.Enabled = Me.gbContactNic.Enabled
        Me.chkWhois.Enabled = Me.gbWhois.Enabled
        Me.chkAuto.Enabled = Me.gbAuto.Enabled

        ' Deleting tasks is offered only when the selection has pending entries.
        Me.buDelTasks.Enabled = Pendings.Count > 0

        Call CheckEtiquetas(colDominios.Keys.ToList)

        bIgnoreChanges = False
        Call SetCursorDefault()
    End Sub

#Region "Funciones para añadir la tarea en el diccionario 'dictOrderAndAccions'"
    ''' <summary>
    ''' Records every action of every category, one category at a time. An exception while adding a
    ''' category is reported in a message listing the dictionary's numeric category and action
    ''' values, and the loop goes on with the next category. A failure while building that report
    ''' gets its own short message.
    ''' </summary>
    Private Sub AddTaskDoDict(ByRef dict As Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion)))
        For Each fOrden As XmlRpc.TipoCambio In System.Enum.GetValues(GetType(XmlRpc.TipoCambio))
            Try
                Call AddTaskDoDict(dict, fOrden)
            Catch ex As Exception
                Try
                    Dim lstData As New List(Of String)
                    For Each tCambio As XmlRpc.TipoCambio In dict.Keys
                        lstData.Add("TipoCambio: " & CInt(tCambio))
                        For Each tAccion As Tasks.TipoAccion In dict(tCambio)
                            lstData.Add(vbTab & "TipoAccion: " & CInt(tAccion))
                        Next
                    Next
                    MsgBox(String.Format("Contacta con Sytatro: EXCEPCIÓN AÑADINDO AL DICCIONARIO: {0}{1}", vbNewLine, String.Join(vbNewLine, lstData.ToArray)), MsgBoxStyle.Critical)
                Catch exErr As Exception
                    MsgBox("Contacta con Sytatro: Error formando el informe de errores: " & exErr.Message, MsgBoxStyle.Critical)
                End Try
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Maps a category to its actions; a category not listed here adds nothing.
    ''' </summary>
    Private Sub AddTaskDoDict(ByRef dict As Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion)), fOrden As XmlRpc.TipoCambio)
        Select Case fOrden
            Case XmlRpc.TipoCambio.DNSs
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.DNSServers)
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.DNSReplace)
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.DNSDelete)

            Case XmlRpc.TipoCambio.Contactos
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.ContactAdmin)
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.ContactBilling)
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.ContactRegistrant)
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.ContactTech)

            Case XmlRpc.TipoCambio.NicHandles
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.NicHandle)

            Case XmlRpc.TipoCambio.Autos
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.Autos)

            Case XmlRpc.TipoCambio.Bloqueos 'Lock
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.Lock)

            Case XmlRpc.TipoCambio.Whois
                Call Me.AddTaskDoDict(dict, fOrden, Tasks.TipoAccion.Whois)

        End Select
    End Sub

    ''' <summary>
    ''' Creates the category's list on first use and ignores an action already present, so repeated
    ''' calls from many entries leave one copy of each action.
    ''' </summary>
    Private Sub AddTaskDoDict(ByRef dict As Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion)), eKeyOrden As XmlRpc.TipoCambio, eKeyAccion As Tasks.TipoAccion)
        If Not dict.ContainsKey(eKeyOrden) Then
            dict.Add(eKeyOrden, New List(Of Tasks.TipoAccion))
        End If

        If Not dict(eKeyOrden).Contains(eKeyAccion) Then
            dict(eKeyOrden).Add(eKeyAccion)
        End If

    End Sub

#End Region

#Region "Cargar valores sobre controles"
    ''' <summary>
    ''' Merges one entry's value into a text box: an empty box takes the value, an equal one is
    ''' kept, and a different one becomes the mixed text. Example: "A" then "A" stays "A"; "A" then
    ''' "B" shows the mixed text, and once it is shown any later value other than that text keeps
    ''' it.
    ''' </summary>
    Private Sub SetValueToControl(tx As TextBox, strValue As String)
        If Not tx.Text = Nothing AndAlso Not tx.Text = strValue Then strValue = My.Resources.Translates.distintValues
        tx.Text = strValue
    End Sub

    ''' <summary>
    ''' Same merge as the text box overload, applied to the combo's text.
    ''' </summary>
    Private Sub SetValueToCombo(cb As ComboBox, strValue As String)
        If Not cb.Text = Nothing AndAlso Not cb.Text = strValue Then strValue = My.Resources.Translates.distintValues
        cb.Text = strValue
    End Sub

    ''' <summary>
    ''' First buttons of the pairs already marked as mixed in the selection being loaded.
    ''' </summary>
    Private lRbDistintos As New List(Of RadioButton)

    ''' <summary>
    ''' Neither button checked means the domains disagree. A value opposite to the one already
    ''' checked unchecks that button instead of checking its own, and later values leave the pair so.
    ''' </summary>
    Private Sub SetValueToControl(rbTrue As RadioButton, rbFalse As RadioButton, bValue As Boolean)
        If lRbDistintos.Contains(rbTrue) Then Exit Sub
        If bValue Then
            If rbFalse.Checked Then
                rbFalse.Checked = False
                lRbDistintos.Add(rbTrue)
            Else
                rbTrue.Checked = True
            End If
        Else
            If rbTrue.Checked Then
                rbTrue.Checked = False
                lRbDistintos.Add(rbTrue)
            Else
                rbFalse.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares two field values late-bound. Equal values pass through, while unequal ones give the
    ''' mixed text, or TriState.UseDefault for a tri-state field. Example: "A" against "A" returns
    ''' "A"; "A" against "B" returns the mixed text.
    ''' </summary>
    Private Function CheckValue(strOldValue As Object, strNewValue As Object, Optional bIsTriState As Boolean = False) As Object
        If Not strOldValue = strNewValue Then
            If bIsTriState Then
                Return TriState.UseDefault
            Else
                Return My.Resources.Translates.distintValues
            End If
        Else
            Return strNewValue
        End If
    End Function
#End Region

#Region "Para cargar los datos del contacto"
    ''' <summary>
    ''' The admin button's tag, which after a load is the merged admin contact, possibly with mixed
    ''' fields, or Nothing.
    ''' </summary>
    Friend ReadOnly Property AdminContact As Contact
        Get
            Return Me.buContactAdmin.Tag
        End Get
    End Property

    ''' <summary>
    ''' The first contact is stored as the button's tag, and each later contact is merged field by
    ''' field into that stored object. Nothing is merged as an empty contact. The button is
    ''' recolored after every call.
    ''' </summary>
    Private Sub SetContact(buContact As Button, cnt As Contact)
        If buContact.Tag Is Nothing Then
            buContact.Tag = cnt
        Else
            If cnt Is Nothing Then cnt = New Contact
            With DirectCast(buContact.Tag, Contact)
                .Address1 = CheckValue(.Address1, cnt.Address1)
                .City = CheckValue(.City, cnt.City)
                .Country = CheckValue(.Country, cnt.Country)
                .EmailAddress = CheckValue(.EmailAddress, cnt.EmailAddress)
                .Fax = CheckValue(.Fax, cnt.Fax)
                .FirstName = CheckValue(.FirstName, cnt.FirstName)
                .LastName = CheckValue(.LastName, cnt.LastName)
                .OrganizationName = CheckValue(.OrganizationName, cnt.OrganizationName)
                .Identificacion = CheckValue(.Identificacion, cnt.Identificacion)
                .Phone = CheckValue(.Phone, cnt.Phone)
                .PostalCode = CheckValue(.PostalCode, cnt.PostalCode)
                .StateProvince = CheckValue(.StateProvince, cnt.StateProvince)
                ' The only tri-state field, so disagreement gives TriState.UseDefault instead of
                ' the mixed text.
                .CloneAdminData = CheckValue(.CloneAdminData, cnt.CloneAdminData, True)
            End With
        End If
        Call ColorizeContactButton(buContact)
    End Sub

    Private Sub ColorizeContactButton(buContact As Button)
        ' The tests run in order and the first that holds sets the color; the selected color is
        ' left for a tag that passes neither.
        If IsSameAsNothingContact(buContact.Tag) Then
            buContact.BackColor = Color.Transparent
        ElseIf HasDistinctValuesContact(buContact.Tag) Then
            buContact.BackColor = Color.LightCyan
        Else
            buContact.BackColor = ForAll.k_ColorSelected
        End If
    End Sub
#End Region

#Region "Cargar en ListView"
    ''' <summary>
    ''' Any mouse release over the list reloads the panel, as the selection may have changed.
    ''' </summary>
    Private Sub lvResults_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvResults.MouseUp
        Call Me.LoadTasksForSelection()
    End Sub

    Private Sub lvResults_KeyUp(sender As Object, e As KeyEventArgs) Handles lvResults.KeyUp
        ' Releasing Shift or Ctrl alone leaves the selection as it was, so no reload; every other
        ' key release reloads.
        If Not e.KeyCode = Keys.ShiftKey AndAlso Not e.KeyCode = Keys.ControlKey Then
            Call Me.LoadTasksForSelection()
        End If
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Runs on the worker thread and saves the login's pending tasks.
    ''' </summary>
    Private Sub bwSaver_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwSaver.DoWork
        Call WriteLog(My.Resources.Translates.Guardando_acciones_pendentes, False, MsgBoxStyle.Information)
        Call ForAll.actLogin.SavePendingTasks(False)
    End Sub

    ''' <summary>
    ''' After the save, closes the form if a close was requested; that second close passes the first
    ''' test in FormClosing.
    ''' </summary>
    Private Sub bwSaver_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSaver.RunWorkerCompleted
        Call WriteLog(My.Resources.Translates.SE_TERMINARON_DE_guardar_las_acciones_pendientes, False, MsgBoxStyle.Exclamation)
        If bClose Then
            Call Me.Close()
        End If
    End Sub

    Private Sub tcActions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcActions.SelectedIndexChanged
        ' A tab change during a running save starts no second save.
        If Not bwSaver.IsBusy Then
            bwSaver.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Closing is cancelled first. With the saver busy, Yes lets the form close now, and No
    ''' hides it so RunWorkerCompleted closes it once saving ends, or closes it if saving has ended.
    ''' With the saver idle, a save is started and the form hidden. The close that follows the end
    ''' of the save goes through.
    ''' </summary>
    Private Sub frmActionsWithInfo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' bClose is set only below, so the first close always reaches the save logic; once it is
        ' set, a close with the saver idle goes through.
        If bClose AndAlso Not bwSaver.IsBusy Then Exit Sub
        e.Cancel = True
        bClose = True
        If bwSaver.IsBusy Then
            If MsgBox(My.Resources.Translates.La_pantalla_se_cerrara_Guardar, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' Asks the worker to stop; the close then proceeds at once.
                bwSaver.CancelAsync()
                e.Cancel = False
            ElseIf bwSaver.IsBusy Then
                Me.Hide()
            Else
                ' The save ended while the question was open, so the close goes through.
                e.Cancel = False
            End If
        Else
            ' Hidden rather than closed; RunWorkerCompleted issues the close once saving ends.
            Me.bwSaver.RunWorkerAsync()
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Works through lItemsToCheck, one index per pass, while items are loading or indexes remain.
    ''' It stops early, clearing the list, once the login has no pending tasks and no rows.
    ''' </summary>
    Private Sub bwLoader_DoWork(sender As Object, e As DoWorkEventArgs) Handles bwLoader.DoWork
        Do While bLoadingItems OrElse (Not bLoadingItems AndAlso lItemsToCheck IsNot Nothing AndAlso lItemsToCheck.Count > 0)
            If lItemsToCheck.Count > 0 Then
                Dim iValue As Integer = lItemsToCheck.Item(0)
                Call ToChangeBackColorListViewItem(iValue)
                ' Removal is by value, so the first copy of that index goes, which is the one just
                ' read unless the list changed meanwhile.
                If lItemsToCheck.Count > 0 Then lItemsToCheck.Remove(iValue)
            End If
            If ForAll.actLogin.GetPendingTasks().Count = 0 AndAlso Not ForAll.actLogin.HasRows Then
                lItemsToCheck.Clear()
                Exit Sub
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Callable from any thread. Off the UI thread the update goes through lvResults.Invoke with
    ''' the dlgToListViewItem delegate, which blocks until the UI thread has run it. Any exception
    ''' only writes a console line, and the caller drops the index anyway.
    ''' </summary>
    Public Sub ToChangeBackColorListViewItem(i As Integer)
        Try
            If lvResults.InvokeRequired Then
                lvResults.Invoke(dlgToListViewItem, New Object() {i})
            Else
                ChangeBackColorListViewItem(i)
            End If
        Catch ex As Exception
            Console.WriteLine("OUTRO TIMEOUT")
        End Try
    End Sub

    Private Sub ChangeBackColorListViewItem(i As Integer)
        ' Indexes past the current item count are ignored.
        If i >= lvResults.Items.Count Then Exit Sub

        Dim item As ListViewItem = lvResults.Items.Item(i)
        ' Only sets the color; an item without tasks keeps whatever color it has.
        If ForAll.actLogin.HasTasks(item.Text) Then item.BackColor = ForAll.k_ColorSelected
    End Sub

End Class
