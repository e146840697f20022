' Stand-in for SQL Server Compact (System.Data.SqlServerCe): only the members solviLia calls,
' handing on to SQLite through Mono.Data.Sqlite. The password in the connection string is
' dropped (SQLite does not use it), and the few SQL Server Compact forms the program sends that
' SQLite lacks are rewritten by Sql.Reescribir before SQLite sees them.
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>The file opened is not a database this engine can read.</summary>
    Public Class SqlCeInvalidDatabaseFormatException
        Inherits DbException
        Public Sub New(ByVal mensaxe As String, ByVal interna As Exception)
            MyBase.New(mensaxe, interna)
        End Sub
    End Class

    Public Class SqlCeConnection
        Private ReadOnly strRuta As String
        Private cn As SqliteConnection
        ' Transactions begun and not yet ended, innermost last; commands join the innermost.
        Private ReadOnly abertas As New List(Of SqlCeTransaction)

        Public Sub New(ByVal connectionString As String)
            strRuta = Sql.RutaDe(connectionString)
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If cn Is Nothing Then Return ConnectionState.Closed
                Return cn.State
            End Get
        End Property

        ''' <summary>Opens (creating the file if missing) and raises
        ''' SqlCeInvalidDatabaseFormatException when the file is not a SQLite database.</summary>
        Public Sub Open()
            If cn Is Nothing Then cn = Sql.NovaConexion(strRuta)
            Sql.Abrir(cn)
        End Sub

        Public Function BeginTransaction() As SqlCeTransaction
            Dim tr As New SqlCeTransaction(Me, cn.BeginTransaction())
            abertas.Add(tr)
            Return tr
        End Function

        Friend ReadOnly Property Interna As SqliteConnection
            Get
                Return cn
            End Get
        End Property

        Friend ReadOnly Property TransaccionActual As SqliteTransaction
            Get
                If abertas.Count = 0 Then Return Nothing
                Return abertas(abertas.Count - 1).Interna
            End Get
        End Property

        Friend Sub Rematada(ByVal tr As SqlCeTransaction, ByVal bTodas As Boolean)
            ' A SQLite rollback ends every nested level at once.
            If bTodas Then abertas.Clear() Else abertas.Remove(tr)
        End Sub
    End Class

    Public Class SqlCeTransaction
        Private ReadOnly con As SqlCeConnection
        Friend ReadOnly Interna As SqliteTransaction

        Friend Sub New(ByVal conexion As SqlCeConnection, ByVal tr As SqliteTransaction)
            con = conexion
            Interna = tr
        End Sub

        Public Sub Commit()
            Try
                Interna.Commit()
            Finally
                con.Rematada(Me, False)
            End Try
        End Sub

        Public Sub Rollback()
            Try
                Interna.Rollback()
            Finally
                con.Rematada(Me, True)
            End Try
        End Sub
    End Class

    Public Class SqlCeCommand
        Private ReadOnly strSQL As String
        Private ReadOnly con As SqlCeConnection

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            strSQL = commandText
            con = connection
        End Sub

        ''' <summary>Rows changed by INSERT, UPDATE or DELETE; -1 for other statements (CREATE,
        ''' DROP...) as SQL Server Compact gives, where SQLite would repeat the last count;
        ''' SET IDENTITY_INSERT, which is not run, gives -1 too.</summary>
        Public Function ExecuteNonQuery() As Integer
            Dim texto As String = Sql.Reescribir(strSQL)
            If texto Is Nothing Then Return -1
            Using cmd As SqliteCommand = Sql.Comando(texto, con)
                Dim n As Integer = cmd.ExecuteNonQuery()
                If Sql.reCambiaFilas.IsMatch(texto) Then Return n
                Return -1
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Dim texto As String = Sql.Reescribir(strSQL)
            If texto Is Nothing Then Return Nothing
            Using cmd As SqliteCommand = Sql.Comando(texto, con)
                Return cmd.ExecuteScalar()
            End Using
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Private ReadOnly strSQL As String
        Private ReadOnly con As SqlCeConnection
        Friend ReadOnly Interno As New SqliteDataAdapter()

        Public Sub New(ByVal selectCommandText As String, ByVal connection As SqlCeConnection)
            strSQL = selectCommandText
            con = connection
        End Sub

        Public Property MissingSchemaAction As MissingSchemaAction
            Get
                Return Interno.MissingSchemaAction
            End Get
            Set(ByVal value As MissingSchemaAction)
                Interno.MissingSchemaAction = value
            End Set
        End Property

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim texto As String = Sql.Reescribir(strSQL)
            If texto Is Nothing Then Return 0
            ' The command is made now, so it joins whatever transaction is open at fill time.
            Interno.SelectCommand = Sql.Comando(texto, con)
            ' SQLite gives the columns on the outer side of a LEFT JOIN the keys and NOT NULL of their
            ' tables, so a row without a match would break them; SQL Server Compact has them nullable.
            If Sql.reLeftJoin.IsMatch(texto) Then dataSet.EnforceConstraints = False
            If Interno.MissingSchemaAction <> MissingSchemaAction.AddWithKey OrElse Not ClavesDeVariasTaboas() Then Return Interno.Fill(dataSet, srcTable)
            ' As with SQL Server Compact, a key spread over several tables of a join gives no primary key.
            Interno.MissingSchemaAction = MissingSchemaAction.Add
            Try
                Return Interno.Fill(dataSet, srcTable)
            Finally
                Interno.MissingSchemaAction = MissingSchemaAction.AddWithKey
            End Try
        End Function

        Private Function ClavesDeVariasTaboas() As Boolean
            Dim taboas As New HashSet(Of String)
            Using lector = Interno.SelectCommand.ExecuteReader(CommandBehavior.KeyInfo Or CommandBehavior.SchemaOnly)
                For Each fila As DataRow In lector.GetSchemaTable().Rows
                    If fila("IsKey") IsNot DBNull.Value AndAlso CBool(fila("IsKey")) Then taboas.Add(CStr(fila("BaseTableName")))
                Next
            End Using
            Return taboas.Count > 1
        End Function
    End Class

    Public Class SqlCeCommandBuilder
        Private ReadOnly Interno As SqliteCommandBuilder

        Public Sub New(ByVal adapter As SqlCeDataAdapter)
            Interno = New SqliteCommandBuilder(adapter.Interno)
        End Sub
    End Class

    Public Class SqlCeEngine
        Private ReadOnly strRuta As String

        Public Sub New(ByVal connectionString As String)
            strRuta = Sql.RutaDe(connectionString)
        End Sub

        ''' <summary>Nothing to do for a SQLite file; any other file cannot be converted.</summary>
        Public Sub Upgrade()
            If Not IO.File.Exists(strRuta) Then
                Throw New IO.FileNotFoundException("Non existe a base de datos " & strRuta & ".", strRuta)
            End If
            Using cn As SqliteConnection = Sql.NovaConexion(strRuta)
                Try
                    Sql.Abrir(cn)
                Catch ex As SqlCeInvalidDatabaseFormatException
                    Throw New InvalidOperationException("O ficheiro " & strRuta & " non é unha base de datos SQLite: " &
                        "este substituto de SQL Server Compact non pode converter un ficheiro .sdf de SQL Server Compact. " &
                        "Móvao ou bórreo para que se cree unha base de datos nova baleira.", ex)
                End Try
            End Using
        End Sub
    End Class

    ''' <summary>Shared helpers: connection strings, commands and the SQL rewrite.</summary>
    Friend Module Sql

        ''' <summary>The Data Source of a SQL Server Compact connection string, with "\" turned
        ''' into the local directory separator. Password and the rest are dropped.</summary>
        Function RutaDe(ByVal connectionString As String) As String
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = connectionString
            Dim ruta As Object = Nothing
            If Not b.TryGetValue("Data Source", ruta) Then Throw New ArgumentException("Falta Data Source na cadea de conexión.")
            Return CStr(ruta).Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        Function NovaConexion(ByVal ruta As String) As SqliteConnection
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = ruta
            Return New SqliteConnection(b.ConnectionString)
        End Function

        ''' <summary>Opens the connection and reads once, since SQLite only notices a foreign file
        ''' on a read; a foreign file closes it again and raises
        ''' SqlCeInvalidDatabaseFormatException.</summary>
        Sub Abrir(ByVal cn As SqliteConnection)
            Try
                cn.Open()
                Using cmd As SqliteCommand = cn.CreateCommand()
                    cmd.CommandText = "SELECT count(*) FROM sqlite_master"
                    cmd.ExecuteScalar()
                End Using
            Catch ex As SqliteException When ex.ErrorCode = SQLiteErrorCode.NotADatabase _
                                             OrElse ex.Message.Contains("not a database") _
                                             OrElse ex.Message.Contains("encrypted")
                cn.Close()
                Throw New SqlCeInvalidDatabaseFormatException("O ficheiro non é unha base de datos SQLite: " & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>A SQLite command on the connection, inside its open transaction if any.</summary>
        Function Comando(ByVal texto As String, ByVal con As SqlCeConnection) As SqliteCommand
            Dim cmd As New SqliteCommand(texto, con.Interna)
            cmd.Transaction = con.TransaccionActual
            Return cmd
        End Function

        Friend ReadOnly reLeftJoin As New Regex("\bLEFT\s+(OUTER\s+)?JOIN\b", RegexOptions.IgnoreCase)
        Friend ReadOnly reCambiaFilas As New Regex("^\s*(INSERT|UPDATE|DELETE)\s", RegexOptions.IgnoreCase)
        Private ReadOnly reIdentityInsert As New Regex("^\s*SET\s+IDENTITY_INSERT\s+\S+\s+(ON|OFF)\s*;?\s*$", RegexOptions.IgnoreCase)
        Private ReadOnly reArrobaIdentity As New Regex("^\s*SELECT\s+@@IDENTITY\s*;?\s*$", RegexOptions.IgnoreCase)
        Private ReadOnly reDeleteSenFrom As New Regex("^(\s*DELETE)\s+(?!\s)(?!FROM\s)", RegexOptions.IgnoreCase)
        Private ReadOnly reCreateTable As New Regex("^\s*CREATE\s+TABLE\s", RegexOptions.IgnoreCase)
        ' "<column> <type>[(...)][ DEFAULT x] IDENTITY[(seed,step)]", as ColumnDefinition.ToSQL writes it.
        Private ReadOnly reIdentity As New Regex(
            "(?<=[(,]\s*)(?<col>[\w\[\]""]+)\s+\w+(\s*\([^)]*\))?(?<def>\s+DEFAULT\s+('[^']*'|[^\s,)]+))?\s+IDENTITY(\s*\(\s*-?\d+\s*,\s*-?\d+\s*\))?(?<resto>[^,]*)",
            RegexOptions.IgnoreCase)
        ' "+" joining text around CASE expressions ("case ... end+' '+case ..."), which SQLite adds as numbers.
        Private ReadOnly reFinMais As New Regex("\b(end)\s*\+", RegexOptions.IgnoreCase)
        Private ReadOnly reMaisCase As New Regex("\+\s*(case)\b", RegexOptions.IgnoreCase)

        ''' <summary>
        ''' Rewrites the SQL Server Compact forms SQLite lacks; Nothing means there is nothing to run.
        ''' "SET IDENTITY_INSERT t ON|OFF" gives Nothing (SQLite accepts explicit ids anyway);
        ''' "SELECT @@IDENTITY" gives "SELECT last_insert_rowid()"; "DELETE t WHERE ..." gives
        ''' "DELETE FROM t WHERE ..."; in CREATE TABLE, "id integer IDENTITY CONSTRAINT pk PRIMARY
        ''' KEY" gives "id INTEGER CONSTRAINT pk PRIMARY KEY", which SQLite numbers by itself;
        ''' in a query, "end+' '+case" gives "end||' '||case" (text joined, not added).
        ''' </summary>
        Function Reescribir(ByVal texto As String) As String
            If texto Is Nothing Then Return Nothing
            If reIdentityInsert.IsMatch(texto) Then Return Nothing
            If reArrobaIdentity.IsMatch(texto) Then Return "SELECT last_insert_rowid()"
            If reDeleteSenFrom.IsMatch(texto) Then Return reDeleteSenFrom.Replace(texto, "$1 FROM ", 1)
            If reCreateTable.IsMatch(texto) Then
                Dim bTenPK As Boolean = texto.ToUpperInvariant().Contains("PRIMARY KEY")
                Return reIdentity.Replace(texto,
                    Function(m As Match)
                        ' Only an INTEGER PRIMARY KEY column numbers rows in SQLite; an identity
                        ' column that is not the key becomes it if the table has no other key.
                        Dim resto As String = m.Groups("resto").Value
                        If Not bTenPK Then resto = " PRIMARY KEY" & resto
                        Return m.Groups("col").Value & " INTEGER" & m.Groups("def").Value & resto
                    End Function)
            End If
            If reCambiaFilas.IsMatch(texto) Then Return texto
            Return reMaisCase.Replace(reFinMais.Replace(texto, "$1||"), "||$1")
        End Function
    End Module

End Namespace
