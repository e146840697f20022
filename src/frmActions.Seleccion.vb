' Loads the pending tasks of the domains selected in lvResults into the action controls, so each
' control shows either the value the selected domains share or the mixed-values mark.
' LoadTasksForSelection gets the selected pendings from GetValuesSelected and walks every change
' type in enum order, filling controls through the SetValueToControl, SetValueToCombo and
' SetContact helpers, which turn a second, differing value into the mixed mark. It also collects
' in a dictionary each action that some entry lacks, and a second pass over that dictionary makes
' those checkboxes indeterminate. It then enables the option groups from the current search table
' and two token-prefixed queries. The rest handles list keys (copy, select all) and the bwSaver
' background save, which a tab change starts and which a form close waits for, with bClose shared
' between the closing handler and the save's completion handler.
Imports solviLia.XmlRpc
Imports solviLia.Tasks

Partial Public Class frmActions
    Inherits Form

    Private Sub LoadTasksForSelection()
        SetCursorWait(Nothing)
        ' Stays True while the controls are filled, and is set back to False only in the last
        ' steps of this method.
        bIgnoreChanges = True
        RestartControls()
        ' Emptied so that radio pairs marked mixed by the previous selection do not block values
        ' for this one, since SetValueToControl exits early for any pair in this list.
        lRbDistintos.Clear()

        ' Each value maps a change type to its actions and their Pending, one entry per item of
        ' the selection, as the loops below read it.
        Dim pendingsSelected As New Tasks.Pendings
        ' Per change type, the actions that at least one entry lacks; the loop below adds to it
        ' through AddTaskDoDict, and the second loop uses it to mark those controls as not shared
        ' by all domains.
        Dim dictTiposCambio_TiposAccion As New Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion))
        ' Zero until the first DNSServers entry has been read; after each such entry it holds the
        ' number of DNS rows, taken as half the controls in flpDNSs.
        Dim intCountFilasDNS As Integer
        Dim dictDomainsResults As New Dictionary(Of String, List(Of ListViewItem))

        'Devolvemos los datos para aplionar a la selección: Copiamos las listas para no perder las selecionadas
        GetValuesSelected(pendingsSelected, dictTiposCambio_TiposAccion, dictDomainsResults)
        intCountFilasDNS = 0
        'MODIFICANDO DNSs
        Dim bMasDominiosThanDns As Boolean = False

        'CARGAMOS LAS TAREAS PENDIENTES

        'Establecer TODAS las tareas pendientes encontradas en las pantallas
        For Each tp As Dictionary(Of XmlRpc.TipoCambio, Dictionary(Of Tasks.TipoAccion, Tasks.Pending)) In pendingsSelected.Values

            'para mantener un orden de cro, hago un iterador sobre un enumerable y no sobre la litsta de pendientes
            For Each eTipoCambio As XmlRpc.TipoCambio In [Enum].GetValues(GetType(XmlRpc.TipoCambio))

                'Si este tipo de cambio SI tiene tareas pendientes
                If tp.ContainsKey(eTipoCambio) Then
                    Select Case eTipoCambio
                        Case TipoCambio.DNSs
                            ' Only the actions in ForAll.ColActionsDNSs are checked; each one this
                            ' entry lacks goes into the dictionary.
                            For Each eTipoAccion As Tasks.TipoAccion In ForAll.ColActionsDNSs
                                If tp(eTipoCambio).ContainsKey(eTipoAccion) Then
                                    Select Case eTipoAccion
                                        Case Tasks.TipoAccion.DNSReplace
                                            chkDNSSearch.Checked = True
                                            ' Only the first KeyValue is used: its Key goes to the
                                            ' old-server combo and its Value to the new one.
                                            If Not tp(eTipoCambio)(eTipoAccion).Values Is Nothing Then
                                                SetValueToCombo(cbDNSOld, tp(eTipoCambio)(eTipoAccion).Values(0).Key)
                                                SetValueToCombo(cbDNSNew, tp(eTipoCambio)(eTipoAccion).Values(0).Value)
                                            End If

                                        Case Tasks.TipoAccion.DNSServers
                                            If Not tp(eTipoCambio)(eTipoAccion).Values Is Nothing Then
                                                chkDNSServers.Checked = True
                                                Dim n As Integer = 1
                                                For Each kvp As Serializing.KeyValue In tp(eTipoCambio)(eTipoAccion).Values
                                                    ' Trace: the first entry has 3 servers and 1 row, so
                                                    ' rows are added after the first and second values,
                                                    ' and the count becomes 3. A second entry with 4
                                                    ' servers writes values 1 to 3 through
                                                    ' SetValueToControl, adds a fourth row after value
                                                    ' 3, then finds 3 < 4 rows and writes the mixed
                                                    ' mark, since only some domains have that row.
                                                    If intCountFilasDNS = 0 _
                                                        Or intCountFilasDNS >= flpDNSs.Controls.Count / 2 _
                                                    Then
                                                        ' The text box is found by name: "txDNSChange"
                                                        ' followed by the key from its fourth character on.
                                                        SetValueToControl(DirectCast(flpDNSs.Controls("txDNSChange" & kvp.Key.Substring(3)), TextBox), kvp.Value)
                                                    Else
                                                        'Dominios con distintos valores en ese DNS
                                                        SetValueToControl(DirectCast(flpDNSs.Controls("txDNSChange" & kvp.Key.Substring(3)), TextBox), My.Resources.Translates.distintValues)
                                                    End If
                                                    ' A row is added only when more values remain and
                                                    ' every existing row is already used, so the next
                                                    ' value has a box to go into.
                                                    If n < tp(eTipoCambio)(eTipoAccion).Values.Count AndAlso
                                                        (flpDNSs.Controls.Count / 2) <= n Then
                                                        buDNSAdd_Click(Nothing, Nothing)
                                                    End If
                                                    n += 1

                                                Next 'dnss
                                                ' The count is stored after the entry, so the next
                                                ' entry can tell its original rows from the ones it
                                                ' adds itself.
                                                intCountFilasDNS = flpDNSs.Controls.Count / 2

                                            End If

                                        ' Delete carries no values; only its checkbox is set.
                                        Case Tasks.TipoAccion.DNSDelete
                                            chkDNSDel.Checked = True

                                        Case Else
                                            'No sý hace nada en esta ocasión
                                    End Select 'tipo de acción
                                Else
                                    ' This entry has no task for the action, so the action is not
                                    ' shared by the whole selection.
                                    AddTaskDoDict(dictTiposCambio_TiposAccion, eTipoCambio, eTipoAccion)
                                End If
                            Next 'tipo de cambio

                        Case TipoCambio.Contactos
                            'Para mantener un ordne a la hora de marcar-desmarcar dominios tacrgados caBI
                            'el el botón del contacto le guardo el contact recuperaod d el diccionsaio d pendings 
                            Dim oContact As Contact
                            For Each eTipoAccion As Tasks.TipoAccion In ForAll.colActionsContacts
                                If tp(eTipoCambio).ContainsKey(eTipoAccion) Then
                                    ' The contact is built before the Select, then merged into the
                                    ' matching button's Tag by SetContact.
                                    oContact = GetContactFromValues(eTipoAccion, tp(eTipoCambio)(eTipoAccion).Values)
                                    Select Case eTipoAccion
                                        Case Tasks.TipoAccion.ContactAdmin
                                            SetContact(buContactAdmin, oContact)

                                        Case Tasks.TipoAccion.ContactBilling
                                            SetContact(buContactBilling, oContact)

                                        Case Tasks.TipoAccion.ContactRegistrant
                                            SetContact(buContactRegistrant, oContact)

                                        Case Tasks.TipoAccion.ContactTech
                                            SetContact(buContactTech, oContact)
                                        Case Else
                                            'No sý hace nada en esta ocasión
                                    End Select
                                Else
                                    AddTaskDoDict(dictTiposCambio_TiposAccion, eTipoCambio, eTipoAccion)
                                End If
                            Next 'tipo de acción


                        Case TipoCambio.NicHandles
                            If tp(eTipoCambio).ContainsKey(Tasks.TipoAccion.NicHandle) Then
                                chkContactNic.Checked = True
                                ' The Admin, Billing and Tech boxes are each merged with the
                                ' values earlier entries left there.
                                SetValueToControl(txContactNicAdmin, tp(eTipoCambio)(Tasks.TipoAccion.NicHandle).Values.GetValue("Admin", ForAll.k_DeleteValue))
                                SetValueToControl(txContactNicBilling, tp(eTipoCambio)(Tasks.TipoAccion.NicHandle).Values.GetValue("Billing", ForAll.k_DeleteValue))
                                SetValueToControl(txContactNicTech, tp(eTipoCambio)(Tasks.TipoAccion.NicHandle).Values.GetValue("Tech", ForAll.k_DeleteValue))
                            Else
                                AddTaskDoDict(dictTiposCambio_TiposAccion, eTipoCambio, Tasks.TipoAccion.NicHandle)
                            End If

                        Case TipoCambio.Autos
                            If tp(eTipoCambio).ContainsKey(Tasks.TipoAccion.Autos) Then
                                chkAuto.Checked = True
                                ' With both values seen across entries the radio pair ends with
                                ' neither button checked, so the years and the payment method
                                ' below are then not read.
                                SetValueToControl(rbAutoAct, rbAutoDes, tp(eTipoCambio)(Tasks.TipoAccion.Autos).Values.GetValue("Auto", False))
                                If rbAutoAct.Checked Then
                                    nudAutoAnos.Value = tp(eTipoCambio)(Tasks.TipoAccion.Autos).Values.GetValue("years", 1)
                                    ' The Tag is replaced by each entry read with Auto on, so the
                                    ' last such entry sets it, and nudAutoAnos likewise.
                                    buAutoPayMethod.Tag = New Serializing.KeyValue(tp(eTipoCambio)(Tasks.TipoAccion.Autos).Values.GetValue("tipoId", ForAll.k_DeleteValue), tp(eTipoCambio)(Tasks.TipoAccion.Autos).Values.GetValue("metodoId", ForAll.k_DeleteValue))
                                End If
                            Else
                                AddTaskDoDict(dictTiposCambio_TiposAccion, eTipoCambio, Tasks.TipoAccion.Autos)
                            End If

                        Case TipoCambio.Bloqueos
                            If tp(eTipoCambio).ContainsKey(Tasks.TipoAccion.Lock) Then
                                chkLock.Checked = True
                                SetValueToControl(rbLockAct, rbLockDes, tp(eTipoCambio)(Tasks.TipoAccion.Lock).Values.GetValue("Lock", False))
                            Else
                                AddTaskDoDict(dictTiposCambio_TiposAccion, eTipoCambio, Tasks.TipoAccion.Lock)
                            End If

                        Case TipoCambio.Whois
                            If tp(eTipoCambio).ContainsKey(Tasks.TipoAccion.Whois) Then
                                chkWhois.Checked = True
                                SetValueToControl(rbWhoisAct, rbWhoisDes, tp(eTipoCambio)(Tasks.TipoAccion.Whois).Values.GetValue("Whois", False))
                            Else
                                AddTaskDoDict(dictTiposCambio_TiposAccion, eTipoCambio, Tasks.TipoAccion.Whois)
                            End If

                        Case Else
                    End Select 'Tipo de cambio tareas pendientes
                Else
                    ' The entry has nothing for this change type, so every action of the type is
                    ' recorded as missing.
                    AddTaskDoDict(dictTiposCambio_TiposAccion, eTipoCambio)

                End If 'Si tiene tareas pendientes en este tipo de cambio
            Next 'todos los posibles tipos de cambio
        Next 'todas las tareas pendientes

        'Añadir al Diccioanrio de TareasPendientes AÚN POR HACER las tareas de estonse CUMPLE la condición para el
        Dim oTipoCambio As XmlRpc.TipoCambio
        ' Runs after every entry is read, so a checkbox set by one domain becomes indeterminate if
        ' any other selected domain lacks that action.
        For Each oTipoCambio In dictTiposCambio_TiposAccion.Keys
            For Each oTipoAccion In dictTiposCambio_TiposAccion(oTipoCambio)
                Select Case oTipoAccion
                    Case Tasks.TipoAccion.DNSReplace
                        If chkDNSSearch.Checked Then
                            chkDNSSearch.CheckState = CheckState.Indeterminate
                            ' Passing Nothing to a combo that holds text makes SetValueToCombo
                            ' write the mixed mark, since a non-empty text differs from Nothing;
                            ' an empty combo stays empty.
                            SetValueToCombo(cbDNSOld, Nothing)
                            SetValueToCombo(cbDNSNew, Nothing)
                        End If
                    Case Tasks.TipoAccion.DNSServers
                        If chkDNSServers.Checked Then
                            chkDNSServers.CheckState = CheckState.Indeterminate
                            ' Only the text boxes in the panel are changed; each one holding a
                            ' value turns to the mixed mark.
                            For Each oControlOrdenDNSs As Control In flpDNSs.Controls
                                If TypeOf oControlOrdenDNSs Is TextBox Then
                                    SetValueToControl(DirectCast(oControlOrdenDNSs, TextBox), Nothing)
                                End If
                            Next
                        End If

                    Case Tasks.TipoAccion.ContactAdmin
                        ' Merging with no contact: a button without a Tag keeps none, and one with
                        ' a Tag is merged with an empty contact, so its filled fields become
                        ' mixed.
                        SetContact(buContactAdmin, Nothing)

                    Case Tasks.TipoAccion.ContactBilling
                        SetContact(buContactBilling, Nothing)

                    Case Tasks.TipoAccion.ContactRegistrant
                        SetContact(buContactRegistrant, Nothing)

                    Case Tasks.TipoAccion.ContactTech
                        SetContact(buContactTech, Nothing)

                    Case Tasks.TipoAccion.NicHandle
                        If chkContactNic.Checked Then
                            chkContactNic.CheckState = CheckState.Indeterminate
                            SetValueToControl(txContactNicAdmin, Nothing)
                            SetValueToControl(txContactNicBilling, Nothing)
                            SetValueToControl(txContactNicTech, Nothing)
                        End If

                    Case Tasks.TipoAccion.Autos
                        ' Only the checkbox changes; the radio buttons keep what the entries set.
                        If chkAuto.Checked Then chkAuto.CheckState = CheckState.Indeterminate

                    Case Tasks.TipoAccion.Lock
                        If chkLock.Checked Then chkLock.CheckState = CheckState.Indeterminate

                    Case Tasks.TipoAccion.Whois
                        If chkWhois.Checked Then chkWhois.CheckState = CheckState.Indeterminate
                End Select
            Next
        Next

        If dictDomainsResults.Count > 0 Then
            ' The action panel is only usable with at least one domain selected.
            scActions.Panel2.Enabled = True

            'Activar funcionalidades en base a  lo elegido en el listview
            Dim intEseCountDominios_Total = 0

            'contact nic
            'Desactivamos el boton de contactos, whois y auto si es una ESE
            If dtCurrentSearch.Select("tipo_producto='ESE'").Count < dictDomainsResults.Count Then
                ' With fewer ESE rows in the search than selected domains, not every selected
                ' domain can be ESE, so the query is skipped and the count is zero.
                intEseCountDominios_Total = 0
            Else
                intEseCountDominios_Total = dtCurrentSearch.Select(String.Format("dominio IN ('{0}') AND tipo_producto='ESE'", String.Join("','", dictDomainsResults.Keys.ToArray()))).Count
            End If
            ' The NIC group is enabled only when every selected domain is ESE; e.g. 3 selected
            ' with 2 ESE rows in the search gives 0, so it is disabled.
            gbContactNic.Enabled = (intEseCountDominios_Total = dictDomainsResults.Count)


            'whois: miramos en la tabla t11
            Dim dt As DataTable = ForAll.DH.Conexion.GetTable(String.Format("SELECT dominio FROM {0}t11 WHERE familia='WHO' GROUP BY dominio", ForAll.actLogin.Token), "t11", False)
            ' Fewer WHO domains than selected domains, or none, gives zero at once; otherwise only
            ' the selected domains found in the result are counted.
            If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse dt.Rows.Count < dictDomainsResults.Keys.Count Then
                intEseCountDominios_Total = 0
            Else
                intEseCountDominios_Total = dt.Select(String.Format("dominio IN ('{0}')", String.Join("','", dictDomainsResults.Keys.ToArray()))).Count
            End If
            ' Whois is enabled only when every selected domain has a WHO row in the token-prefixed
            ' t11 table.
            gbWhois.Enabled = (intEseCountDominios_Total = dictDomainsResults.Count)

            'Autoxxx
            intEseCountDominios_Total = ForAll.DH.Conexion.GetTable(String.Format("SELECT count(*) FROM {0}t6 AS t6", ForAll.actLogin.Token), "t6", False).Rows(0).Item(0)
            ' Depends only on whether the token-prefixed t6 table has any row, not on which
            ' domains are selected.
            gbAuto.Enabled = (intEseCountDominios_Total > 0)

        Else
            ' With an empty selection the group boxes keep their previous Enabled state, which the
            ' checkboxes below copy.
            scActions.Panel2.Enabled = False
        End If

        ' Each checkbox follows its group box, so a disabled group cannot be ticked.
        chkContactNic.Enabled = gbContactNic.Enabled
        chkWhois.Enabled = gbWhois.Enabled
        chkAuto.Enabled = gbAuto.Enabled

        ' Delete is offered only when the selection has pending tasks.
        buDelTasks.Enabled = (pendingsSelected.Count > 0)

        CheckEtiquetas(dictDomainsResults.Keys.ToList)

        bIgnoreChanges = False
        SetCursorDefault()
    End Sub

    ''' <summary>
    ''' Adds every action of every change type; an exception for one type shows the dictionary as it
    ''' stands and moves on to the next type.
    ''' </summary>
    Private Sub AddTaskDoDict(ByRef dict As Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion)))
        'Usando para rellenar el diccionario de tareas pendientes de aplicar explosionando todas las posibles tareas para el resto de ellas donde no se encontraron

        For Each eTipoCambio As XmlRpc.TipoCambio In [Enum].GetValues(GetType(XmlRpc.TipoCambio))
            Try
                AddTaskDoDict(dict, eTipoCambio)

            Catch ex As Exception
                Try
                    ' The report lists each change type followed by its actions, each action line
                    ' indented with a tab.
                    Dim ret As New List(Of String)
                    For Each eTipoCambio_Clave As XmlRpc.TipoCambio In dict.Keys
                        ret.Add("TipoCambio: " & eTipoCambio_Clave)
                        For Each eTipoAccion_Clave As Tasks.TipoAccion In dict(eTipoCambio_Clave)
                            ret.Add("" & vbTab & "TipoAccion: " & eTipoAccion_Clave)
                        Next
                    Next
                    MsgBox(String.Format("Contacta con Sytatro: EXCEPCIÓN AÑADINDO AL DICCIONARIO: " & vbCrLf & "{0}", String.Join(vbCrLf, ret.ToArray)), MsgBoxStyle.Critical)

                Catch exL As Exception
                    ' A failure while building the report is shown in its own message, so the loop
                    ' still goes on.
                    MsgBox("Contacta con Sytatro: Error formando el informe de errores: " & exL.Message, MsgBoxStyle.Critical)
                End Try
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Maps each change type to its fixed set of actions, in the same order the first loop reads
    ''' them; a type not listed here adds nothing.
    ''' </summary>
    Private Sub AddTaskDoDict(ByRef dict As Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion)), ByVal eKeyOrden As XmlRpc.TipoCambio)

        Select Case eKeyOrden
            Case XmlRpc.TipoCambio.DNSs
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.DNSServers)
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.DNSReplace)
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.DNSDelete)

            Case XmlRpc.TipoCambio.Contactos
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.ContactAdmin)
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.ContactBilling)
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.ContactRegistrant)
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.ContactTech)

            Case XmlRpc.TipoCambio.NicHandles
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.NicHandle)

            Case XmlRpc.TipoCambio.Autos
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.Autos)

            Case XmlRpc.TipoCambio.Bloqueos
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.Lock)

            Case XmlRpc.TipoCambio.Whois
                AddTaskDoDict(dict, eKeyOrden, Tasks.TipoAccion.Whois)

        End Select
    End Sub

    ''' <summary>
    ''' Creates the list for a change type on first use, and never adds the same action twice.
    ''' </summary>
    Private Sub AddTaskDoDict(ByRef dict As Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion)), ByVal eKeyOrden As XmlRpc.TipoCambio, ByVal eKeyAccion As Tasks.TipoAccion)
        If Not dict.ContainsKey(eKeyOrden) Then dict.Add(eKeyOrden, New List(Of Tasks.TipoAccion))
        If Not dict(eKeyOrden).Contains(eKeyAccion) Then dict(eKeyOrden).Add(eKeyAccion)
    End Sub

    ''' <summary>
    ''' The first value fills an empty box, and an equal value leaves it as it is. A different value
    ''' writes the mixed mark, and every later value differs from that mark, so it stays. E.g. "a",
    ''' "a", "b" gives "a", "a", then the mark.
    ''' </summary>
    Private Sub SetValueToControl(ByVal tx As TextBox, ByVal strValue As String)
        If tx.Text <> Nothing AndAlso tx.Text <> strValue Then
            strValue = My.Resources.Translates.distintValues
        End If

        tx.Text = strValue
    End Sub

    ''' <summary>
    ''' Same merge rule as the text box overload, applied to the combo's text.
    ''' </summary>
    Private Sub SetValueToCombo(ByVal cb As ComboBox, ByVal strValue As String)
        If cb.Text <> Nothing AndAlso cb.Text <> strValue Then
            strValue = My.Resources.Translates.distintValues
        End If

        cb.Text = strValue
    End Sub

    ''' <summary>
    ''' First buttons of the pairs already marked as mixed in the selection being loaded.
    ''' </summary>
    Private lRbDistintos As New List(Of RadioButton)

    ''' <summary>
    ''' With both buttons unchecked, the first value checks the matching button. A later opposite
    ''' value unchecks the button that is checked, so neither shows, which marks the domains as
    ''' mixed, and later values leave the pair so.
    ''' </summary>
    Private Sub SetValueToControl(ByVal rbTrue As RadioButton, ByVal rbFalse As RadioButton, ByVal bValue As Boolean)
        ' The list is emptied at the start of each LoadTasksForSelection, so a pair is frozen only
        ' for the selection being loaded; rbTrue stands for its pair.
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
    ''' Compares as Object, so both strings and TriState values pass through. "Madrid" against
    ''' "Madrid" returns "Madrid", while "Madrid" against "Bilbao" returns the mixed mark, or
    ''' TriState.UseDefault when bIsTriState is set.
    ''' </summary>
    Private Function CheckValue(ByVal strOldValue As Object, ByVal strNewValue As Object, Optional ByVal bIsTriState As Boolean = False) As Object
        'Si tiene valor, que lo actualizados las
        If strOldValue <> strNewValue Then
            If bIsTriState Then
                Return TriState.UseDefault
            Else
                Return My.Resources.Translates.distintValues
            End If
        End If
        Return strNewValue
    End Function

    Friend ReadOnly Property AdminContact As Contact
        Get
            ' May be a merged contact whose fields hold the mixed mark instead of real data.
            Return buContactAdmin.Tag
        End Get
    End Property
    ''' <summary>
    ''' The first contact is stored in the button's Tag as it comes; each later one is compared
    ''' field by field with the Tag's contact, and any field that differs gets the mixed value.
    ''' </summary>
    Private Sub SetContact(ByVal buContact As Button, ByVal cnt As Contact)
        ' Si es un nuevo contacto (el no venía de antes informado)o no hay antes, no posteriro (tiene que borrar los datos)
        If buContact.Tag Is Nothing Then
            buContact.Tag = cnt
        Else
            ' A domain with no contact is compared as an empty contact, so fields the others
            ' filled become mixed.
            If cnt Is Nothing Then cnt = New Contact

            'Buscamos datos distintos para en Address informar de ello
            Dim c As Contact = DirectCast(buContact.Tag, Contact)

            c.Address1 = CheckValue(c.Address1, cnt.Address1)
            c.City = CheckValue(c.City, cnt.City)
            c.Country = CheckValue(c.Country, cnt.Country)
            c.EmailAddress = CheckValue(c.EmailAddress, cnt.EmailAddress)
            c.Fax = CheckValue(c.Fax, cnt.Fax)
            c.FirstName = CheckValue(c.FirstName, cnt.FirstName)
            c.LastName = CheckValue(c.LastName, cnt.LastName)
            c.OrganizationName = CheckValue(c.OrganizationName, cnt.OrganizationName)
            c.Identificacion = CheckValue(c.Identificacion, cnt.Identificacion)
            c.Phone = CheckValue(c.Phone, cnt.Phone)
            c.PostalCode = CheckValue(c.PostalCode, cnt.PostalCode)
            c.StateProvince = CheckValue(c.StateProvince, cnt.StateProvince)
            ' CloneAdminData uses the tri-state rule, so a difference becomes TriState.UseDefault
            ' rather than text.
            c.CloneAdminData = CheckValue(c.CloneAdminData, cnt.CloneAdminData, True)
        End If

        'añadimos un color al boton si esta relleno
        ColorizeContactButton(buContact)
    End Sub

    ''' <summary>
    ''' The checks run in order: an empty contact gives transparent, mixed fields give light cyan,
    ''' and anything else gives the selected color.
    ''' </summary>
    Private Sub ColorizeContactButton(ByVal buContact As Button)
        If IsSameAsNothingContact(buContact.Tag) Then
            buContact.BackColor = Color.Transparent
        ElseIf HasDistinctValuesContact(buContact.Tag) Then
            buContact.BackColor = Color.LightCyan
        Else
            buContact.BackColor = ForAll.k_ColorSelected
        End If
    End Sub

    Private Sub lvResults_MouseUp(sender As Object, e As MouseEventArgs) Handles lvResults.MouseUp
        ' Every mouse release on the list reloads the controls for the selection as it stands now.
        LoadTasksForSelection()
    End Sub

    Private Sub lvResults_KeyUp(sender As Object, e As KeyEventArgs) Handles lvResults.KeyUp
        ' Releasing Shift or Ctrl alone does not reload; every other key does, including the C and
        ' E of the shortcuts below.
        If e.KeyCode <> Keys.ShiftKey AndAlso e.KeyCode <> Keys.ControlKey Then
            LoadTasksForSelection()
        End If

        ' e.Control is true when Ctrl is held as the other key is released.
        If e.Control Then
            SetCursorWait(Nothing)
            Try
                ' Copies a header line plus one tab-separated line per selected row, joined by
                ' CRLF.
                If e.KeyCode = Keys.C AndAlso lvResults.SelectedItems.Count > 0 Then
                    Dim strContent As String = Nothing
                    Dim ret As New List(Of String)
                    For Each columna As ColumnHeader In lvResults.Columns
                        ret.Add(columna.Text)
                    Next
                    strContent = String.Join(vbTab, ret.ToArray)

                    For Each oItem As ListViewItem In lvResults.SelectedItems
                        ret.Clear()
                        For Each oSubItem As ListViewItem.ListViewSubItem In oItem.SubItems
                            ret.Add(oSubItem.Text)
                        Next
                        strContent &= vbCrLf & String.Join(vbTab, ret.ToArray)
                    Next
                    My.Computer.Clipboard.SetText(strContent)

                ElseIf e.KeyCode = Keys.E AndAlso lvResults.Items.Count > 0 Then
                    ' Selecting every item between BeginUpdate and EndUpdate repaints the list
                    ' once, not once per item.
                    lvResults.BeginUpdate()
                    For Each item As ListViewItem In lvResults.Items
                        item.Selected = True
                    Next
                    lvResults.EndUpdate()
                End If
            Catch ex As Exception
                ' A copy or selection that fails (the clipboard busy) is told, and the list paints
                ' again.
                lvResults.EndUpdate()
                MsgBox(My.Resources.Translates.Error_simple & " " & ex.Message, MsgBoxStyle.Critical)
            End Try
            SetCursorDefault()
        End If
    End Sub

    Private Sub bwSaver_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwSaver.DoWork
        ' Runs on the worker's thread; only the log line and the save happen there.
        WriteLog(My.Resources.Translates.Guardando_acciones_pendentes, False, MsgBoxStyle.Information)
        ForAll.actLogin.SavePendingTasks(False)
    End Sub

    Private Sub bwSaver_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSaver.RunWorkerCompleted
        ' If a close is pending, the form closes now; bwSaver is no longer busy, so FormClosing
        ' lets it through.
        WriteLog(My.Resources.Translates.SE_TERMINARON_DE_guardar_las_acciones_pendientes, False, MsgBoxStyle.Exclamation)

        If bClose Then
            Me.Close()
        End If
    End Sub

    Private Sub tcActions_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tcActions.SelectedIndexChanged
        ' A tab change during a running save starts no second one.
        If Not bwSaver.IsBusy Then bwSaver.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' A close is cancelled here first. When no save is running, it starts one and hides the
    ''' form. The close that follows the end of that save goes through.
    ''' </summary>
    Private Sub frmActions_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Trace: the first close has bClose False, so it is cancelled, bClose is set, a save
        ' starts and the form hides. When the save ends, the completion handler calls Close again,
        ' which this line lets through.
        If bClose AndAlso Not bwSaver.IsBusy Then Exit Sub
        e.Cancel = True
        bClose = True

        If bwSaver.IsBusy Then
            ' Yes only requests cancellation, then lets the form close. No hides it while the save runs.
            If MsgBox(My.Resources.Translates.La_pantalla_se_cerrara_Guardar, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                bwSaver.CancelAsync()
                e.Cancel = False
            ElseIf bwSaver.IsBusy Then
                ' bClose is already True, so the completion handler closes the hidden form once
                ' the save ends.
                Me.Hide()
            Else
                ' The save ended while the question was open, so the close goes through.
                e.Cancel = False
            End If
        Else
            ' Starts the save whose completion performs the real close.
            bwSaver.RunWorkerAsync()
            Me.Hide()
        End If

    End Sub

End Class
