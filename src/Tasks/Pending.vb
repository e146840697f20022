' Holds one pending task (id, domain, order type, action type and a key/value list) and stores it
' in tables whose names start with actLogin.Token. Each property setter clears the Saved flag when
' the value changes, and Save writes to the database only when that flag is clear or the task has
' no id yet. k_SaveSerialized chooses the storage: one serialized Valores column in Tasks, or one
' TasksValues row per pair. Remove deletes the task's rows, and Complete marks a stored task as no
' longer pending and records its errors.
Imports solviLia.DB

Namespace Tasks

Public Class Pending
    Private curIdSaved As Int32
    Private curDomain As String
    Private curTipoOrden As XmlRpc.TipoCambio
    Private curTipoAccion As TipoAccion
    Private curValues As Serializing.ListKeyValue
    Private mutToSave As New Threading.Mutex

    ' Saved is to know if it is necessary to save this task
    Private Saved As Boolean

    ' Properties to make Save on changes
    Public Property IdSaved() As Int32
        Get
            Return curIdSaved
        End Get
        Set(ByVal value As Int32)
            If Not curIdSaved = value Then Saved = False
            curIdSaved = value
        End Set
    End Property

    Public Property Domain() As String
        Get
            Return curDomain
        End Get
        Set(ByVal value As String)
            If Not curDomain = value Then Saved = False
            curDomain = value
        End Set
    End Property

    Public Property TipoOrden() As XmlRpc.TipoCambio
        Get
            Return curTipoOrden
        End Get
        Set(ByVal value As XmlRpc.TipoCambio)
            If Not curTipoOrden = value Then Saved = False
            curTipoOrden = value
        End Set
    End Property

    Public Property TipoAccion() As TipoAccion
        Get
            Return curTipoAccion
        End Get
        Set(ByVal value As TipoAccion)
            If Not curTipoAccion = value Then Saved = False
            curTipoAccion = value
        End Set
    End Property

    Public Property Values() As Serializing.ListKeyValue
        Get
            Return curValues
        End Get
        Set(ByVal value As Serializing.ListKeyValue)
            ' The list is compared with Equals, and assigning a list while none is held leaves
            ' Saved unchanged.
            If curValues IsNot Nothing AndAlso Not curValues.Equals(value) Then Saved = False
            curValues = value
        End Set
    End Property

    '############# Contrustors ################################
    Public Sub New()
    End Sub

    ''' <summary>
    ''' A Nothing list is loaded from TasksValues when an id is given, and otherwise starts empty.
    ''' </summary>
    Public Sub New(ByVal iId As Int32, ByVal strDomain As String, ByVal eTipoOrden As XmlRpc.TipoCambio, ByVal eTipoAccion As TipoAccion, ByVal lValues As Serializing.ListKeyValue)
        curIdSaved = iId
        curDomain = strDomain
        curTipoOrden = eTipoOrden
        curTipoAccion = eTipoAccion

        If Not lValues Is Nothing Then
            curValues = lValues
        ElseIf IdSaved Then
            If Not k_SaveSerialized Then
                Dim table As DataTable = DH.Conexion.GetTable(String.Format("SELECT [key], value FROM {0}TasksValues AS TV WHERE TaskId={1}", actLogin.Token, IdSaved), "TV", True)
                If table IsNot Nothing AndAlso table.Rows.Count Then
                    curValues = New Serializing.ListKeyValue()
                    For Each row As DataRow In table.Rows
                        ' Keys ending in CloneAdminData become TriState.True or TriState.False
                        ' through SafeCBoolean, and all other values are kept as read.
                        If row("key").endswith("CloneAdminData") Then
                            curValues.Add(row("key"), IIf(SafeCBoolean(row("value")), TriState.True, TriState.False))
                        Else
                            curValues.Add(row("key"), row("value"))
                        End If
                    Next
                Else
                    ' A task saved with no values gets an empty list, as a new task does.
                    curValues = New Serializing.ListKeyValue()
                End If
            Else
                ' In serialized mode, a stored id with no list given cannot be rebuilt here.
                Throw New Exception("IT IS NOT POSSIBLE CREATE TASK HERE")
            End If
        Else
            curValues = New Serializing.ListKeyValue()
        End If
        ' Set last so that a freshly built task is not written again until something changes or it
        ' still lacks an id.
        Saved = True
    End Sub


    '############# Funciones para DB #####################################
    Public Sub Save()
        ' Only one Save at a time runs the block below, up to the unlock.
        MutexLock(mutToSave, "Saving task")
        ' A task with id 0 is always inserted, even when Saved is True.
        If Not Saved OrElse IdSaved = 0 Then
            If IdSaved = 0 Then
                If k_SaveSerialized Then
                    ' Assigning through the property clears Saved when the id changes, so Saved is
                    ' set back to True afterwards.
                    IdSaved = DH.Conexion.ExecuteInsert(String.Format("INSERT INTO {0}Tasks (Domain, TipoOrden, TipoAccion, Valores) VALUES('{1}','{2}','{3}','{4}')", actLogin.Token, SqlText(Domain), CInt(TipoOrden), CInt(Me.TipoAccion), SqlText(Serializing.SerializeListKeyValue(Values))))
                Else
                    IdSaved = DH.Conexion.ExecuteInsert(String.Format("INSERT INTO {0}Tasks (Domain, TipoOrden, TipoAccion) VALUES('{1}','{2}','{3}')", actLogin.Token, SqlText(Domain), CInt(TipoOrden), CInt(Me.TipoAccion)))
                    ' Values are written only when the insert returned a nonzero id.
                    If IdSaved Then SaveValues()
                End If
            Else
                If k_SaveSerialized Then
                    ' This update rewrites only the serialized values, not Domain, TipoOrden or
                    ' TipoAccion.
                    DH.Conexion.ExecuteScalar(String.Format("UPDATE {0}Tasks SET valores='{1}' WHERE Id={2}", actLogin.Token, SqlText(Serializing.SerializeListKeyValue(Values)), IdSaved))
                Else
                    SaveValues()
                End If
            End If
            Saved = True
        End If
        MutexUnlock(mutToSave, "Saving task")
    End Sub

    ''' <summary>
    ''' Replaces all stored pairs: deletes the old rows, then inserts every pair in one statement,
    ''' for example "INSERT INTO xTasksValues SELECT 7,'a','1' UNION ALL SELECT 7,'b','2'" for task
    ''' 7.
    ''' </summary>
    Private Sub SaveValues()
        ' Borramos los que si existian antes
        DH.Conexion.ExecuteNonQuery(String.Format("DELETE {0}TasksValues WHERE TaskId={1}", actLogin.Token, IdSaved))

        ' An empty list leaves no rows, and no INSERT is built, since there would be no SELECT to
        ' join.
        If curValues.Count = 0 Then Return

        Dim valuesForDB As New List(Of String)()
        For Each keyValue As Serializing.KeyValue In curValues
            valuesForDB.Add(String.Format("SELECT {0},'{1}','{2}'", IdSaved, SqlText(keyValue.Key), SqlText(keyValue.Value)))
        Next

        DH.Conexion.ExecuteNonQuery(String.Format("INSERT INTO {0}TasksValues {1}", actLogin.Token, String.Join(" UNION ALL ", valuesForDB.ToArray())))
    End Sub

    Private Shared Function SqlText(ByVal value As Object) As String
        ' Formats any value as text (Nothing gives an empty string) and doubles each quote, so
        ' O'Neil becomes O''Neil inside a SQL literal.
        Return String.Format("{0}", value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Disposing deletes the task's database rows through Remove.
    ''' </summary>
    Public Sub Dispose()
        Remove()
    End Sub
    Public Sub Remove()
        If IdSaved = 0 Then Return

        DH.Conexion.ExecuteScalar(String.Format("DELETE FROM {0}Tasks WHERE Id={1}", actLogin.Token, IdSaved))
        DH.Conexion.ExecuteScalar(String.Format("DELETE FROM {0}TasksValues WHERE TaskId={1}", actLogin.Token, IdSaved))
    End Sub

    '########## Complete ################
    Public Sub Complete(ByVal strErrors As String)
        ' A task with no id returns here without any update.
        If IdSaved = 0 Then
            Try
                Throw New Exception("TASK IS NOT SAVED IN DB")
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        ' Placeholder {1} is the id and {2} is the escaped error text.
        DH.Conexion.ExecuteScalar(String.Format("UPDATE {0}Tasks SET pendiente=0, errores='{2}' WHERE Id={1}", actLogin.Token, IdSaved, SqlText(strErrors)))
    End Sub


End Class

End Namespace
