' Describes one table, stored under the prefix in Token followed by its name, and creates, backs
' up and restores it from its column definitions. Each creating method builds the same CREATE
' TABLE text by joining ColumnDefinition.ToSQL output. Backup and restore copy rows between the
' live table and a bck_ copy, with identity insert switched on around each copy through
' AllowInsertIdentity. A restore needs an earlier CreateBackupInDB, since it checks for the bck_
' table and rebuilds the live table from it inside a transaction.
Namespace LocalDB
Public Class TableDefinition
    Public Token As String
    Private strName As String
    Public Filter As String
    Public Columns As List(Of ColumnDefinition)
    Public Sub New(strToken As String, strNewName As String, strFilter As String, cols As List(Of ColumnDefinition))
        Token = strToken
        strName = strNewName
        Filter = strFilter
        Columns = cols
    End Sub
    ReadOnly Property Name
        Get
            Return strName
        End Get
    End Property
    Public Function CreateInDB(strFilter As String) As Boolean
        Try
            Utils.WriteLog("Vaise crear a tabla " & Name, False, MsgBoxStyle.Information)
            If strFilter = "local" Then
                ' Under the local filter an existing table is kept: a returned table means the
                ' SELECT worked, so it is released and False is returned without creating
                ' anything. Any other filter drops the table first.
                Dim dt As DataTable = ForAll.DH.Conexion.GetTable("SELECT * FROM " & Token & Name & " AS t", "t", False)
                If dt IsNot Nothing Then
                    Utils.WriteLog("dt IsNot Nothing: " & Name, False, MsgBoxStyle.Information)
                    dt.DataSet.Dispose()
                    dt.Dispose()
                    Return False
                End If
            Else
                Utils.WriteLog("DROP TABLE: " & Name, False, MsgBoxStyle.Information)
                ForAll.DH.Conexion.ExecuteNonQuery("DROP TABLE " & Token & Name)
            End If

            Dim strSQL As String

            strSQL = "CREATE TABLE " & Token & Name & vbCrLf & "("
            Utils.WriteLog("Recorrendo columns: " & Name, False, MsgBoxStyle.Information)
            For Each Col As ColumnDefinition In Columns
                strSQL &= Col.ToSQL(Token & Name) & ", " & vbCrLf
            Next
            Utils.WriteLog("Recorridas columns: " & Name, False, MsgBoxStyle.Information)

            ' Cuts the trailing comma, space and CR LF (four characters) after the last column and
            ' closes the list; this expects at least one column.
            strSQL = strSQL.Substring(0, strSQL.Length - 4) & ")"

            ' Success is reported only when the command returns -1.
            Return ForAll.DH.Conexion.ExecuteNonQuery(strSQL) = -1
        Catch ex As Exception
            ' Any exception, including one from the DROP, is logged and reported as False.
            Utils.WriteLog("Non se creou a tabla " & Name & " porque: " & ex.Message, False, MsgBoxStyle.Information)
            Return False
        End Try
    End Function
    Public Function CreateBackupInDB() As Boolean
        ' Any earlier backup is dropped so that the copy is rebuilt with the current columns.
        ForAll.DH.Conexion.ExecuteNonQuery("DROP TABLE bck_" & Token & Name)
        Dim strSQL As String
        strSQL = "CREATE TABLE bck_" & Token & Name & vbCrLf & "("
        For Each Col As ColumnDefinition In Columns
            strSQL &= Col.ToSQL(Token & Name) & ", " & vbCrLf
        Next
        strSQL = strSQL.Substring(0, strSQL.Length - 4) & ")"
        ForAll.DH.Conexion.ExecuteNonQuery(strSQL)
        AllowInsertIdentity(True, "bck_" & Token & Name)
        ' With identity insert on, the engine takes explicit values only under a column list, so
        ' both sides name the columns of Columns.
        Dim strFields As String = String.Join(", ", Columns.Select(Function(c) c.Field).ToArray)
        ForAll.DH.Conexion.ExecuteNonQuery("INSERT INTO bck_" & Token & Name & " (" & strFields & ") SELECT " & strFields & " FROM " & Token & Name)
        AllowInsertIdentity(False, "bck_" & Token & Name)
        ' True is returned whatever the statements returned.
        Return True
    End Function
    Public Function CreateRestoreInDB() As Boolean
        ' Without a backup table there is nothing to copy back, and the live table is kept.
        If ForAll.DH.Conexion.GetTable("SELECT * FROM bck_" & Token & Name & " AS t WHERE 1 = 0", "t", False) Is Nothing Then
            Utils.WriteLog("Non se restaurou a tabla " & Name & " porque non ten copia de seguridade", True, MsgBoxStyle.Critical)
            Return False
        End If
        ' The drop, create and copy share one transaction. On an exception it is rolled back, and
        ' TransactionEnd runs in every case, after a successful return as well.
        ForAll.DH.Conexion.TransactionBegin()
        Try
            ForAll.DH.Conexion.ExecuteNonQuery("DROP TABLE " & Token & Name)
            Dim strSQL As String
            strSQL = "CREATE TABLE " & Token & Name & vbCrLf & "("
            For Each Col As ColumnDefinition In Columns
                strSQL &= Col.ToSQL(Token & Name) & ", " & vbCrLf
            Next
            strSQL = strSQL.Substring(0, strSQL.Length - 4) & ")"
            ForAll.DH.Conexion.ExecuteNonQuery(strSQL)
            AllowInsertIdentity(True, Token & Name)
            Dim strFields As String = String.Join(", ", Columns.Select(Function(c) c.Field).ToArray)
            ForAll.DH.Conexion.ExecuteNonQuery("INSERT INTO " & Token & Name & " (" & strFields & ") SELECT " & strFields & " FROM bck_" & Token & Name)
            AllowInsertIdentity(False, Token & Name)
            Return True
        Catch ex As Exception
            Utils.WriteLog("Non se restaurou a tabla " & Name & " porque: " & ex.Message, True, MsgBoxStyle.Critical)
            ForAll.DH.Conexion.TransactionRollBack()
            Return False
        Finally
            ForAll.DH.Conexion.TransactionEnd()
        End Try
    End Function
    Public Function AllowInsertIdentity(bAllow As Boolean, Optional strTableName As String = Nothing) As Boolean
        ' Without a name, the live table is meant.
        If strTableName = Nothing Then strTableName = Token & Name
        Dim strIdentityField As String = Nothing
        ' Only the first auto-increment column is looked for; a table with none needs no SET
        ' statement and counts as success.
        For Each Col As ColumnDefinition In Columns
            If Col.Extra = ColumnDefinition.TypeExtra.AutoIncrement Then
                strIdentityField = Col.Field
                Exit For
            End If
        Next
        If strIdentityField = Nothing Then Return True
        ' The driver reports -1 for a SET statement; a failure gives 0.
        Return ForAll.DH.Conexion.ExecuteNonQuery("SET IDENTITY_INSERT " & strTableName & IIf(bAllow, " ON", " OFF")) = -1
    End Function
End Class
End Namespace
