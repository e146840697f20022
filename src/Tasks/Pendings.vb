' Keeps pending changes per domain in three levels: domain, then change type (TipoCambio), then
' action (TipoAccion), holding one Pending. ChangedState is raised when entries are added, saved,
' completed or canceled. Callers add pendings and persist them with SaveAll. ExecuteAll turns each
' change type of each domain into one ToExecute job for the executor agent, building its values
' from the DNS, contact or single-action pendings. Removal walks upward, dropping emptied action
' and change-type levels and then the domain. Every member reaches the nested dictionary through
' the dict property, which holds a mutex while it reads or replaces the reference.
Imports solviLia.XmlRpc
Imports solviLia.DB
Imports System.Threading

Namespace Tasks
    Public Class Pendings
        ''' <summary>
        ''' Carries the new state (Added, Saved, Completed or Canceled) and the domain it concerns.
        ''' </summary>
        Public Event ChangedState(ByVal eState As State, ByVal strDomain As String)

        ''' <summary>
        ''' Dictionary keys are unique, so there is at most one Pending for each domain, change type
        ''' and action.
        ''' </summary>
        Private dictLocked As New Dictionary(Of String, Dictionary(Of TipoCambio, Dictionary(Of TipoAccion, Pending)))
        Private mDict As New Mutex()
        ''' <summary>
        ''' The Finally block releases the mutex after the return value is taken. If the lock call
        ''' throws, the getter yields Nothing.
        ''' </summary>
        Private Property dict As Dictionary(Of String, Dictionary(Of TipoCambio, Dictionary(Of TipoAccion, Pending)))
            Get
                Try
                    Utils.MutexLock(mDict, "Access to dict")
                    Return dictLocked
                Catch ex As Exception
                    Return Nothing
                Finally
                    Utils.MutexUnlock(mDict, "Access to dict")
                End Try
            End Get
            Set(value As Dictionary(Of String, Dictionary(Of TipoCambio, Dictionary(Of TipoAccion, Pending))))
                Utils.MutexLock(mDict, "Access to dict")
                dictLocked = value
                Utils.MutexUnlock(mDict, "Access to dict")

            End Set
        End Property

        ''' <summary>
        ''' Adds a whole domain subtree in one step. Dictionary.Add throws when the domain key
        ''' already exists. In that case no Added event fires, and a critical message box lists the
        ''' domain, each change type, each action and its IdSaved instead.
        ''' </summary>
        Public Sub Add(ByVal strDomain As String, ByVal newDict As Dictionary(Of TipoCambio, Dictionary(Of TipoAccion, Pending)))
            Try
                dict.Add(strDomain, newDict)
                RaiseEvent ChangedState(State.Added, strDomain)
            Catch ex As Exception
                ' Guards the report itself. For example, a Nothing newDict fails while its keys
                ' are listed, and the second message box shows that error.
                Try
                    Dim aListado As New List(Of String)
                    aListado.Add("Dominio: " & strDomain)
                    For Each keyOrden As TipoCambio In newDict.Keys
                        aListado.Add("TipoCambio: " & keyOrden)
                        For Each keyAccion As TipoAccion In newDict(keyOrden).Keys
                            aListado.Add(vbTab & "TipoAccion: " & keyAccion)
                            aListado.Add(vbTab & "IdSaved da task: " & newDict(keyOrden)(keyAccion).IdSaved)
                        Next
                    Next
                    MsgBox(String.Format("Contacta con Sytatro: EXCEPCIÓN AÑADIENDO UNA TAREA PENDIENTE: " & vbCrLf & "{0}", String.Join(vbCrLf, aListado.ToArray)), MsgBoxStyle.Critical)

                Catch ex2 As Exception
                    MsgBox("Contacta con Sytatro: Erro formando el informe de errores en la tarea: " & ex2.Message, MsgBoxStyle.Critical)
                End Try

            End Try
        End Sub
        ''' <summary>
        ''' Creates any missing domain or change-type level first, so the final Add always has a
        ''' parent. If a pending already exists for the same domain, type and action, it is kept
        ''' unchanged and no event fires.
        ''' </summary>
        Public Sub Add(ByVal strDomain As String, ByVal eTipoOrden As TipoCambio, _
                       ByVal eTipoAccion As TipoAccion, ByVal IdSaved As Integer, ByVal lValues As Serializing.ListKeyValue)
            If Not dict.ContainsKey(strDomain) Then
                dict.Add(strDomain, New Dictionary(Of TipoCambio, Dictionary(Of TipoAccion, Pending)))
            End If
            If Not dict(strDomain).ContainsKey(eTipoOrden) Then
                dict(strDomain).Add(eTipoOrden, New Dictionary(Of TipoAccion, Pending))
            End If
            If dict(strDomain)(eTipoOrden).ContainsKey(eTipoAccion) Then
                Exit Sub
            End If
            dict(strDomain)(eTipoOrden).Add(eTipoAccion, New Pending(IdSaved, strDomain, eTipoOrden, eTipoAccion, lValues))
            RaiseEvent ChangedState(State.Added, strDomain)
        End Sub

        ''' <summary>
        ''' Walks all three levels by position in the key collections, so each Save is reached by
        ''' re-indexing from the top.
        ''' </summary>
        Public Sub SaveAll()
            Try
                For I As Integer = 0 To dict.Count - 1
                    For J As Integer = 0 To dict(Keys(I)).Count - 1
                        For K As Integer = 0 To dict(Keys(I))(dict(Keys(I)).Keys(J)).Count - 1
                            Try
                                dict(Keys(I))(dict(Keys(I)).Keys(J))(dict(Keys(I))(dict(Keys(I)).Keys(J)).Keys(K)).Save()
                            Catch ex As Exception
                                ' A failed save is logged and the remaining saves still run.
                                Utils.WriteLog(ex.Message, True, MsgBoxStyle.Critical)
                                ' Skips the Saved event for the pending whose save failed.
                                Continue For
                            End Try
                            ' The event fires once for each saved pending, so a domain can be
                            ' reported several times.
                            RaiseEvent ChangedState(State.Saved, Keys(I))
                        Next
                    Next
                Next
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Goes through RemoveAll, so every pending still held is completed as canceled by the
        ''' user.
        ''' </summary>
        Public Sub Dispose()
            RemoveAll()
        End Sub

        ''' <summary>
        ''' Unlike ContainsKey, HasKey only asks whether tasks exist for the domain; it never loads
        ''' them.
        ''' </summary>
        Function HasItem(ByVal strDomain As String) As Boolean
            Return HasKey(strDomain)
        End Function

        ''' <summary>
        ''' ContainsKey is called with its default bLoadAgain = True, so a domain missing from
        ''' memory may be loaded through LoadTasksFor before the lookup. Nothing is returned only if
        ''' it is still absent.
        ''' </summary>
        Function Item(ByVal strDomain As String) As Dictionary(Of TipoCambio, Dictionary(Of TipoAccion, Pending))
            If ContainsKey(strDomain) Then
                Return dict(strDomain)
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' When any level is missing and bToDelete is False, Add first creates an empty pending
        ''' (IdSaved 0, no values) and raises Added. So the function returns Nothing only when asked
        ''' for deletion.
        ''' </summary>
        Function Item(ByVal strDomain As String, ByVal eTipoOrden As TipoCambio, _
                       ByVal eTipoAccion As TipoAccion, ByVal bToDelete As Boolean) As Pending
            If Not ContainsKey(strDomain) OrElse Not dict(strDomain).ContainsKey(eTipoOrden) OrElse Not dict(strDomain)(eTipoOrden).ContainsKey(eTipoAccion) Then
                If bToDelete Then
                    Return Nothing
                End If
                Add(strDomain, eTipoOrden, eTipoAccion, 0, Nothing)
            End If
            Return dict(strDomain)(eTipoOrden)(eTipoAccion)
        End Function
        ''' <summary>
        ''' Finds the first pending whose IdSaved equals Id in any domain and removes it as
        ''' executed, passing strErrors to Complete.
        ''' </summary>
        Public Sub Remove(ByVal Id As Integer, Optional ByVal strErrors As String = Nothing)
            For Each curDomain As String In Keys
                For Each keyOrden As TipoCambio In dict(curDomain).Keys
                    For Each eTipoAccion As TipoAccion In dict(curDomain)(keyOrden).Keys
                        If dict(curDomain)(keyOrden)(eTipoAccion).IdSaved = Id Then
                            Remove(dict(curDomain)(keyOrden)(eTipoAccion), True, strErrors)
                            ' Leaves at once, because the removal has just changed the collections
                            ' that the For Each loops are enumerating.
                            Exit Sub
                        End If
                    Next
                Next
            Next
        End Sub
        Public Sub Remove(ByVal tsk As Pending, Optional ByVal bExecuted As Boolean = False, Optional ByVal strErrors As String = Nothing, Optional ByRef iLevelsRemoved As Integer = -1)
            Remove(tsk.Domain, tsk.TipoOrden, tsk.TipoAccion, bExecuted, strErrors, iLevelsRemoved)
        End Sub
        ''' <summary>
        ''' Does nothing when the triple is absent, though ContainsKey may first load the domain's
        ''' tasks. bExecuted decides whether the pending is completed with strErrors or removed
        ''' before its entry is dropped.
        ''' </summary>
        Public Sub Remove(ByVal strDomain As String, ByVal eTipoOrden As TipoCambio, _
                       ByVal eTipoAccion As TipoAccion, ByVal bExecuted As Boolean, ByVal strErrors As String, ByRef iLevelsRemoved As Integer)
            If Not ContainsKey(strDomain) OrElse Not dict(strDomain).ContainsKey(eTipoOrden) OrElse Not dict(strDomain)(eTipoOrden).ContainsKey(eTipoAccion) Then
                Exit Sub
            End If
            If bExecuted Then
                dict(strDomain)(eTipoOrden)(eTipoAccion).Complete(strErrors)
            Else
                dict(strDomain)(eTipoOrden)(eTipoAccion).Remove()
            End If
            dict(strDomain)(eTipoOrden).Remove(eTipoAccion)
            ' iLevelsRemoved reports how far the cleanup went. For example, removing the only
            ' action of the only change type of a domain sets it to 1, then 2, then 3.
            iLevelsRemoved = 1
            If dict(strDomain)(eTipoOrden).Count = 0 Then
                dict(strDomain).Remove(eTipoOrden)
                iLevelsRemoved = 2
                If dict(strDomain).Count = 0 Then
                    dict.Remove(strDomain)
                    iLevelsRemoved = 3
                End If
            End If
            ' IIf evaluates to the Completed state when the pending was executed, and to Canceled
            ' otherwise.
            RaiseEvent ChangedState(IIf(bExecuted, State.Completed, State.Canceled), strDomain)
        End Sub
        ''' <summary>
        ''' Always takes the first key at each level and removes it until that level is empty, which
        ''' avoids changing a collection while a For Each walks it. Each pending is completed with a
        ''' user-cancel message, and one Completed event is raised per domain.
        ''' </summary>
        Public Sub RemoveAll()
            Dim curDomain As String
            While Keys.Count > 0
                curDomain = Keys(0)
                While dict(curDomain).Count > 0
                    While dict(curDomain)(dict(curDomain).Keys(0)).Count > 0
                        dict(curDomain)(dict(curDomain).Keys(0)).Values(0).Complete("Cancelado por el usuario")
                        dict(curDomain)(dict(curDomain).Keys(0)).Remove(dict(curDomain)(dict(curDomain).Keys(0)).Keys(0))
                    End While
                    dict(curDomain).Remove(dict(curDomain).Keys(0))
                End While
                dict.Remove(curDomain)
                RaiseEvent ChangedState(State.Completed, curDomain)
            End While
        End Sub

#Region "Check"
        ''' <summary>
        ''' Returns the dictionary's live key collection, so it reflects later additions and
        ''' removals.
        ''' </summary>
        Public ReadOnly Property Keys As Dictionary(Of String, Dictionary(Of TipoCambio, Dictionary(Of TipoAccion, Pending))).KeyCollection
            Get
                Return dict.Keys
            End Get
        End Property
        Public ReadOnly Property Values As Dictionary(Of String, Dictionary(Of TipoCambio, Dictionary(Of TipoAccion, Pending))).ValueCollection
            Get
                Return dict.Values
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return dict.Count
            End Get
        End Property
        ''' <summary>
        ''' A domain counts as present if it is in memory. Otherwise the result is LoadTasksFor's,
        ''' and AndAlso makes sure that load runs only when the login has rows and bLoadAgain is
        ''' True.
        ''' </summary>
        Function ContainsKey(ByVal strDomain As String, Optional ByVal bLoadAgain As Boolean = True) As Boolean
            If dict.ContainsKey(strDomain) Then
                Return True
            End If
            Return ForAll.actLogin.HasRows AndAlso bLoadAgain AndAlso ForAll.actLogin.LoadTasksFor(strDomain)
        End Function
        Function HasKey(ByVal strDomain As String) As Boolean
            If dict.ContainsKey(strDomain) Then
                Return True
            End If
            Return ForAll.actLogin.HasRows AndAlso ForAll.actLogin.HasTasksFor(strDomain)
        End Function
#End Region

#Region "Execute"
        ''' <summary>
        ''' Maps each remaining change type to the one action that carries its values. For a change
        ''' type not listed, keyAccion keeps its default enum value, and the lookup throws if no
        ''' such pending exists.
        ''' </summary>
        Private Function ValuesForOthers(ByVal strDomain As String, ByVal keyOrden As TipoCambio)
            Dim keyAccion As TipoAccion
            Select Case keyOrden
                Case TipoCambio.Autos : keyAccion = TipoAccion.Autos
                Case TipoCambio.Bloqueos : keyAccion = TipoAccion.Lock
                Case TipoCambio.Whois : keyAccion = TipoAccion.Whois
                Case TipoCambio.NicHandles : keyAccion = TipoAccion.NicHandle
            End Select
            Dim tsk As Pending = dict(strDomain)(keyOrden)(keyAccion)
            Return tsk.Values
        End Function
        ''' <summary>
        ''' Returns False at once when nothing is pending. Otherwise it returns whether any domain
        ''' is still held after processing, which happens when work was queued rather than
        ''' discarded.
        ''' </summary>
        Public Function ExecuteAll() As Boolean
            If dict Is Nothing OrElse dict.Count = 0 Then
                Return False
            End If
            Dim I As Integer

            ' Collects a progress trace of the current domain, change type and step. It is shown
            ' in the error message box if anything throws.
            Dim strError As String = ""
            I = 0
            Try
                While I < dict.Count
                    strError = String.Format("Procesando dominio {0}: {1}", I, Keys(I))
                    Dim J As Integer = 0
                    Do While J < dict(Keys(I)).Count
                        Dim keyOrden As TipoCambio = dict(Keys(I)).Keys(J)
                        Dim lValues As Object = Nothing
                        ' Ids of the pendings folded into this job, passed to the executor so it
                        ' can refer back to them.
                        Dim lIdsOnHold As New List(Of Integer)
                        strError &= vbCrLf & String.Format("Procesando orden {0}: {1}", J, keyOrden)
                        'Primeiro, garantimos que todo está gardado
                        For Each tsk As Pending In dict(Keys(I))(keyOrden).Values
                            ' An unsaved pending has IdSaved 0, so it is saved first to get an id
                            ' before that id is recorded.
                            If tsk.IdSaved = 0 Then
                                tsk.Save()
                            End If
                            ' Each id is recorded once, even if several pendings share it.
                            If Not lIdsOnHold.Contains(tsk.IdSaved) Then
                                lIdsOnHold.Add(tsk.IdSaved)
                            End If

                        Next

                        strError &= vbCrLf & "Todo gardado"
                        Select Case keyOrden
                            Case TipoCambio.DNSs
                                lValues = ValuesForDNS(Keys(I))
                            Case TipoCambio.Contactos
                                lValues = ValuesForContacts(Keys(I))
                            Case Else
                                lValues = ValuesForOthers(Keys(I), keyOrden)
                        End Select
                        strError &= vbCrLf & "Obtidos os valores"
                        ' lValues is typed Object, so Count is resolved at run time on whatever
                        ' list the builder returned.
                        If lValues.count > 0 Then
                            strError &= vbCrLf & "Engadida tarea"
                            ForAll.ExecutorAgent.AddTask(New ToExecute(Keys(I), keyOrden, lValues, lIdsOnHold))
                            ' J advances only when the change type stays in the dictionary. The
                            ' removal branch below shrinks the collection instead.
                            J += 1
                        Else
                            ' Nothing to send, so each pending of this change type is completed
                            ' with a note and removed. Removing the last one takes the change-type
                            ' level, and possibly the domain, with it.
                            While dict(Keys(I))(keyOrden).Keys.Count > 0
                                Dim keyAccion As TipoAccion = dict(Keys(I))(keyOrden).Keys(0)
                                'Notificamos que no hay nada que hacer
                                strError &= vbCrLf & String.Format("Borrando tarea {0}", keyAccion)
                                Dim iLevelUp As Integer = -1
                                Remove(dict(Keys(I))(keyOrden)(keyAccion), True, "No se ha añadido al ejecutor por carecer de valores(" & keyAccion & ")", iLevelUp)
                                strError &= vbCrLf & String.Format("Borrada con resultado {0}", iLevelUp)
                                Select Case iLevelUp
                                    Case 1 'Nivel más básico borrado
                                        Console.WriteLine("ESTA AQUI")
                                    Case 2 'Nivel de tipoCambio borrado
                                        Continue Do
                                    Case 3 'Nivel de dominio borrado
                                        GoTo NextDomain
                                End Select
                            End While
                        End If
                    Loop
                    I += 1
NextDomain:
                End While
            Catch ex As Exception
                MsgBox("Contacta con Sytatro: " & strError & vbCrLf & "ERROR:" & ex.Message, MsgBoxStyle.Critical)
            End Try
            Return dict.Count > 0
        End Function

        ''' <summary>
        ''' Builds the key/value list for one contact action, or an empty list when that action is
        ''' absent or no contact row is found. The token is the enum name without "Contact"; for
        ''' example, ContactAdmin gives "Admin".
        ''' </summary>
        Private Function GetValuesForContact(ByVal keyDomain As String, ByVal eContactType As TipoAccion, ByVal curdict As Dictionary(Of TipoAccion, Pending)) As Serializing.ListKeyValue
            Dim lValues As New Serializing.ListKeyValue
            If curdict.ContainsKey(eContactType) Then
                Dim strAccountToken As String = System.Enum.GetName(GetType(TipoAccion), eContactType).Replace("Contact", Nothing)
                ' Starts equal to the account token but is never switched. Cloned contacts still
                ' get keys with their own prefix while reading the admin's data.
                Dim strParameterToken As String = System.Enum.GetName(GetType(TipoAccion), eContactType).Replace("Contact", Nothing)
                Dim curTsk As Pending = curdict(eContactType)
                If eContactType <> TipoAccion.ContactAdmin Then
                    ' CloneAdminData is read from the pending only (no row), with False as the
                    ' fallback.
                    Dim bCloneAdmin As Boolean = Utils.SafeCBoolean(GetValueForContactElement(strAccountToken, New Serializing.KeyValue("CloneAdminData", "CloneAdminData"), curTsk, Nothing, False))
                    ' When cloning, both the database column and the source pending become the
                    ' admin's. If no admin pending exists, only the database values are used.
                    If bCloneAdmin Then
                        strAccountToken = System.Enum.GetName(GetType(TipoAccion), TipoAccion.ContactAdmin).Replace("Contact", Nothing)
                        If curdict.ContainsKey(TipoAccion.ContactAdmin) Then
                            curTsk = curdict(TipoAccion.ContactAdmin)
                        Else
                            curTsk = Nothing
                        End If
                    End If
                End If
                ' Single quotes in the domain are doubled, for example o'x becomes o''x. Only the
                ' first returned row is used below.
                Dim dtContactData As DataTable = ForAll.DH.Conexion.GetTable(String.Format("SELECT * FROM {0}t3 AS t3 INNER JOIN {0}t4 AS t4 ON t3.{1}=t4.id WHERE t3.dominio='{2}'", ForAll.actLogin.Token, strAccountToken, keyDomain.Replace("'", "''")), "t3", True)
                If dtContactData.Rows.Count > 0 Then
                    'Para este dominio tengo datos en el DB_Account
                    For J As Integer = 0 To ForAll.ColFieldsContacts.Count - 1
                        lValues.Add(strParameterToken & ForAll.ColFieldsContacts.ElementAt(J).Value, GetValueForContactElement(strAccountToken, ForAll.ColFieldsContacts.ElementAt(J), curTsk, dtContactData.Rows(0)))
                    Next
                Else
                    Console.WriteLine("NON TEN DATOS DE CONTACTO????")
                End If
            End If
            Return lValues
        End Function
        ''' <summary>
        ''' The admin contact goes first. Because of that, the loop skips ContactAdmin, which would
        ''' otherwise be added twice. Callers reach this only for a domain that has a Contactos
        ''' level.
        ''' </summary>
        Private Function ValuesForContacts(ByVal keyDomain As String)
            Dim lValues As New Serializing.ListKeyValue
            lValues.AddRange(GetValuesForContact(keyDomain, TipoAccion.ContactAdmin, dict(keyDomain)(TipoCambio.Contactos)))
            For Each eAccion As TipoAccion In ForAll.ColActionsContacts
                If eAccion <> TipoAccion.ContactAdmin Then
                    lValues.AddRange(GetValuesForContact(keyDomain, eAccion, dict(keyDomain)(TipoCambio.Contactos)))
                End If
            Next
            Return lValues
        End Function

        ''' <summary>
        ''' A value from the pending wins, except that the delete marker becomes an empty string. A
        ''' Nothing result, or the marker for differing values, falls back to the database row.
        ''' Without a row, oIfNothing is returned.
        ''' </summary>
        Private Function GetValueForContactElement(ByVal strTokenAccion As String, ByVal kv As Serializing.KeyValue, ByVal tsk As Pending, ByVal row As DataRow, Optional ByVal oIfNothing As Object = Nothing) As String
            Dim strReturn As String = Nothing
            If tsk IsNot Nothing Then
                strReturn = tsk.Values.GetValue(strTokenAccion & kv.Value, oIfNothing)
            End If
            Select Case strReturn
                Case ForAll.k_DeleteValue : Return ""
                Case My.Resources.Translates.distintValues
                    Console.WriteLine("Distintos valores")
                Case Nothing
                Case Else : Return strReturn
            End Select
            If row Is Nothing Then
                Return oIfNothing
            End If
            Return ConnectionUtils.GetValue(row(kv.Key))
        End Function

        ''' <summary>
        ''' Builds the full DNS slot list for a domain from its stored row, then applies the DNS
        ''' pendings in a fixed order: replace, then set servers, then delete. Returns an empty list
        ''' when the domain has no row.
        ''' </summary>
        Private Function ValuesForDNS(ByVal keyDomain As String)
            Dim curDict As Dictionary(Of TipoAccion, Pending) = dict(keyDomain)(TipoCambio.DNSs)
            Dim dnsActuales As New List(Of DNSChange)

            Dim dtDNSs As DataTable = ForAll.DH.Conexion.GetTable(String.Format("SELECT * FROM {0}t3 AS t3 WHERE dominio='{1}'", ForAll.actLogin.Token, keyDomain.Replace("'", "''")), "t3", True)
            If dtDNSs Is Nothing OrElse dtDNSs.Rows.Count = 0 Then
                Return dnsActuales
            End If
            ' Reads columns dns1 to dns12, keeping only the filled slots as unchanged entries
            ' named Dns1 to Dns12.
            For J As Integer = 1 To 12
                Dim strCurDNS As String = ConnectionUtils.GetValue(dtDNSs.Rows(0)("dns" & J))
                If strCurDNS <> Nothing Then
                    dnsActuales.Add(New DNSChange("Dns" & J, strCurDNS, False))
                End If
            Next
            If curDict.ContainsKey(TipoAccion.DNSReplace) Then
                Dim tskReplace As Pending = curDict(TipoAccion.DNSReplace)
                For Each dnsItem As DNSChange In dnsActuales
                    ' Only the first key/value of the replace pending is used: any slot whose
                    ' server equals the Key gets the Value.
                    If dnsItem.Server = tskReplace.Values(0).Key Then
                        dnsItem.Server = tskReplace.Values(0).Value
                        dnsItem.Changed = True
                    End If
                Next
            End If
            If curDict.ContainsKey(TipoAccion.DNSServers) Then
                Dim tskServers As Pending = curDict(TipoAccion.DNSServers)
                For Each kv As Serializing.KeyValue In tskServers.Values
                    ' A slot the domain does not have yet is added, so every server set is sent.
                    If Not dnsActuales.Exists(Function(d) d.DNS = kv.Key) Then dnsActuales.Add(New DNSChange(kv.Key, Nothing, False))
                    For Each dnsItem As DNSChange In dnsActuales
                        ' Slot names are matched exactly, so a key must use the same Dns<number>
                        ' form to hit an existing slot.
                        If dnsItem.DNS = kv.Key Then
                            dnsItem.Server = kv.Value
                            dnsItem.Changed = True
                        End If
                    Next
                Next
            End If
            ' Delete runs last and clears every slot not set by the earlier steps. For example,
            ' with Dns1=a and Dns2=b, setting Dns1=c and then deleting leaves Dns1=c (changed) and
            ' Dns2 with no server.
            If curDict.ContainsKey(TipoAccion.DNSDelete) Then
                Dim tskDelete As Pending = curDict(TipoAccion.DNSDelete)
                For Each dnsItem As DNSChange In dnsActuales
                    If Not dnsItem.Changed Then
                        dnsItem.Server = Nothing
                    End If
                Next
            End If
            Dim I As Integer = 0
            For Each dnsItem As DNSChange In dnsActuales
                If dnsItem.Server = Nothing Then
                    I += 1
                End If
            Next
            ' If every slot ends with no server, the list is emptied. ExecuteAll then sees no
            ' values and completes the DNS pendings instead of queuing a job.
            If I = dnsActuales.Count Then
                dnsActuales.Clear()
            End If
            Return dnsActuales
        End Function
#End Region

    End Class
End Namespace
