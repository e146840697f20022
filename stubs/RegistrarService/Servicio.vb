' Stand-in for the registrar's XML-RPC service, for running and testing the program on this machine.
' The four methods the program calls (see src/XmlRpc/XmlRPCDH.vb), answered from the data file.

Imports System.Globalization
Imports System.Text.RegularExpressions
Imports CookComputing.XmlRpc

''' <summary>Raised for a call the service cannot take; it goes back as an XML-RPC fault.</summary>
Public Class FalloRpc
    Inherits Exception
    Public Codigo As Integer
    Public Sub New(iCodigo As Integer, strTexto As String)
        MyBase.New(strTexto)
        Codigo = iCodigo
    End Sub
End Class

Public Class Servicio
    Private ReadOnly d As Datos

    Public Sub New(datos As Datos)
        d = datos
    End Sub

    ''' <summary>Runs one call. Wrong user or password gives False for every method.</summary>
    Public Function Llamar(strMetodo As String, p As Object()) As Object
        Dim iParams As Integer
        Select Case strMetodo
            Case "loginSolviLia", "getStructureTables" : iParams = 2
            Case "getData" : iParams = 6
            Case "execute" : iParams = 5
            Case Else : Throw New FalloRpc(-32601, "Método desconocido: " & strMetodo)
        End Select
        If p.Length <> iParams Then
            Throw New FalloRpc(-32602, String.Format("{0} lleva {1} parámetros, no {2}.", strMetodo, iParams, p.Length))
        End If
        Dim cta = d.Cuentas.Find(Function(c) c.Login = Texto(p(0)) AndAlso c.Password = Texto(p(1)))
        If cta Is Nothing Then Return False
        Select Case strMetodo
            Case "loginSolviLia" : Return Login(cta)
            Case "getStructureTables" : Return Estructura()
            Case "getData" : Return GetData(cta, Texto(p(2)), p(3), Entero(p(4), "start"), Entero(p(5), "count"))
            Case Else : Return Execute(cta, Texto(p(2)), Texto(p(3)), p(4))
        End Select
    End Function

#Region "login, structure, data"

    Private Function Login(cta As Cuenta) As XmlRpcStruct
        Dim version As New XmlRpcStruct
        For Each kv In d.Version
            version(kv.Key) = kv.Value
        Next
        ' Filter name to the names of the tables that use it.
        Dim tablas As New XmlRpcStruct
        For Each t In d.Tablas
            If Not tablas.ContainsKey(t.Filtro) Then tablas(t.Filtro) = New List(Of Object)
            tablas(t.Filtro).Add(t.Nombre)
        Next
        For Each k In New ArrayList(tablas.Keys)
            tablas(k) = CType(tablas(k), List(Of Object)).ToArray()
        Next
        Dim r As New XmlRpcStruct
        Dim iUid As Integer
        r("uid") = If(Integer.TryParse(cta.Uid, iUid), CObj(iUid), cta.Uid)
        r("version") = version
        r("tablas") = tablas
        Return r
    End Function

    Private Function Estructura() As XmlRpcStruct
        Dim r As New XmlRpcStruct
        For Each t In d.Tablas
            Dim cols As New List(Of Object)
            For Each c In t.Columnas
                Dim s As New XmlRpcStruct
                s("Field") = c.Field
                s("Type") = c.Type
                s("Key") = c.Key
                s("Default") = c.Default
                s("Extra") = c.Extra
                s("Null") = c.Null
                cols.Add(s)
            Next
            r(t.Nombre) = cols.ToArray()
        Next
        Return r
    End Function

    ''' <summary>
    ''' The account's rows of the table whose filter column holds one of the values sent (a single
    ''' value or an array), from row iStart, at most iCount of them, and how many there are.
    ''' </summary>
    Private Function GetData(cta As Cuenta, strTabla As String, oFiltro As Object, iStart As Integer, iCount As Integer) As XmlRpcStruct
        Dim t = d.Tabla(strTabla)
        If t Is Nothing Then Throw New FalloRpc(2, "Tabla desconocida: " & strTabla)
        Dim pedidos As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        If TypeOf oFiltro Is Array Then
            For Each o In CType(oFiltro, Array)
                If o IsNot Nothing Then pedidos.Add(Texto(o).Trim())
            Next
        ElseIf oFiltro IsNot Nothing Then
            pedidos.Add(Texto(oFiltro).Trim())
        End If
        Dim filas = d.FilasDeCuenta(cta, t).FindAll(Function(f) pedidos.Contains(f(t.Campo).Trim()))
        Dim datos As New List(Of Object)
        Dim i As Integer = Math.Max(iStart, 0)
        While i < filas.Count AndAlso datos.Count < iCount
            datos.Add(FilaRpc(t, filas(i)))
            i += 1
        End While
        Dim r As New XmlRpcStruct
        r("datos") = datos.ToArray()
        r("total") = filas.Count
        Return r
    End Function

    ''' <summary>
    ''' A row as a struct keyed by column name. Whole-number types go as int, decimal/float/double
    ''' as double, everything else (text, enum, dates) as string. A NULL in a nullable column is
    ''' left out; in a NOT NULL column it becomes the column's default, else 0, "" or the zero date.
    ''' </summary>
    Private Function FilaRpc(t As Tabla, fila As Dictionary(Of String, String)) As XmlRpcStruct
        Dim s As New XmlRpcStruct
        For Each c In t.Columnas
            Dim v As String = Nothing
            If fila.ContainsKey(c.Field) Then v = fila(c.Field)
            Dim strTipo = c.Type.ToLowerInvariant()
            If v Is Nothing Then
                If c.Nullable Then Continue For
                v = c.Default
                If v Is Nothing Then
                    If EsEntero(strTipo) OrElse EsDecimal(strTipo) Then
                        v = "0"
                    ElseIf strTipo = "date" Then
                        v = "0000-00-00"
                    ElseIf strTipo = "datetime" Then
                        v = "0000-00-00 00:00:00"
                    Else
                        v = ""
                    End If
                End If
            End If
            Dim iValor As Integer, dValor As Double
            If EsEntero(strTipo) AndAlso Integer.TryParse(v, NumberStyles.Integer, CultureInfo.InvariantCulture, iValor) Then
                s(c.Field) = iValor
            ElseIf EsDecimal(strTipo) AndAlso Double.TryParse(v, NumberStyles.Float, CultureInfo.InvariantCulture, dValor) Then
                s(c.Field) = dValor
            Else
                s(c.Field) = v
            End If
        Next
        Return s
    End Function

    Private Shared Function EsEntero(strTipo As String) As Boolean
        Return strTipo.StartsWith("int") OrElse strTipo.StartsWith("smallint") OrElse strTipo.StartsWith("tinyint") OrElse
               strTipo.StartsWith("mediumint") OrElse strTipo.StartsWith("bigint")
    End Function

    Private Shared Function EsDecimal(strTipo As String) As Boolean
        Return strTipo.StartsWith("decimal") OrElse strTipo.StartsWith("float") OrElse strTipo.StartsWith("double")
    End Function

#End Region

#Region "execute"

    ' Tables and columns the orders change. Which table holds what is described in datos.xml.
    Private Const T_DOMINIOS = "t1", T_REGISTRO = "t3", T_CONTACTOS = "t4", T_PAGOS = "t5", T_FACTURACION = "t10", T_SERVICIOS = "t11"

    ' Role prefix of the contact keys the program sends (Pendings uses the TipoAccion names,
    ' frmTables uses AuxBilling) to the t3 column holding that role's contact id.
    Private Shared ReadOnly Roles As String(,) = {
        {"Registrant", "registrant"}, {"AuxBilling", "billing"}, {"Admin", "admin"}, {"Tech", "tech"}, {"Billing", "billing"}}

    ' Field part of the contact keys (ForAll.ColFieldsContacts) to the t4 column.
    Private Shared ReadOnly CamposContacto As New Dictionary(Of String, String) From {
        {"FirstName", "nombre"}, {"LastName", "apellidos"}, {"Address1", "direccion"}, {"City", "poblacion"},
        {"Country", "pais"}, {"StateProvince", "provincia"}, {"PostalCode", "cp"}, {"Phone", "telefono"},
        {"Fax", "fax"}, {"EmailAddress", "email_contacto"}, {"OrganizationName", "empresa"}, {"Identificacion", "nif"}}

    ' The t3 columns holding a contact id, in the order the roles are changed.
    Private Shared ReadOnly ColumnasRol As String() = {"registrant", "admin", "tech", "billing"}

    ' Keys of establecerNicHandle to the t3 column holding that role's NIC handle.
    Private Shared ReadOnly RolesNic As New Dictionary(Of String, String) From {
        {"Admin", "nic_admin"}, {"Tech", "nic_tech"}, {"Billing", "nic_billing"}, {"AuxBilling", "nic_billing"}}

    ''' <summary>Applies the order and gives True, or a text saying why it was not applied.</summary>
    Private Function Execute(cta As Cuenta, strDominio As String, strOrden As String, oParams As Object) As Object
        Dim tDom = d.Tabla(T_DOMINIOS)
        Dim filaDom = d.FilasDeCuenta(cta, tDom).Find(Function(f) String.Equals(f("dominio"), strDominio.Trim(), StringComparison.OrdinalIgnoreCase))
        If filaDom Is Nothing Then Return String.Format("El dominio «{0}» no pertenece a esta cuenta.", strDominio)
        Dim params As New Dictionary(Of String, Object)
        If oParams IsNot Nothing Then
            If Not TypeOf oParams Is IDictionary Then Return "Los parámetros de la orden tienen que ser un struct."
            For Each e As DictionaryEntry In CType(oParams, IDictionary)
                params(Texto(e.Key)) = e.Value
            Next
        End If
        If Valor(filaDom, "estado") = "DST" Then Return String.Format("El dominio {0} está desactivado y no admite cambios.", filaDom("dominio"))

        Dim strError As String
        Select Case strOrden
            Case "cambioDns" : strError = CambioDns(filaDom, params)
            Case "cambioContactos" : strError = CambioContactos(filaDom, params)
            Case "establecerNicHandle" : strError = EstablecerNicHandle(filaDom, params)
            Case "activaAuto" : strError = ActivaAuto(cta, filaDom, params)
            Case "desactivaAuto" : strError = DesactivaAuto(filaDom, params)
            Case "bloqueo", "desbloqueo" : strError = Bloqueo(filaDom, params, strOrden = "bloqueo")
            Case "activarProtWhois", "desactivarProtWhois" : strError = ProtWhois(cta, filaDom, params, strOrden = "activarProtWhois")
            Case Else : strError = "Orden desconocida: " & strOrden
        End Select
        If strError IsNot Nothing Then Return strError
        Return True
    End Function

    ''' <summary>The domain's row in t3 (registry data: contacts, DNS, state).</summary>
    Private Function FilaRegistro(filaDom As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Return d.Tabla(T_REGISTRO).Filas.Find(Function(f) String.Equals(Valor(f, "dominio"), filaDom("dominio"), StringComparison.OrdinalIgnoreCase))
    End Function

    Private Shared Function SinParametros(params As Dictionary(Of String, Object), strOrden As String) As String
        If params.Count = 0 Then Return Nothing
        Return String.Format("La orden {0} no lleva parámetros ({1}).", strOrden, String.Join(", ", params.Keys))
    End Function

    ''' <summary>
    ''' Keys DnsN (N from 1 to the number of dns columns) with the server names. The servers sent
    ''' become the domain's whole list, in the order of N, from dns1 on; the other columns empty.
    ''' </summary>
    Private Function CambioDns(filaDom As Dictionary(Of String, String), params As Dictionary(Of String, Object)) As String
        Dim tReg = d.Tabla(T_REGISTRO)
        Dim filaReg = FilaRegistro(filaDom)
        If filaReg Is Nothing Then Return "El dominio no tiene datos de registro."
        Dim iHuecos = tReg.Columnas.Where(Function(c) Regex.IsMatch(c.Field, "^dns\d+$")).Count()
        Dim servidores As New SortedDictionary(Of Integer, String)
        For Each kv In params
            Dim m = Regex.Match(kv.Key, "^dns(\d+)$", RegexOptions.IgnoreCase)
            If Not m.Success Then Return "Parámetro desconocido para cambioDns: " & kv.Key
            Dim n = CInt(m.Groups(1).Value)
            If n < 1 OrElse n > iHuecos Then Return String.Format("{0}: solo hay sitio para {1} servidores DNS.", kv.Key, iHuecos)
            Dim strServidor = Texto(kv.Value).Trim()
            If strServidor = "" Then Continue For
            servidores(n) = strServidor
        Next
        Dim i As Integer = 1
        For Each s In servidores.Values
            tReg.Poner(filaReg, "dns" & i, s)
            i += 1
        Next
        For j As Integer = i To iHuecos
            tReg.Poner(filaReg, "dns" & j, Nothing)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Keys are a role prefix (Registrant, Admin, Tech, Billing or AuxBilling) and a contact field
    ''' (FirstName ... Identificacion); "" empties the field. Each role's contact is changed in
    ''' place when no other domain or role uses it, else the role gets a new contact with the data.
    ''' </summary>
    Private Function CambioContactos(filaDom As Dictionary(Of String, String), params As Dictionary(Of String, Object)) As String
        Dim tReg = d.Tabla(T_REGISTRO), tCon = d.Tabla(T_CONTACTOS)
        Dim filaReg = FilaRegistro(filaDom)
        If filaReg Is Nothing Then Return "El dominio no tiene datos de registro."
        If params.Count = 0 Then Return "No se ha indicado ningún dato de contacto."

        ' t3 role column -> (t4 column -> new value)
        Dim cambios As New Dictionary(Of String, Dictionary(Of String, String))
        For Each kv In params
            Dim strRol As String = Nothing, strCampo As String = Nothing
            For i As Integer = 0 To Roles.GetLength(0) - 1
                If kv.Key.StartsWith(Roles(i, 0)) AndAlso CamposContacto.ContainsKey(kv.Key.Substring(Roles(i, 0).Length)) Then
                    strRol = Roles(i, 1)
                    strCampo = CamposContacto(kv.Key.Substring(Roles(i, 0).Length))
                    Exit For
                End If
            Next
            If strRol Is Nothing Then Return "Parámetro desconocido para cambioContactos: " & kv.Key
            Dim strValor = Texto(kv.Value).Trim()
            If Not cambios.ContainsKey(strRol) Then cambios(strRol) = New Dictionary(Of String, String)
            cambios(strRol)(strCampo) = If(strValor = "", Nothing, strValor)
        Next

        For Each rol In cambios.OrderBy(Function(kv) Array.IndexOf(ColumnasRol, kv.Key))
            Dim idActual = Valor(filaReg, rol.Key)
            Dim destino = tCon.Filas.Find(Function(f) idActual <> "" AndAlso Valor(f, "id") = idActual)
            ' How many (domain, role) places use the current contact, in any account.
            Dim iUsos = 0
            For Each f In tReg.Filas
                For Each r In ColumnasRol
                    If idActual <> "" AndAlso Valor(f, r) = idActual Then iUsos += 1
                Next
            Next
            If destino Is Nothing OrElse iUsos > 1 Then
                destino = tCon.Copiar(destino, "id")
                tReg.Poner(filaReg, rol.Key, destino("id"))
            End If
            For Each kv In rol.Value
                tCon.Poner(destino, kv.Key, kv.Value)
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>Keys Admin, Tech, Billing with a NIC handle.</summary>
    Private Function EstablecerNicHandle(filaDom As Dictionary(Of String, String), params As Dictionary(Of String, Object)) As String
        Dim tReg = d.Tabla(T_REGISTRO)
        Dim filaReg = FilaRegistro(filaDom)
        If filaReg Is Nothing Then Return "El dominio no tiene datos de registro."
        If params.Count = 0 Then Return "No se ha indicado ningún identificador NIC."
        Dim nuevos As New Dictionary(Of String, String)
        For Each kv In params
            If Not RolesNic.ContainsKey(kv.Key) Then Return "Parámetro desconocido para establecerNicHandle: " & kv.Key
            nuevos(RolesNic(kv.Key)) = Texto(kv.Value).Trim()
        Next
        For Each kv In nuevos
            tReg.Poner(filaReg, kv.Key, kv.Value)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' years (a number) and metodoId (an id of the account's payment data in t5). Sets
    ''' autorenovacion to S with the period in months, and makes the domain's billing record in t10
    ''' pay with that method; a billing record other domains share is copied for this one first.
    ''' </summary>
    Private Function ActivaAuto(cta As Cuenta, filaDom As Dictionary(Of String, String), params As Dictionary(Of String, Object)) As String
        For Each k In params.Keys
            If k <> "years" AndAlso k <> "metodoId" Then Return "Parámetro desconocido para activaAuto: " & k
        Next
        If Not params.ContainsKey("years") Then Return "Falta el parámetro years."
        If Not params.ContainsKey("metodoId") Then Return "Falta el parámetro metodoId."
        Dim iAnos As Integer
        If Not Integer.TryParse(Texto(params("years")), NumberStyles.Integer, CultureInfo.InvariantCulture, iAnos) Then
            Return String.Format("years tiene que ser un número de años, no «{0}».", Texto(params("years")))
        End If
        Dim strMetodo = Texto(params("metodoId")).Trim()
        Dim pago = d.FilasDeCuenta(cta, d.Tabla(T_PAGOS)).Find(Function(f) Valor(f, "id") = strMetodo)
        If pago Is Nothing Then Return String.Format("La forma de pago {0} no existe en esta cuenta.", strMetodo)

        Dim tDom = d.Tabla(T_DOMINIOS), tFac = d.Tabla(T_FACTURACION)
        Dim strFac = Valor(filaDom, "facturacion_id")
        Dim fac = tFac.Filas.Find(Function(f) strFac <> "" AndAlso Valor(f, "facturacion_id") = strFac)
        If fac Is Nothing OrElse Valor(fac, "facturacion_detalles_pago_id") <> strMetodo Then
            Dim bCompartida = tDom.Filas.Exists(Function(f) f IsNot filaDom AndAlso Valor(f, "facturacion_id") = strFac)
            If fac Is Nothing OrElse bCompartida Then
                fac = tFac.Copiar(fac, "facturacion_id")
                tDom.Poner(filaDom, "facturacion_id", fac("facturacion_id"))
            End If
            tFac.Poner(fac, "facturacion_detalles_pago_id", strMetodo)
        End If
        tDom.Poner(filaDom, "autorenovacion", "S")
        tDom.Poner(filaDom, "autorenovacion_periodo", (iAnos * 12).ToString(CultureInfo.InvariantCulture))
        Return Nothing
    End Function

    Private Function DesactivaAuto(filaDom As Dictionary(Of String, String), params As Dictionary(Of String, Object)) As String
        Dim strError = SinParametros(params, "desactivaAuto")
        If strError IsNot Nothing Then Return strError
        Dim tDom = d.Tabla(T_DOMINIOS)
        tDom.Poner(filaDom, "autorenovacion", "N")
        tDom.Poner(filaDom, "autorenovacion_periodo", Nothing)
        Return Nothing
    End Function

    ''' <summary>The transfer lock is the registry state in t3: clientTransferProhibited or ok.</summary>
    Private Function Bloqueo(filaDom As Dictionary(Of String, String), params As Dictionary(Of String, Object), bBloquear As Boolean) As String
        Dim strError = SinParametros(params, If(bBloquear, "bloqueo", "desbloqueo"))
        If strError IsNot Nothing Then Return strError
        Dim filaReg = FilaRegistro(filaDom)
        If filaReg Is Nothing Then Return "El dominio no tiene datos de registro."
        d.Tabla(T_REGISTRO).Poner(filaReg, "estado", If(bBloquear, "clientTransferProhibited", "ok"))
        Return Nothing
    End Function

    ''' <summary>Switches the domain's WHO service in t11 on (activo S) or off (N).</summary>
    Private Function ProtWhois(cta As Cuenta, filaDom As Dictionary(Of String, String), params As Dictionary(Of String, Object), bActivar As Boolean) As String
        Dim strError = SinParametros(params, If(bActivar, "activarProtWhois", "desactivarProtWhois"))
        If strError IsNot Nothing Then Return strError
        Dim tSer = d.Tabla(T_SERVICIOS)
        Dim servicios = d.FilasDeCuenta(cta, tSer).FindAll(Function(f) String.Equals(Valor(f, "dominio"), filaDom("dominio"), StringComparison.OrdinalIgnoreCase) AndAlso Valor(f, "familia") = "WHO")
        If servicios.Count = 0 Then Return String.Format("El dominio {0} no tiene contratada la protección de datos whois.", filaDom("dominio"))
        For Each f In servicios
            tSer.Poner(f, "activo", If(bActivar, "S", "N"))
        Next
        Return Nothing
    End Function

#End Region

#Region "helpers"

    Private Shared Function Valor(fila As Dictionary(Of String, String), strField As String) As String
        If fila IsNot Nothing AndAlso fila.ContainsKey(strField) AndAlso fila(strField) IsNot Nothing Then Return fila(strField)
        Return ""
    End Function

    Private Shared Function Texto(o As Object) As String
        If o Is Nothing Then Return ""
        Return Convert.ToString(o, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function Entero(o As Object, strNombre As String) As Integer
        Dim i As Integer
        If Integer.TryParse(Texto(o).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, i) Then Return i
        Throw New FalloRpc(-32602, String.Format("{0} tiene que ser un número entero.", strNombre))
    End Function

#End Region
End Class
