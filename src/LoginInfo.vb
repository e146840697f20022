Imports System.Threading
Imports solviLia.LocalDB
Imports solviLia.Tasks
Imports solviLia.Data
Imports solviLia.Serializing
Imports solviLia.Utils

Partial Public Class LoginInfo

#Region "Connection and language"

    ''' <summary>
    ''' Keeps one user's session: credentials, the definitions of the tables to sync, update and
    ''' backup options saved to the registry under Login, and an in-memory set of pending tasks.
    ''' LoadPendingTasks reads the pending rows from the Token-prefixed Tasks table into TableRows.
    ''' A background thread then moves them one at a time into lPendingTasks, holding muLoading,
    ''' while LoadTasksFor and HasTasksFor may take or query rows for one domain at the same time
    ''' under that mutex. UpdateTables, BackupTables and RestoreTables each walk the tables of
    ''' actLogin. Updates and backups run on their own threads; restore runs on the caller's thread.
    ''' </summary>
    Public Tables As Dictionary(Of String, TableDefinition)
    Public Version As InfoVersion
    ''' <summary>
    ''' Login is the key for every registry read and write in this class. Token prefixes the name of
    ''' the Tasks table read by LoadPendingTasks.
    ''' </summary>
    Public UserId, Login, Password, Token As String
    Public Etiquetas As Dictionary(Of String, List(Of String))

    ''' <summary>
    ''' Each constructor assigns its fields before calling LoadRegInfo, so LoadRegInfo sees the
    ''' values passed in.
    ''' </summary>
    Public Sub New(strUser As String,
                   strPass As String,
                   iUserId As String,
                   ivVersion As InfoVersion)

        Login = strUser
        Password = strPass
        UserId = iUserId
        Version = ivVersion
        LoadRegInfo()
    End Sub

    ''' <summary>
    ''' UserId and Version keep their default values here.
    ''' </summary>
    Public Sub New(strUser As String,
                   strPass As String)

        Login = strUser
        Password = strPass
        LoadRegInfo()
    End Sub

    ''' <summary>
    ''' Login and Password are still Nothing when LoadRegInfo runs.
    ''' </summary>
    Public Sub New()
        LoadRegInfo()
    End Sub

#End Region

#Region "Options"

    Public Enum UpdateType
        Login
        AtEnd
        Auto
        None
    End Enum
    Public Enum BackupType
        [Exit]
        Before
        Auto
        None
    End Enum

    Private eUpdate As UpdateType
    ''' <summary>
    ''' The setter stores the enum and then writes a text code to the registry. For example, with
    ''' HoursUpdate = 6, Auto is saved as "AutoH6" and None as "Click". The "AtEnd" default covers
    ''' any value that no Case matches.
    ''' </summary>
    Public Property Update As UpdateType
        Get
            Return eUpdate
        End Get
        Set(value As UpdateType)
            Dim strValue = "AtEnd"
            eUpdate = value
            Select Case eUpdate
                Case UpdateType.None
                    strValue = "Click"
                Case UpdateType.Login
                    strValue = "Login"
                Case UpdateType.AtEnd
                    strValue = "AtEnd"
                Case UpdateType.Auto
                    strValue = "AutoH" & iHoursUpdate
            End Select
            Utils2.UpdateOptionRegistry(Login, "Update", strValue, Nothing)
        End Set
    End Property

    Private eBackup As BackupType
    ''' <summary>
    ''' Exit has no Case, so it keeps the default code "AExit". Before is saved as "Befor" and Auto
    ''' as "AutoH" plus iHoursBackup.
    ''' </summary>
    Public Property Backup As BackupType
        Get
            Return eBackup
        End Get
        Set(value As BackupType)
            Dim strValue = "AExit"
            eBackup = value
            Select Case eBackup
                Case BackupType.None
                    strValue = "Click"
                Case BackupType.Before
                    strValue = "Befor"
                Case BackupType.Auto
                    strValue = "AutoH" & iHoursBackup
            End Select
            Utils2.UpdateOptionRegistry(Login, "Backup", strValue, Nothing)
        End Set
    End Property

    Private iHoursUpdate As Integer
    ''' <summary>
    ''' The hours are stored first, so the Update setter that follows writes the new number. Setting
    ''' 4 saves "AutoH4" and also switches the mode to Auto.
    ''' </summary>
    Public Property HoursUpdate As Integer
        Get
            Return iHoursUpdate
        End Get
        Set(value As Integer)
            iHoursUpdate = value
            Update = UpdateType.Auto
        End Set
    End Property

    Private iHoursBackup As Integer
    ''' <summary>
    ''' Same order as HoursUpdate: setting 12 stores the hours, then saves Backup as "AutoH12".
    ''' </summary>
    Public Property HoursBackup As Integer
        Get
            Return iHoursBackup
        End Get
        Set(value As Integer)
            iHoursBackup = value
            Backup = BackupType.Auto
        End Set
    End Property

    ''' <summary>
    ''' Returns True when it starts UpdateTables and False otherwise. A True "Updating" flag means
    ''' an earlier update never reached its end, because UpdateTables sets the flag and only
    ''' ExecuteUpdateTables clears it. The warning is shown only if such an update had run before. A
    ''' dtLastUpdate still equal to the default Date means no update has been recorded, which also
    ''' starts one.
    ''' </summary>
    Public Function RaiseUpdate() As Boolean
        WriteLog("RaiseUpdate?", False, MsgBoxStyle.Information)
        If CBool(Utils2.ReadOptionRegistry(Login, "Updating", False)) Then
            If dtLastUpdate <> Nothing Then
                MsgBox(My.Resources.Translates.Ultima_actualizacion_no_es_correcta, MsgBoxStyle.Exclamation)
            End If
            UpdateTables()
        ElseIf dtLastUpdate = Nothing Then
            UpdateTables()
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Replaces the whole label map, which maps each label to its list of domains, with the
    ''' registry contents.
    ''' </summary>
    Public Sub ReloadEtiquetas()
        Etiquetas = Utils2.GetEtiquetasRegistry(Login)
    End Sub

#End Region

#Region "Tasks"
    ''' <summary>
    ''' The task count from Pendings is passed as the iTasks String argument.
    ''' </summary>
    Public Event ChangingStatesInTasks(eState As State, iTasks As String, strDomain As String)

    ''' <summary>
    ''' Attached to ChangedState of each new Pendings in LoadPendingTasks.
    ''' </summary>
    Private Sub ChangedStateInTasks(eState As State, strDomain As String)
        RaiseEvent ChangingStatesInTasks(eState, lPendingTasks.Count, strDomain)
    End Sub
#Region "Tasks"
    ''' <summary>
    ''' Stays Nothing until LoadPendingTasks runs, so the task methods below need that call first.
    ''' </summary>
    Dim lPendingTasks As Pendings

    ''' <summary>
    ''' Each call builds a new Pendings and rereads the rows where pendiente=1. When the query
    ''' returns no table, the "local" tables go through UpdateData, which only creates them and
    ''' fetches no data. In both branches RaiseLoadedPendingTasks fires once loading ends: here at
    ''' once, otherwise at the end of the loader thread.
    ''' </summary>
    Friend Sub LoadPendingTasks()
        WriteLog(My.Resources.Translates.Cargando_tareas_pendientes, False, MsgBoxStyle.Information)
        lPendingTasks = New Pendings()
        AddHandler lPendingTasks.ChangedState, AddressOf ChangedStateInTasks
        Dim t As DataTable = DH.Conexion.GetTable("SELECT * FROM " & Token & "Tasks AS t WHERE pendiente=1", "t", False)
        If t IsNot Nothing Then
            ' TableRows keeps this DataTable. Dispose does not clear its rows, which the loader
            ' thread still reads.
            TableRows = t
            t.DataSet.Dispose()
            t.Dispose()
            ' Any earlier loader thread is aborted before a new one starts on the new TableRows.
            ' Any exception from Abort is ignored.
            If thLoading IsNot Nothing Then
                Try
                    thLoading.Abort()
                Catch ex As Exception
                End Try
            End If
            ' The application culture is copied so that resource strings logged from the thread
            ' use the app's language.
            thLoading = New Thread(AddressOf LoadTasksFromRows)
            thLoading.CurrentCulture = My.Application.Culture
            thLoading.CurrentUICulture = My.Application.Culture
            thLoading.Start()
        Else
            WriteLog(String.Format(My.Resources.Translates.Finalizada_la_carga_de_tareas_pendientes_con_errores_, My.Resources.Translates.No_debe_existir_la_tabla), False, MsgBoxStyle.Information)
            Try
                For Each table As TableDefinition In actLogin.Tables.Values
                    If table.Filter = "local" Then
                        UpdateData(table)
                    End If
                Next
            Catch ex As Exception
            End Try
            RaiseLoadedPendingTasks()
        End If
    End Sub

    ''' <summary>
    ''' Both dates start at the default Date, which RaiseUpdate treats as "never updated".
    ''' </summary>
    Private dtLastUpdate, dtLastBackup As Date
    Private TableRows As DataTable
    Private thLoading As Thread
    ''' <summary>
    ''' Created but not started, so IsAlive is False on the first threaded SavePendingTasks call.
    ''' </summary>
    Private thPendings As New Thread(AddressOf SaveAllPendingTasks)
    ''' <summary>
    ''' Guards TableRows shared by the loader thread, HasRows, LoadTasksFor and HasTasksFor.
    ''' </summary>
    Private muLoading As New Mutex

    ''' <summary>
    ''' The Finally releases the lock even on the Return inside the Try. The final Return False is
    ''' reached only if an exception was caught, for example when TableRows is Nothing.
    ''' </summary>
    Public ReadOnly Property HasRows As Boolean
        Get
            MutexLock(muLoading, "HasROWS")
            Try
                Return TableRows.Rows.Count > 0
            Catch ex As Exception
            Finally
                MutexUnlock(muLoading, "HasROWS")
            End Try
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Each pass checks HasRows, takes the lock, loads row 0 and removes it. Rows are removed even
    ''' when LoadTaskFromRow returns False, so every pass shrinks the table and the loop ends. If
    ''' another thread empties the table between the check and the lock, Rows(0) throws and the
    ''' Catch logs the end with errors.
    ''' </summary>
    Private Sub LoadTasksFromRows()
        Dim bLock As Boolean = False
        Try
            While HasRows
                MutexLock(muLoading, "RemoveAtROWS")
                bLock = True
                LoadTaskFromRow(TableRows.Rows(0))
                TableRows.Rows.RemoveAt(0)
                MutexUnlock(muLoading, "RemoveAtROWS")
                bLock = False
            End While
            WriteLog(My.Resources.Translates.Finalizada_la_carga_de_tareas_pendientes, True, MsgBoxStyle.Information)
        Catch ex As Exception
            WriteLog(String.Format(My.Resources.Translates.Finalizada_la_carga_de_tareas_pendientes_con_errores_, ex.Message), False, MsgBoxStyle.Information)
        Finally
            ' bLock is True only while the mutex is held, so the Finally releases it only in that
            ' case.
            If bLock Then MutexUnlock(muLoading, "RemoveAtROWS")
            ClearMemory()
        End Try
        RaiseLoadedPendingTasks()
    End Sub
    Public Function LoadTasksFor(strDomain As String) As Boolean
        Dim row, rows() As DataRow
        ' The loading thread removes rows under the same lock.
        MutexLock(muLoading, "SelectROWS")
        ' Select returns a fixed array. Rows removed later by the loader remain in it but become
        ' Detached.
        rows = TableRows.Select("Domain='" & strDomain & "'")
        MutexUnlock(muLoading, "SelectROWS")
        For Each row In rows
            MutexLock(muLoading, "RemoveAtROWS")
            ' Only rows still in the table are loaded, which skips rows the loader already took. A
            ' row is removed only when it loaded without error.
            If row.RowState = DataRowState.Unchanged Then
                If LoadTaskFromRow(row) Then
                    TableRows.Rows.Remove(row)
                End If
            End If
            MutexUnlock(muLoading, "RemoveAtROWS")
        Next
        ' The result reflects lPendingTasks, so it is True when tasks for the domain were loaded
        ' now or earlier.
        Return lPendingTasks.ContainsKey(strDomain, False)
    End Function
    ''' <summary>
    ''' Counts only rows that are not yet loaded. HasTasks asks lPendingTasks instead.
    ''' </summary>
    Public Function HasTasksFor(strDomain As String) As Boolean
        MutexLock(muLoading, "SelectROWS")
        Try
            Return TableRows.Select("Domain='" & strDomain & "'").Count > 0
        Finally
            MutexUnlock(muLoading, "SelectROWS")
        End Try
    End Function
    ''' <summary>
    ''' k_SaveSerialized decides whether the Valores column is deserialized or Nothing is passed.
    ''' Any exception, such as a missing column, a DBNull cast or a detached row, returns False.
    ''' </summary>
    Private Function LoadTaskFromRow(row As DataRow) As Boolean
        Try
            If k_SaveSerialized Then
                lPendingTasks.Add(CStr(row("Domain")),
                                  CInt(row("TipoOrden")),
                                  CInt(row("TipoAccion")),
                                  CInt(row("Id")),
                                  DeSerializeListKeyValue(CStr(row("Valores"))))
            Else
                lPendingTasks.Add(CStr(row("Domain")),
                                  CInt(row("TipoOrden")),
                                  CInt(row("TipoAccion")),
                                  CInt(row("Id")),
                                  Nothing)
            End If
            Return True
        Catch ex As RowNotInTableException
        Catch ex As Exception
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Clears the tasks in memory, then rereads them from the database and starts a new loader
    ''' thread.
    ''' </summary>
    Public Sub RemovePendingTasks()
        lPendingTasks.RemoveAll()
        LoadPendingTasks()
    End Sub
    Public Sub RemovePendingTask(Id As Integer, strErrors As String)
        lPendingTasks.Remove(Id, strErrors)
    End Sub
    Public Sub RemovePendingTask(tsk As Pending)
        lPendingTasks.Remove(tsk, False, Nothing, -1)
    End Sub
    Public Function GetPendingTask(strDomain As String, eTipoOrden As XmlRpc.TipoCambio, eTipoAccion As TipoAccion, bToDelete As Boolean) As Pending
        Return lPendingTasks.Item(strDomain, eTipoOrden, eTipoAccion, bToDelete)
    End Function
    Public Function GetPendingTasks(strDomain As String) As Dictionary(Of XmlRpc.TipoCambio, Dictionary(Of TipoAccion, Pending))
        Return lPendingTasks.Item(strDomain)
    End Function
    Public Function HasTasks(strDomain As String) As Boolean
        Return lPendingTasks.HasItem(strDomain)
    End Function

    Public Function GetPendingTasks() As Pendings
        Return lPendingTasks
    End Function

    Public Function ExecutePendingTasks() As Boolean
        Return lPendingTasks.ExecuteAll
    End Function

    ''' <summary>
    ''' A threaded request made while a save is still running is dropped, not queued. The
    ''' non-threaded path runs on the caller even if a background save is active.
    ''' </summary>
    Public Sub SavePendingTasks(Optional bUseThread As Boolean = True)
        If bUseThread Then
            If thPendings.IsAlive Then
                Return
            End If
            thPendings = New Thread(AddressOf SaveAllPendingTasks)
            thPendings.CurrentCulture = My.Application.Culture
            thPendings.CurrentUICulture = My.Application.Culture
            thPendings.Start()
        Else
            SaveAllPendingTasks()
        End If
    End Sub

    Private Sub SaveAllPendingTasks()
        lPendingTasks.SaveAll()
    End Sub

#End Region

#Region "Etiquetas"
    ''' <summary>
    ''' Example: with Etiquetas {"A": [d1, d2], "B": [d2]}, d2 gives "A, B" and d3 gives "". Labels
    ''' come out in the dictionary's enumeration order.
    ''' </summary>
    Public Function getEtiquetasForDominio(strDomain As String) As String
        Dim etiquetas As New List(Of String)
        For Each etq As KeyValuePair(Of String, List(Of String)) In Me.Etiquetas
            If etq.Value.Contains(strDomain) Then
                etiquetas.Add(etq.Key)
            End If
        Next
        getEtiquetasForDominio = String.Join(", ", etiquetas.ToArray)
    End Function
#End Region

#End Region

#Region "Tablas"

    ''' <summary>
    ''' The date is written with the invariant culture, so the saved text does not depend on the
    ''' user's locale.
    ''' </summary>
    Public Property LastUpdate As Date
        Get
            Return dtLastUpdate
        End Get
        Set(value As Date)
            dtLastUpdate = value
            Utils2.UpdateOptionRegistry(Login, "LastUpdate", dtLastUpdate.ToString(Globalization.CultureInfo.InvariantCulture), Nothing)
        End Set
    End Property
    Public Property LastBackup As Date
        Get
            Return dtLastBackup
        End Get
        Set(value As Date)
            dtLastBackup = value
            Utils2.UpdateOptionRegistry(Login, "LastBackup", dtLastBackup.ToString(Globalization.CultureInfo.InvariantCulture), Nothing)
        End Set
    End Property

#Region "Update Tables"

    ''' <summary>
    ''' The Updating flag is set before the running-thread check, so it stays True even when this
    ''' call returns early. If the process stops before the update ends, the flag is still True and
    ''' RaiseUpdate restarts the update.
    ''' </summary>
    Public Sub UpdateTables()
        WriteLog("UpdateTables", False, MsgBoxStyle.Information)
        Utils2.UpdateOptionRegistry(Login, "Updating", True, Nothing)
        If thThreadingUpdate IsNot Nothing AndAlso thThreadingUpdate.IsAlive Then
            Return
        End If
        thThreadingUpdate = New Thread(AddressOf ExecuteUpdateTables)
        thThreadingUpdate.CurrentCulture = My.Application.Culture
        thThreadingUpdate.CurrentUICulture = My.Application.Culture
        thThreadingUpdate.Start()
    End Sub

    ''' <summary>
    ''' In Before mode the backup runs first on this same thread, so it copies the data as it was
    ''' before the update. Updating is cleared only after every table is processed, and then
    ''' LastUpdate is saved.
    ''' </summary>
    Private Sub ExecuteUpdateTables()
        If eBackup = BackupType.Before Then ExecuteBackupTables()
        SetCursorWait(Nothing)
        GC.Collect()
        WriteLog(My.Resources.Translates.Iniciando_la_actualizacion_de_las_tablas, True, MsgBoxStyle.OkOnly)
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Status, My.Resources.Translates.Actualizando_base_de_datos_local)
        WriteLog("Iniciando actualización de tablas", False, MsgBoxStyle.Information)
        For Each table As TableDefinition In actLogin.Tables.Values
            UpdateData(table)
        Next
        WriteLog(My.Resources.Translates.Ha_finalizado_la_actualizacion_de_las_tablas, True, MsgBoxStyle.OkOnly)
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Status, My.Resources.Translates.Ha_finalizado_la_actualizacion_de_las_tablas)
        Utils2.UpdateOptionRegistry(Login, "Updating", False, Nothing)
        LastUpdate = Now
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Update, LastUpdate.ToString)
        GC.Collect()
        ClearMemory()
        SetCursorDefault()
    End Sub

    ''' <summary>
    ''' Returns the first column of each row as text, skipping DBNull values. An empty result makes
    ''' UpdateData stop after creating the table.
    ''' </summary>
    Private Function ValuesToFilter(strSelect As String) As List(Of String)
        Dim ret As New List(Of String)
        Dim t As DataTable = DH.Conexion.GetTable(strSelect, "t", True)
        Dim r As DataRow
        For Each r In t.Rows
            If Not TypeOf r(0) Is System.DBNull Then
                ret.Add(CStr(r(0)))
            End If
        Next
        t.DataSet.Dispose()
        t.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' Creates the table, then chooses the filter argument sent to XmlRpc.GetData. f1 and f2 pass
    ''' UserId and Login. f3 to f7 pass values read from local tables that the same update pass
    ''' fills, so they depend on what those tables hold at that moment. For "local", for unknown
    ''' filters and for empty value lists, the method returns after CreateInDB and leaves the table
    ''' created without rows.
    ''' </summary>
    Private Sub UpdateData(table As TableDefinition)
        Dim asColumns As List(Of String)
        Dim strInsert As String
        Dim strSelect As String
        Dim iRow As Integer
        Dim col As ColumnDefinition
        Dim strV As String
        Dim arr As Object = Nothing

        WriteLog(String.Format(My.Resources.Translates.Actualizando_tabla_tal__, table.Name, table.Filter), False, MsgBoxStyle.OkOnly)

        ' This runs before the filter is checked, so every table is created whichever branch
        ' returns.
        table.CreateInDB(table.Filter)

        Select Case table.Filter
            Case "f1"
                arr = actLogin.UserId
            Case "f2"
                arr = actLogin.Login
            Case "f3"
                arr = ValuesToFilter("SELECT DISTINCT dominio FROM " & table.Token & "t1 AS t")
                If arr Is Nothing OrElse arr.count = 0 Then Return
            Case "f4"
                arr = ValuesToFilter("SELECT DISTINCT registrant FROM " & table.Token & "t3 AS t" & " " &
                                     "UNION SELECT DISTINCT admin FROM " & table.Token & "t3 AS t" & " " &
                                     "UNION SELECT DISTINCT tech FROM " & table.Token & "t3 AS t" & " " &
                                     "UNION SELECT DISTINCT billing FROM " & table.Token & "t3 AS t")
                If arr Is Nothing OrElse arr.count = 0 Then Return
            Case "f5"
                arr = ValuesToFilter("SELECT DISTINCT idtipo FROM " & table.Token & "t5 AS t")
                If arr Is Nothing OrElse arr.count = 0 Then Return
            Case "f6"
                arr = ValuesToFilter("SELECT DISTINCT id FROM " & table.Token & "t5 AS t")
                If arr Is Nothing OrElse arr.count = 0 Then Return
            Case "f7"
                arr = ValuesToFilter("SELECT DISTINCT facturacion_id FROM " & table.Token & "t1 AS t")
                If arr Is Nothing OrElse arr.count = 0 Then Return
            Case "local"
                Return
            Case Else
                WriteLog("NOT IMPLEMENTED", True, MsgBoxStyle.Information)
                Return
        End Select

        asColumns = New List(Of String)

        WriteLog(String.Format(My.Resources.Translates.Obteniendo_datos_para___, table.Name), False, MsgBoxStyle.Information)
        ' GetData fills asColumns with one string per row, each a ready-made SQL value list.
        If XmlRpc.XmlRpc.GetData(actLogin, CStr(table.Name), arr, asColumns) Then
            WriteLog(String.Format(My.Resources.Translates.Insertanto_datos_en___, table.Name), False, MsgBoxStyle.Information)
            ' Identity insert is turned on around the inserts so that explicit key values from the
            ' server can be written.
            table.AllowInsertIdentity(True, Nothing)
            ' For columns id and name this builds "INSERT INTO <Token><Name>(id, name) ". The
            ' Substring drops the trailing ", ".
            strInsert = "INSERT INTO " & table.Token & table.Name & "("
            For Each col In table.Columns
                strInsert = strInsert & col.Field & ", "
            Next
            strInsert = strInsert.Substring(0, strInsert.Length - 2) & ") "
            iRow = 0
            strSelect = strInsert
            ' Each non-blank value list becomes its own INSERT statement. Blank entries are
            ' skipped.
            For Each strV In asColumns
                If strV.Trim <> Nothing Then
                    DH.Conexion.ExecuteScalar(strInsert & "VALUES (" & strV & ")")
                    strSelect = strSelect & "VALUES (" & strV & ");"
                End If
                iRow = iRow + 1
            Next
            table.AllowInsertIdentity(False, Nothing)
            WriteLog(String.Format(My.Resources.Translates.Finalizada_la_actualizacion_de_la_tabla___, table.Name), False, MsgBoxStyle.OkOnly)
        End If
        ClearMemory()

    End Sub

#End Region

#Region "BackUp And Restore Tables"

    ''' <summary>
    ''' Returns without doing anything if a backup thread is still running. Otherwise it starts
    ''' ExecuteBackupTables on a new thread.
    ''' </summary>
    Public Sub BackupTables()
        If thThreadingBackup IsNot Nothing AndAlso thThreadingBackup.IsAlive Then
            Return
        End If
        thThreadingBackup = New Thread(AddressOf ExecuteBackupTables)
        thThreadingBackup.CurrentCulture = My.Application.Culture
        thThreadingBackup.CurrentUICulture = My.Application.Culture
        thThreadingBackup.Start()
    End Sub

    ''' <summary>
    ''' Runs on the backup thread, or on the update thread when Backup is Before. It saves
    ''' LastBackup only after every table has been copied.
    ''' </summary>
    Private Sub ExecuteBackupTables()
        SetCursorWait(Nothing)
        GC.Collect()
        WriteLog(My.Resources.Translates.Iniciando_la_copia_de_seguridad_de_las_tablas, False, MsgBoxStyle.OkOnly)
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Status, My.Resources.Translates.Realizando_copia_seguridad)
        For Each tbl As TableDefinition In actLogin.Tables.Values
            WriteLog(String.Format(My.Resources.Translates.Copia_de_seguridad_de_la_tabla___, tbl.Name), False, MsgBoxStyle.Exclamation)
            tbl.CreateBackupInDB()
        Next
        WriteLog(My.Resources.Translates.Ha_finalizado_la_copia_de_seguridad_de_las_tablas, False, MsgBoxStyle.OkOnly)
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Status, My.Resources.Translates.Ha_finalizado_la_copia_de_seguridad_de_las_tablas)
        LastBackup = Now
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Backup, LastBackup.ToString)
        GC.Collect()
        ClearMemory()
        SetCursorDefault()
    End Sub

    ''' <summary>
    ''' Runs on the caller's thread, unlike backup and update. It changes neither LastBackup nor
    ''' LastUpdate.
    ''' </summary>
    Public Sub RestoreTables()
        SetCursorWait(Nothing)
        GC.Collect()
        WriteLog(My.Resources.Translates.Iniciando_la_restauracion_de_la_copia_de_seguridad_de_las_tablas, False, MsgBoxStyle.OkOnly)
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Status, My.Resources.Translates.Restaurando_copia_de_seguridad)
        For Each tbl As TableDefinition In actLogin.Tables.Values
            WriteLog(String.Format(My.Resources.Translates.Restaurando_la_tabla___, tbl.Name), False, MsgBoxStyle.Exclamation)
            tbl.CreateRestoreInDB()
        Next
        WriteLog(My.Resources.Translates.Ha_finalizado_la_restauracion_de_la_copia_de_seguridad_de_las_tablas, False, MsgBoxStyle.OkOnly)
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Status, My.Resources.Translates.Ha_finalizado_la_restauracion_de_la_copia_de_seguridad_de_las_tablas)
        GC.Collect()
        ClearMemory()
        SetCursorDefault()
    End Sub

#End Region

#End Region

End Class
