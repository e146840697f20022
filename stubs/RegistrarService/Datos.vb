' Stand-in for the registrar's XML-RPC service, for running and testing the program on this machine.
' The data the service works on, read from datos.xml and kept in memory while it runs.

Imports System.IO
Imports System.Xml

''' <summary>One account that may log in.</summary>
Public Class Cuenta
    Public Login As String
    Public Password As String
    Public Uid As String
End Class

''' <summary>One column, with the fields MySQL's DESCRIBE gives. Default is Nothing for NULL.</summary>
Public Class Columna
    Public Field As String
    Public Type As String
    Public Key As String
    Public [Default] As String
    Public Extra As String
    Public Null As String

    Public ReadOnly Property Nullable As Boolean
        Get
            Return Null <> "NO"
        End Get
    End Property
End Class

''' <summary>
''' A table: its columns, its rows and which filter the program sends for it. Campo is the column
''' compared with the filter's values. A row maps column names to text; a missing name is NULL.
''' </summary>
Public Class Tabla
    Public Nombre As String
    Public Filtro As String
    Public Campo As String
    Public Columnas As New List(Of Columna)
    Public Filas As New List(Of Dictionary(Of String, String))

    Public Function TieneColumna(strField As String) As Boolean
        Return Columnas.Exists(Function(c) c.Field = strField)
    End Function

    Public Function Columna(strField As String) As Columna
        Return Columnas.Find(Function(c) c.Field = strField)
    End Function

    ''' <summary>Sets (or, with Nothing, clears) a value; the column must exist.</summary>
    Public Sub Poner(fila As Dictionary(Of String, String), strField As String, strValor As String)
        If Not TieneColumna(strField) Then
            Throw New InvalidOperationException(String.Format("La tabla {0} no tiene la columna {1}.", Nombre, strField))
        End If
        If strValor Is Nothing Then
            fila.Remove(strField)
        Else
            fila(strField) = strValor
        End If
    End Sub

    ''' <summary>The next free number for an integer key column: its highest value plus one.</summary>
    Public Function SiguienteId(strField As String) As Integer
        Dim iMax As Integer = 0
        For Each fila In Filas
            Dim i As Integer
            If fila.ContainsKey(strField) AndAlso Integer.TryParse(fila(strField), i) AndAlso i > iMax Then iMax = i
        Next
        Return iMax + 1
    End Function

    ''' <summary>Adds a copy of the row (an empty row for Nothing) under the next free number of strField.</summary>
    Public Function Copiar(fila As Dictionary(Of String, String), strField As String) As Dictionary(Of String, String)
        Dim nueva As New Dictionary(Of String, String)
        If fila IsNot Nothing Then
            For Each kv In fila
                nueva(kv.Key) = kv.Value
            Next
        End If
        nueva(strField) = SiguienteId(strField).ToString(Globalization.CultureInfo.InvariantCulture)
        Filas.Add(nueva)
        Return nueva
    End Function
End Class

''' <summary>
''' A list filter (f3 and later): its values are the distinct values of some columns in the rows
''' of another table that belong to the account, the same list LoginInfo.UpdateData builds.
''' </summary>
Public Class Filtro
    Public Nombre As String
    Public Tabla As String
    Public Columnas As String()
End Class

Public Class Datos
    Public Cuentas As New List(Of Cuenta)
    Public Version As New Dictionary(Of String, String)
    Public Tablas As New List(Of Tabla)
    Public Filtros As New List(Of Filtro)

    Public Function Tabla(strNombre As String) As Tabla
        Return Tablas.Find(Function(t) t.Nombre = strNombre)
    End Function

    ''' <summary>
    ''' Reads the file. Layout: &lt;datos&gt; with &lt;cuenta login password uid/&gt;,
    ''' &lt;version version nivel_auth observaciones url/&gt;, &lt;filtro nombre tabla columnas/&gt;
    ''' and &lt;tabla nombre filtro campo&gt; holding &lt;columna Field Type Key Default Extra Null/&gt;
    ''' and &lt;fila column="value" .../&gt;. An attribute left out of a fila is NULL.
    ''' </summary>
    Public Shared Function Cargar(strFile As String) As Datos
        Dim doc As New XmlDocument With {.XmlResolver = Nothing}
        doc.Load(strFile)
        Dim d As New Datos
        For Each el As XmlElement In doc.DocumentElement.ChildNodes.OfType(Of XmlElement)()
            Select Case el.Name
                Case "cuenta"
                    d.Cuentas.Add(New Cuenta With {.Login = el.GetAttribute("login"), .Password = el.GetAttribute("password"), .Uid = el.GetAttribute("uid")})
                Case "version"
                    For Each a As XmlAttribute In el.Attributes
                        d.Version(a.Name) = a.Value
                    Next
                Case "filtro"
                    d.Filtros.Add(New Filtro With {.Nombre = el.GetAttribute("nombre"), .Tabla = el.GetAttribute("tabla"),
                                                   .Columnas = el.GetAttribute("columnas").Split(New Char() {","c, " "c}, StringSplitOptions.RemoveEmptyEntries)})
                Case "tabla"
                    d.Tablas.Add(LeerTabla(el))
            End Select
        Next
        d.Comprobar()
        Return d
    End Function

    Private Shared Function LeerTabla(el As XmlElement) As Tabla
        Dim t As New Tabla With {.Nombre = el.GetAttribute("nombre"), .Filtro = el.GetAttribute("filtro"), .Campo = el.GetAttribute("campo")}
        For Each hijo As XmlElement In el.ChildNodes.OfType(Of XmlElement)()
            Select Case hijo.Name
                Case "columna"
                    t.Columnas.Add(New Columna With {
                        .Field = hijo.GetAttribute("Field"),
                        .Type = hijo.GetAttribute("Type"),
                        .Key = hijo.GetAttribute("Key"),
                        .Default = If(hijo.HasAttribute("Default"), hijo.GetAttribute("Default"), Nothing),
                        .Extra = hijo.GetAttribute("Extra"),
                        .Null = If(hijo.HasAttribute("Null"), hijo.GetAttribute("Null"), "YES")})
                Case "fila"
                    Dim fila As New Dictionary(Of String, String)
                    For Each a As XmlAttribute In hijo.Attributes
                        If Not t.TieneColumna(a.Name) Then
                            Throw New InvalidDataException(String.Format("Tabla {0}: una fila usa la columna {1}, que no está definida.", t.Nombre, a.Name))
                        End If
                        fila(a.Name) = a.Value
                    Next
                    t.Filas.Add(fila)
            End Select
        Next
        Return t
    End Function

    ''' <summary>Checks that every table and filter refers to things that exist.</summary>
    Private Sub Comprobar()
        If Cuentas.Count = 0 Then Throw New InvalidDataException("No hay ninguna cuenta.")
        For Each t In Tablas
            If Not t.TieneColumna(t.Campo) Then
                Throw New InvalidDataException(String.Format("Tabla {0}: el campo de filtro {1} no es una columna.", t.Nombre, t.Campo))
            End If
            If t.Filtro <> "f1" AndAlso t.Filtro <> "f2" AndAlso Not Filtros.Exists(Function(f) f.Nombre = t.Filtro) Then
                Throw New InvalidDataException(String.Format("Tabla {0}: el filtro {1} no está definido.", t.Nombre, t.Filtro))
            End If
        Next
        For Each f In Filtros
            Dim t = Tabla(f.Tabla)
            If t Is Nothing Then Throw New InvalidDataException(String.Format("Filtro {0}: no existe la tabla {1}.", f.Nombre, f.Tabla))
            For Each c In f.Columnas
                If Not t.TieneColumna(c) Then Throw New InvalidDataException(String.Format("Filtro {0}: la tabla {1} no tiene la columna {2}.", f.Nombre, f.Tabla, c))
            Next
        Next
    End Sub

    ''' <summary>
    ''' The values a filter stands for in this account: f1 the uid, f2 the login, a list filter the
    ''' distinct non-NULL values of its columns in its table's rows of the account.
    ''' </summary>
    Public Function ValoresDeFiltro(cta As Cuenta, strFiltro As String, Optional iProfundidad As Integer = 0) As HashSet(Of String)
        Dim valores As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        If iProfundidad > Tablas.Count Then Throw New InvalidDataException("Los filtros dependen unos de otros en círculo.")
        Select Case strFiltro
            Case "f1" : valores.Add(cta.Uid)
            Case "f2" : valores.Add(cta.Login)
            Case Else
                Dim f = Filtros.Find(Function(x) x.Nombre = strFiltro)
                If f Is Nothing Then Return valores
                For Each fila In FilasDeCuenta(cta, Tabla(f.Tabla), iProfundidad + 1)
                    For Each c In f.Columnas
                        If fila.ContainsKey(c) AndAlso fila(c) <> "" Then valores.Add(fila(c).Trim())
                    Next
                Next
        End Select
        Return valores
    End Function

    ''' <summary>The rows of a table that belong to the account, in file order.</summary>
    Public Function FilasDeCuenta(cta As Cuenta, t As Tabla, Optional iProfundidad As Integer = 0) As List(Of Dictionary(Of String, String))
        Dim valores = ValoresDeFiltro(cta, t.Filtro, iProfundidad)
        Return t.Filas.FindAll(Function(fila) fila.ContainsKey(t.Campo) AndAlso valores.Contains(fila(t.Campo).Trim()))
    End Function
End Class
