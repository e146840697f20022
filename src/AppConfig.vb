' Holds one shared configuration object for the process, with the path of a local database file
' and its password, and hands out database connections built from both values. Callers reach it
' through Instancia, then use Conexion for a cached shared connection or GetIndependentConexionDB
' for a separate one.
Imports System.Security.Cryptography


Public NotInheritable Class AppConfig
    Private Shared _instance As AppConfig
    Dim strDbServer As String
    Const strDbPass As String = "<DB_PASSWORD>"
    Dim con As solviLia.DB.Connection
    Dim conGr As DB.Connection
    Private Sub New()
        ' Drops the last folder from the per-user application data path and appends the database
        ' file name, so a path ending in \A\B\C becomes \A\B\DB\DBInfo.sdf.
        strDbServer = (My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).Substring(0, (My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData).LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\DB\DBInfo.sdf"
    End Sub
    Public Shared ReadOnly Property Instancia() As AppConfig
        Get
            If _instance Is Nothing Then
                _instance = New AppConfig
            End If
            Return _instance
        End Get
    End Property
    Public ReadOnly Property DbServer() As String
        Get
            Return strDbServer
        End Get
    End Property

    Public ReadOnly Property DbPass() As String
        Get
            Return strDbPass
        End Get
    End Property
    Public ReadOnly Property Conexion() As solviLia.DB.Connection
        Get
            ' Creates the shared connection on first use and again whenever the cached one reports
            ' Closed; any other state reuses the existing object.
            If con Is Nothing Then
                SolviLia.Utils.WriteLog("Crea a conexión... ", False, MsgBoxStyle.Information)
                con = New solviLia.DB.Connection(strDbServer, strDbPass)
            Else
                If (con.State = System.Data.ConnectionState.Closed) Then
                    SolviLia.Utils.WriteLog("Crea a conexión... ", False, MsgBoxStyle.Information)
                    con = New solviLia.DB.Connection(strDbServer, strDbPass)
                End If
            End If
            Return con
        End Get
    End Property

    ''' <summary>
    ''' Builds a new connection on every call without caching it, so it is kept apart from the one
    ''' that Conexion returns.
    ''' </summary>
    Public Function GetIndependentConexionDB() As solviLia.DB.Connection

        Return New solviLia.DB.Connection(strDbServer, strDbPass)

    End Function

End Class
