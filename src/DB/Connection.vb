' Wraps a single SQL Server Compact connection, built from a data source and password, with
' helpers that fill DataSets, run commands, return inserted identities and format values as SQL
' literals. Every query helper gets its connection through InstConnection, which reopens it
' whenever it is not open. Connect retries after upgrading a database file that is in an older
' format. One transaction at a time is held in msTranCe; TransactionBegin must come before
' TransactionEnd or TransactionRollBack, and ExecuteInsert runs that sequence itself.
Imports System.Data.SqlServerCe

Namespace DB
Public Class Connection
    Private msConCe As SqlCeConnection
    ''' <summary>
    ''' Transacción que estamos controlando (solo la podemos tener 1 por conexión)
    ''' </summary>
    Private msTranCe As SqlCeTransaction
    ''' <summary>
    ''' Used as the Data Source in the connection string; the path constructor stores its path here
    ''' too.
    ''' </summary>
    Private strServer As String = Nothing
    Private strPassword As String
    Private strPath As String = Nothing

#Region " O b j e c t "
    Public ReadOnly Property State() As System.Data.ConnectionState
        Get
            ' Reads the field directly, so unlike the query helpers this never triggers a
            ' reconnect.
            Return msConCe.State
        End Get
    End Property

#End Region ' O b j e c t 

    Private ReadOnly Property InstConnection() As SqlCeConnection
        Get
            ' A missing, closed or broken connection is reopened before it is handed out, which is
            ' also how the parameterless constructor gets its connection.
            If msConCe Is Nothing OrElse msConCe.State <> ConnectionState.Open Then Connect()
            Return msConCe
        End Get
    End Property

    Private Sub Connect()
        Utils.WriteLog("Conectando...", False, MsgBoxStyle.Information)
        ' Continue Do after a successful upgrade is the only path that repeats; success or any
        ' other error leaves the loop, possibly with msConCe unopened, so the next InstConnection
        ' access tries again.
        Do
            Try
                msConCe = New SqlCeConnection("Data Source=" & strServer & ";Persist Security Info=True;Password=" & strPassword)
                msConCe.Open()
                Exit Do
            Catch e As SqlCeInvalidDatabaseFormatException
                Try
                    Dim Engine As New SqlCeEngine("Data Source=" & strServer & ";Persist Security Info=True;Password=" & strPassword)
                    ' Converting the file to the current format is what lets the next pass open an
                    ' older database.
                    Engine.Upgrade()
                    Continue Do ' tenemos que probar otra vez
                Catch ex As Exception
                    Utils.WriteLog(String.Format(My.Resources.Translates.Error_al_abrir_la_conexion_, ex.Message), True, MsgBoxStyle.Information)
                End Try
                Exit Do
            Catch e As Exception
                Utils.WriteLog(String.Format(My.Resources.Translates.Error_al_abrir_la_conexion_, e.Message), True, MsgBoxStyle.Information)
                Exit Do
            Finally
                ' Runs on every pass, including before Continue Do, so an upgrade also logs the
                ' failed first attempt.
                If msConCe Is Nothing Then
                    Utils.WriteLog("Conectado É NOTHING", False, MsgBoxStyle.Information)
                Else
                    Utils.WriteLog("Conectado correctamente: " & msConCe.State, False, MsgBoxStyle.Information)
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Opens nothing; the connection is created on first use through InstConnection.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal strNewServer As String, ByVal strNewPass As String)
        Utils.WriteLog(String.Format("Creando a conexión con: {0}", strNewServer), False, MsgBoxStyle.Information)
        strServer = strNewServer
        strPassword = strNewPass
        msConCe = Nothing
        Connect()
    End Sub

    ''' <summary>
    ''' Opens the file at strNewPath with no password, since strPassword stays unset.
    ''' </summary>
    Public Sub New(ByVal strNewPath As String)
        strPath = strNewPath
        strServer = strPath
        msConCe = Nothing
        Connect()
    End Sub

    Public Function GetTable(ByVal strCommand As String, ByVal strTableName As String, Optional ByVal bShowMsg As Boolean = True) As DataTable
        Try
            Dim ds As DataSet = GetDataSet(strCommand, strTableName, bShowMsg)
            ' A failed load in GetDataSet returns Nothing, which becomes Nothing here as well.
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return Nothing
            Return ds.Tables(strTableName)
        Catch ex As Exception
            If bShowMsg Then MsgBox(String.Format(My.Resources.Translates.Error_al_cargar_el_DataSet_, ex.Message), MsgBoxStyle.Critical)
        End Try
        Return Nothing
    End Function

    Public Function GetDataSet(ByVal strCommand As String, ByVal strTableName As String, Optional ByVal bShowMsg As Boolean = True) As DataSet
        Try
            Dim ds As DataSet = New DataSet()
            Dim sqlDA As SqlCeDataAdapter

            sqlDA = New SqlCeDataAdapter(strCommand, InstConnection)
            Dim sqlCB As SqlCeCommandBuilder = New SqlCeCommandBuilder(sqlDA)
            ' AddWithKey brings in primary key information, so the filled table carries key
            ' constraints.
            sqlDA.MissingSchemaAction = MissingSchemaAction.AddWithKey
            ' Rows go into a table named strTableName, which GetTable then looks up by the same
            ' name.
            sqlDA.Fill(ds, strTableName)
            Return ds
        Catch ex As Exception
            If bShowMsg Then MsgBox(String.Format(My.Resources.Translates.Error_al_cargar_los_datos_, ex.Message), MsgBoxStyle.Critical)
        End Try
        Return Nothing
    End Function

    Public Function ExecuteNonQuery(ByVal strCommand As String) As Integer
        Dim msCommandCe As New SqlCeCommand(strCommand, InstConnection)
        Try
            ' Any error is swallowed and reported as 0, the same value as a statement that
            ' affected no rows.
            Return msCommandCe.ExecuteNonQuery
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function ExecuteScalar(ByVal strCommand As String) As Integer
        Dim msCommandCe As New SqlCeCommand(strCommand, InstConnection)
        Try
            ' On error the function ends with no Return, so the Integer result is 0.
            Return msCommandCe.ExecuteScalar
        Catch ex As Exception
        End Try
    End Function

    Public Function ExecuteInsert(ByVal strCommand As String) As Integer
        Try
            TransactionBegin()
            Dim msCommandCe As New SqlCeCommand(strCommand, InstConnection)
            ' The identity is read only when exactly one row was inserted; otherwise 0 is
            ' returned.
            If msCommandCe.ExecuteNonQuery() = 1 Then
                msCommandCe = New SqlCeCommand("SELECT @@IDENTITY", InstConnection)
                Return msCommandCe.ExecuteScalar
            Else
                Return 0
            End If
        Catch ex As Exception
            ' The rollback clears msTranCe, so the TransactionEnd in Finally finds nothing to
            ' commit, and the function returns 0.
            TransactionRollBack()
        Finally
            ' Runs after the Return value is computed, so the insert is committed before the
            ' caller sees the identity.
            TransactionEnd()
        End Try
    End Function

#Region " S Q L "

    ''' <summary>
    ''' "O'toole" devuelve "O\'toole"
    ''' </summary>
    Private Function ValidContentToDB(ByVal strValue As String) As String
        strValue = strValue.Replace("""", "\""")
        strValue = strValue.Replace("'", "\'")
        Return strValue
    End Function

    Public Function FormatQuery(ByVal oVal As Object, Optional ByVal strForceType As String = Nothing, Optional ByVal bAllowNull As Boolean = True) As Object
        strForceType = strForceType.ToLower
        Dim bNoValue As Boolean = oVal Is Nothing OrElse TypeOf oVal Is DBNull
        ' Each branch converts oVal to the forced type; for example, "boolean" turns True into 1
        ' and False into 0.
        Select Case strForceType
            Case "string", "system.string"
                oVal = Utils.SafeCString(oVal, True)
            Case "integer" : oVal = Utils.SafeCInt(oVal, True)
            Case "date", "datetime", "time" : oVal = Utils.SafeCDate(oVal)
            Case "double", "decimal" : oVal = Utils.SafeCDouble(oVal)
            Case "boolean" : oVal = IIf(oVal, 1, 0)
            Case Else : Throw New Exception("IMPLEMENT FORCE TYPE IN FORMATQUERY " & strForceType)
        End Select

        ' An empty string and the default date become Null as well; a 0 or False becomes Null only
        ' when no value was given. With bAllowNull False, execution falls through.
        If oVal = Nothing AndAlso (bNoValue OrElse TypeOf oVal Is String OrElse TypeOf oVal Is Date) Then If bAllowNull Then Return "Null"

        If TypeOf (oVal) Is Date Then
            Dim oDate As Date = oVal
            ' Dates are written year-day-month with no zero padding, followed by
            ' hour:minute:second; "time" omits the date part and "date" omits the time part.
            Return "CAST('" & IIf(strForceType <> "time", String.Concat(oDate.Year, "-", oDate.Day, "-", oDate.Month), Nothing) & IIf(strForceType <> "date", String.Concat(" ", oDate.Hour, ":", oDate.Minute, ":", oDate.Second), Nothing) & "' AS DateTime)"
        ElseIf TypeOf (oVal) Is String Then
            ' Single quotes are doubled, so O'toole becomes 'O''toole'.
            Return "'" & Replace(Utils.SafeCString(oVal, False), "'", "''") & "'"
        Else
            Dim strValue As String = Utils.SafeCString(oVal, False)
            ' A text form with a decimal comma gets a dot instead, so 3,5 is returned as the
            ' string 3.5; other values are returned unchanged.
            If strValue <> Nothing AndAlso strValue.Contains(",") Then Return strValue.Replace(",", ".")
            Return oVal
        End If
    End Function

#End Region ' S Q L

#Region " T R A N S A C C I O N E S "

    Public Sub TransactionBegin()
        ' Overwrites any transaction already held here, so only the latest one is committed or
        ' rolled back.
        msTranCe = InstConnection.BeginTransaction()
    End Sub

    Public Sub TransactionEnd()
        ' Clearing the field means a second call, or a call after TransactionRollBack, does
        ' nothing.
        If msTranCe IsNot Nothing Then msTranCe.Commit()
        msTranCe = Nothing
    End Sub

    Public Sub TransactionRollBack()
        If msTranCe IsNot Nothing Then msTranCe.Rollback()
        msTranCe = Nothing
    End Sub

#End Region ' T R A N S A C C I O N E S

End Class
End Namespace
