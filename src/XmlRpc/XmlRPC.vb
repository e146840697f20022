' Wraps a generated XML-RPC proxy to log in to the remote service, read its table structure,
' download table rows as SQL value lists and send domain change commands. DoLogin must run first:
' it returns a LoginInfo whose Tables dictionary holds the remote tables plus two local ones,
' Tasks and TasksValues, all with no columns yet. GetStructureTables then fills in those columns,
' and GetData uses them to turn each downloaded row into a comma-separated list of SQL literals.
' Each public call builds a fresh proxy through CreateProxy and sets the process-wide TLS
' protocols before calling the server, and catches exceptions, returning Nothing, False or an
' error string instead.
Imports System.Net
Imports CookComputing.XmlRpc
Imports solviLia.Serializing
Imports solviLia.LocalDB
Imports solviLia.Data
Namespace XmlRpc
Public Module XmlRpc
    Private bWriteLog As Boolean = False
    ''' <summary>
    ''' Allows TLS 1.0, 1.1 and 1.2. It is assigned to ServicePointManager.SecurityProtocol just
    ''' before every remote call because that setting is shared by the whole process and other code
    ''' may change it.
    ''' </summary>
    Private httpsProtocol As SecurityProtocolType = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
    ''' <summary>
    ''' Devolve o comando com o nome correcto das ações
    ''' </summary>
    ''' <param name="eTipoCambio"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCommand(ByVal eTipoCambio As TipoCambio, Optional value As Object = Nothing) As String
        ' The Boolean value only matters for Autos, Bloqueos and Whois, where it selects the
        ' enable or disable command name. CBool(Nothing) is False, so when value is omitted those
        ' three get the disable form. Any TipoCambio not matched below falls out of the Select and
        ' throws.
        WriteLog(String.Format("Vai executar por RPC o comando {0}", [Enum].GetName(GetType(TipoCambio), eTipoCambio)))
        Select Case eTipoCambio
            Case TipoCambio.Autos
                Return If(CBool(value), "activaAuto", "desactivaAuto")
            Case TipoCambio.Bloqueos
                Return If(CBool(value), "bloqueo", "desbloqueo")
            Case TipoCambio.Contactos
                Return "cambioContactos"
            Case TipoCambio.DNSs
                Return "cambioDns"
            Case TipoCambio.NicHandles
                Return "establecerNicHandle"
            Case TipoCambio.Whois
                Return If(CBool(value), "activarProtWhois", "desactivarProtWhois")
        End Select
        Throw New Exception("NOT IMPLEMENTED COMMMAND")
    End Function
    ''' <summary>
    ''' Crea o proxy; o appSetting XmlRpcUrl, se existe, substitúe o enderezo do atributo XmlRpcUrl.
    ''' </summary>
    Private Function CreateProxy() As XmlRPCDH
        ' XmlRpcProxyGen builds a runtime class that implements the XmlRPCDH interface. Its
        ' default endpoint comes from the interface's attributes.
        Dim proxy As XmlRPCDH = CookComputing.XmlRpc.XmlRpcProxyGen.Create(GetType(XmlRPCDH))
        Dim strUrl As String = System.Configuration.ConfigurationManager.AppSettings("XmlRpcUrl")
        ' In VB, comparing a String with Nothing treats Nothing as an empty string. A missing key
        ' and an empty XmlRpcUrl setting therefore both keep the default URL.
        If strUrl <> Nothing Then proxy.Url = strUrl
        Return proxy
    End Function
    ''' <summary>
    ''' Faz o login na web do cliente
    ''' </summary>
    ''' <param name="strUser"></param>
    ''' <param name="strPassWord"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DoLogin(ByVal strUser As String, ByVal strPassWord As String) As LoginInfo
        Try
            ' When there is no network, the method returns Nothing at once with no message, the
            ' same result as a failed login. Callers cannot tell the two apart.
            If Not My.Computer.Network.IsAvailable Then
                Return Nothing
            End If
            Dim proxy As XmlRPCDH = CreateProxy()
            WriteLog("Vai executar por RPC o login")
            Dim myDebug As New Tracer
            ' The tracer is attached only to the login proxy. GetData, GetStructureTables and
            ' ExecuteCommand create their proxies without one.
            myDebug.Attach(proxy)
            ServicePointManager.SecurityProtocol = httpsProtocol
            Dim vfinal = proxy.DoLogin(strUser, strPassWord)
            ' The server signals rejected credentials by returning a Boolean instead of a struct,
            ' so any Boolean reply, whatever its value, counts as a failed login.
            If vfinal.GetType() Is GetType(Boolean) Then
                Return Nothing
            End If
            ' The login reply holds uid and a nested version struct with version, nivel_auth,
            ' observaciones and url. All four are read from vfinal.Item("version") to build the
            ' InfoVersion.
            Dim oResp As New LoginInfo(strUser, strPassWord, vfinal.Item("uid"), New InfoVersion(vfinal.Item("version").Item("version"), vfinal.Item("version").Item("nivel_auth"), vfinal.Item("version").Item("observaciones"), vfinal.Item("version").Item("url")))
            Dim tablas As New SortedDictionary(Of TableName, TableDefinition)
            ' tablas maps each group key to a list of table names. Every name becomes a
            ' TableDefinition tagged with its group key. A name that appears twice makes
            ' SortedDictionary.Add throw, which the generic handler below logs before returning
            ' Nothing.
            For Each oTable In vfinal.Item("tablas")
                For Each value As String In oTable.value
                    tablas.Add(New TableName(value), New TableDefinition(oResp.Token, value, oTable.key, New List(Of ColumnDefinition)))
                Next
            Next
            oResp.Tables = New Dictionary(Of String, TableDefinition)
            ' The names are copied from the SortedDictionary in sorted TableName order into a
            ' plain Dictionary keyed by the name's string form, which is the key GetData and
            ' GetStructureTables look up.
            For Each oTable In tablas
                oResp.Tables.Add(oTable.Key.ToString, oTable.Value)
            Next
            ' The local tables get the group key "local" and no columns. GetStructureTables adds
            ' their columns later, so it must run after this method.
            oResp.Tables.Add("Tasks", New TableDefinition(oResp.Token, "Tasks", "local", New List(Of ColumnDefinition))) 'Crea a táboa local
            oResp.Tables.Add("TasksValues", New TableDefinition(oResp.Token, "TasksValues", "local", New List(Of ColumnDefinition))) 'Crea a táboa local
            Return oResp
        Catch ex As WebException
            MsgBox(My.Resources.Translates.WebException, MsgBoxStyle.Exclamation)
            Return Nothing
        Catch ex As System.Threading.ThreadAbortException
            Return Nothing
        Catch ex As Exception
            WriteLog(String.Format(My.Resources.Translates.XMLRPC_Exception_Auth, ex.GetType().ToString(), ex.Message), True, MsgBoxStyle.Critical)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the literal text NULL when the column default is DBNull, and the column default
    ''' otherwise. The value argument is not consulted.
    ''' </summary>
    Private Function GetNullableValue(ByVal col As ColumnDefinition, value As Object) As Object

        If TypeOf col.Default Is System.DBNull Then
            Return "NULL"
        End If
        Return col.Default

    End Function
    ''' <summary>
    ''' Downloads strTable in pages and appends one SQL value list per row to rowsSQLInsertValues.
    ''' It returns False, possibly after some rows were already appended, if the server refuses or a
    ''' call fails. actLogin.Tables(strTable) must already have its columns from GetStructureTables,
    ''' because only those fields are read from each row.
    ''' </summary>
    Public Function GetData(ByRef actLogin As LoginInfo, ByVal strTable As String, oFilterValues As Object, ByRef rowsSQLInsertValues As List(Of String)) As Boolean
        Try
            If Not My.Computer.Network.IsAvailable Then
                Return False
            End If
            WriteLog("Vai executar por RPC o GetData")
            Dim proxy As XmlRPCDH = CreateProxy()
            Dim intStart As Integer = 0
            ' intCount is the page size per remote call. intBaseCount is how many filter values
            ' are sent per batch when the filter is a List(Of String).
            Dim intCount As Integer = 1000
            Dim intBaseStart As Integer = 0
            Dim intBaseCount As Integer = 500
            Dim totalValues As Integer = 0
            Dim vfilter As Object = Nothing
            Dim strFilterValues As String
            If TypeOf (oFilterValues) Is List(Of String) Then
                totalValues = CType(oFilterValues, List(Of String)).Count
' The carga label is re-entered for each batch of list filter values. For example, with 1200
' values the batches start at 0, 500 and 1000. The last batch has actCount = 1200 - 1000 = 200
' because 1200 < 1500.
carga:
                Dim actCount As Integer = IIf(totalValues < intBaseStart + intBaseCount, totalValues - intBaseStart, intBaseCount)
                vfilter = CType(oFilterValues, List(Of String)).GetRange(intBaseStart, actCount)
                strFilterValues = String.Join(",", CType(vfilter, List(Of String)).ToArray)
                ' The batch is sent to the server as an array. strFilterValues is its comma-joined
                ' form and is used only in the log line. intStart is reset so each batch starts
                ' again at row 0.
                vfilter = vfilter.toarray
                intStart = 0
            Else
                ' Any filter that is not a List(Of String) is sent unchanged and cast to String
                ' for logging. totalValues stays 0, so there is only one pass.
                vfilter = oFilterValues
                strFilterValues = CType(vfilter, String)
            End If
            Do
                WriteLog(String.Format("{0} LANZA desde {1}:{2} --> {3}", New Object() {strTable, intBaseStart, intStart, Now.ToLongTimeString()}), False, MsgBoxStyle.Exclamation)
                ' The password is masked as asterisks in the log, and only the login name is
                ' written.
                WriteLog(String.Format("GETDATA: '{0}', '{1}', '{2}', '{3}', {4}, {5}", actLogin.Login, "********", strTable, strFilterValues, intStart, intCount))
                WriteLog("Executado por RPC o GetData")
                ServicePointManager.SecurityProtocol = httpsProtocol
                Dim vfinal = proxy.GetData(actLogin.Login, actLogin.Password, strTable, vfilter, intStart, intCount)
                WriteLog(strTable & " CARGA --> " & Now.ToLongTimeString)
                ' As in DoLogin, a Boolean reply means the server refused the request.
                If vfinal.GetType() Is GetType(Boolean) Then
                    Return False
                End If
                For Each Snapshot In vfinal.item("datos")
                    Dim rowValues As New List(Of KeyValuePair(Of String, Object))
                    Dim strAllValues As String = Nothing
                    For Each Column As ColumnDefinition In actLogin.Tables(strTable).Columns
                        Dim vs = Snapshot.item(Column.Field)
                        'Preparamos os datos para executar no SQL
                        ' A numeric 0 or a False that came in the XML is a value, not a missing field.
                        If TypeOf vs Is DBNull OrElse vs Is Nothing OrElse (TypeOf vs Is String AndAlso vs = Nothing) Then 'Comprobo se o campo ven no XML
                            If Column.Null Then 'Se non ven, comprobo se pode ter valor Null
                                vs = "NULL"
                                GoTo NonTratoOValor
                            End If
                        End If
                        If Column.WorkingType Is GetType(String) Then
                            ' The single quotes in the value are doubled only when it contains a
                            ' single or double quote. The value is then wrapped in single quotes,
                            ' so O'Neil becomes 'O''Neil'.
                            If vs.contains("'") Or vs.contains("""") Then
                                vs = vs.replace("'", "''")
                            End If
                            vs = "'" & vs & "'"
                        ElseIf Column.WorkingType Is GetType(DateTime) Then
                            ' A zero date becomes NULL when the column allows null, and the
                            ' literal '1753-01-01' otherwise. Any other date text is quoted with
                            ' its single quotes doubled.
                            If vs.startswith("0000-00-00") Then
                                If Column.Null Then 'Se non ven, comprobo se pode ter valor Null
                                    vs = "NULL"
                                Else
                                    vs = "'" & "1753-01-01" & "'"
                                End If
                            Else
                                vs = "'" & CStr(vs).Replace("'", "''") & "'"
                            End If
                        ElseIf TypeOf vs Is String Then
                            vs = "'" & CStr(vs).Replace("'", "''") & "'"
                        End If
NonTratoOValor:
                        ' rowValues collects each field and its prepared value, but only
                        ' strAllValues ends up in rowsSQLInsertValues.
                        rowValues.Add(New KeyValuePair(Of String, Object)(Column.Field, vs))
                        strAllValues &= vs & ", "
                    Next
                    ' The last two characters, the trailing ", ", are cut off. An int 5 followed
                    ' by the string O'Neil gives 5, 'O''Neil'.
                    rowsSQLInsertValues.Add(strAllValues.Substring(0, strAllValues.Length - 2))
                Next
                WriteLog(String.Format("{0} PARSEA hasta {1} --> {2}", strTable, vfinal.item("total"), Now.ToLongTimeString()))
                ' Paging stops once the server's total no longer exceeds the rows requested so
                ' far. With a total of 2500, calls start at 0, 1000 and 2000, and the loop exits
                ' because 2500 > 3000 is false.
                If Not (vfinal.item("total") > intStart + intCount) Then
                    Exit Do
                End If
                intStart += intCount
            Loop
            ' More filter values remain, so the next batch of 500 is loaded from carga.
            If totalValues > intBaseStart + intBaseCount Then
                intBaseStart = intBaseStart + intBaseCount
                GoTo carga
            End If
            Return True
        Catch ex As WebException
            MsgBox(My.Resources.Translates.WebException, MsgBoxStyle.Exclamation)
            Return False
        Catch ex As System.Threading.ThreadAbortException
            Return False
        Catch ex As Exception
            WriteLog(String.Format(My.Resources.Translates.XMLRPC_Exception_Data, ex.GetType().ToString(), ex.Message), True, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Consulta a estrutura das actLogin.Tables[tname] disponibles para estas credenciais
    ''' </summary>
    ''' <param name="actLogin"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetStructureTables(ByRef actLogin As LoginInfo) As Boolean
        ' Needs the LoginInfo from DoLogin. Every table key in the reply is looked up in
        ' actLogin.Tables, and a key that is not there throws, which is reported through the
        ' generic handler.
        Try
            If Not My.Computer.Network.IsAvailable Then
                Return False
            End If
            WriteLog("Vai executar por RPC o GetStructureTables")
            Dim proxy As XmlRPCDH = CreateProxy()
            ServicePointManager.SecurityProtocol = httpsProtocol
            Dim vfinal = proxy.GetStructureTables(actLogin.Login, actLogin.Password)
            WriteLog("Executado por RPC o GetStructureTables")
            ' A Boolean reply means the server refused the credentials.
            If vfinal.GetType() Is GetType(Boolean) Then
                Return False
            End If
            For Each oTable In vfinal
                Dim actTable As TableDefinition = actLogin.Tables(oTable.key)
                For Each Column In oTable.value
                    ' Each column arrives as a struct with Field, Type, Key, Default, Extra and
                    ' Null, passed to ColumnDefinition in that order. Columns are appended and
                    ' never cleared, so a second call adds the same columns again.
                    actTable.Columns.Add(New ColumnDefinition(Column.item("Field"), Column.item("Type"), Column.item("Key"), Column.item("Default"), Column.item("Extra"), Column.item("Null")))
                Next
            Next
            'Campos adicionais para as Tasks
            actLogin.Tables("Tasks").Columns.Add(New ColumnDefinition("Id", "int(10)", "PRI", "", "auto_increment", "NO"))
            ' The server does not describe the local Tasks and TasksValues tables, so their
            ' columns are added here in the same six-argument form.
            actLogin.Tables("Tasks").Columns.Add(New ColumnDefinition("Domain", "varchar(128)", "", "", "", "NO"))
            actLogin.Tables("Tasks").Columns.Add(New ColumnDefinition("TipoOrden", "smallint(2)", "", "0", "", "NO"))
            actLogin.Tables("Tasks").Columns.Add(New ColumnDefinition("TipoAccion", "smallint(2)", "", "0", "", "NO"))
            actLogin.Tables("Tasks").Columns.Add(New ColumnDefinition("Valores", "text", "", "", "", ""))
            actLogin.Tables("Tasks").Columns.Add(New ColumnDefinition("Pendiente", "smallint(1)", "", "1", "", ""))
            actLogin.Tables("Tasks").Columns.Add(New ColumnDefinition("Errores", "text", "", "", "", ""))
            actLogin.Tables("TasksValues").Columns.Add(New ColumnDefinition("TaskId", "int(10)", "", "", "", "NO"))
            ' Key is wrapped in square brackets, as it stands in the column name.
            actLogin.Tables("TasksValues").Columns.Add(New ColumnDefinition("[Key]", "varchar(256)", "", "", "", "NO"))
            actLogin.Tables("TasksValues").Columns.Add(New ColumnDefinition("value", "text", "", "", "", "NO"))
            Return True
        Catch ex As WebException
            MsgBox(My.Resources.Translates.WebException, MsgBoxStyle.Exclamation)
            Return False
        Catch ex As System.Threading.ThreadAbortException
            Return False
        Catch ex As Exception
            WriteLog(String.Format(My.Resources.Translates.XMLRPC_Exception_Structure, ex.GetType().ToString(), ex.Message), True, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Executa a alteracion en Drupal
    ''' </summary>
    ''' <param name="actLogin"></param>
    ''' <param name="strDominio"></param>
    ''' <param name="eCambio"></param>
    ''' <param name="oParams"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExecuteCommand(ByRef actLogin As LoginInfo, ByVal strDominio As String, ByVal eCambio As TipoCambio, ByVal oParams As Object) As Object
        ' Unlike the other calls, failures come back as a message string rather than Nothing, so
        ' the caller gets either the server's reply or the text to show. A missing network still
        ' returns Nothing.
        Try
            If Not My.Computer.Network.IsAvailable Then
                Return Nothing
            End If
            WriteLog("Vai executar por RPC o ExecuteCommand")
            Dim proxy As XmlRPCDH = CreateProxy()
            WriteLog(String.Format("{0} Executa para {1}: {2}", [Enum].GetName(GetType(TipoCambio), eCambio), strDominio, Now.ToLongTimeString), False, MsgBoxStyle.Exclamation)
            ' strNewValues is the XML-RPC struct of named values sent with the command. For
            ' Bloqueos and Whois it stays empty because only the command name carries the change.
            Dim strNewValues = New XmlRpcStruct
            Dim strCommand As String = Nothing
            Select Case eCambio
                Case TipoCambio.DNSs
                    strCommand = GetCommand(eCambio)
                    For Each DNS As DNSChange In oParams
                        ' DNS entries with an empty or missing server are skipped, so only
                        ' filled-in slots are sent.
                        If DNS.Server = Nothing Then
                            Continue For
                        End If
                        strNewValues.Add(DNS.DNS, DNS.Server)
                        WriteLog(String.Format("A {0} asigna {1}={2}", strDominio, DNS.DNS, DNS.Server))
                    Next
                Case TipoCambio.Contactos
                    strCommand = GetCommand(eCambio)
                    For Each Data As KeyValue In oParams
                        ' Contact fields are always sent, with an empty value sent as an empty
                        ' string. NicHandles below instead leave out empty values.
                        strNewValues.Add(Data.Key, IIf(Data.Value = Nothing, "", Data.Value))
                        WriteLog(String.Format("Contacto de {0} asigna {1}={2}", strDominio, Data.Key, Data.Value))
                    Next
                Case TipoCambio.NicHandles
                    strCommand = GetCommand(eCambio)
                    For Each Data As KeyValue In oParams
                        If Data.Value <> Nothing Then
                            strNewValues.Add(Data.Key, Data.Value)
                            WriteLog(String.Format("Contacto de {0} asigna NicHandle{1}={2}", strDominio, Data.Key, Data.Value))
                        End If
                    Next
                Case TipoCambio.Autos
                    ' The Auto flag is read twice with a default of False: once to pick activaAuto
                    ' or desactivaAuto, and once to decide whether years and metodoId go along. A
                    ' missing years or metodoId is sent as ForAll.k_DeleteValue.
                    strCommand = GetCommand(eCambio, CType(oParams, ListKeyValue).GetValue("Auto", False))
                    If CBool(CType(oParams, ListKeyValue).GetValue("Auto", False)) Then
                        strNewValues.Add("years", CType(oParams, ListKeyValue).GetValue("years", ForAll.k_DeleteValue))
                        strNewValues.Add("metodoId", CType(oParams, ListKeyValue).GetValue("metodoId", ForAll.k_DeleteValue))
                    End If
                Case TipoCambio.Bloqueos
                    strCommand = GetCommand(eCambio, CType(oParams, ListKeyValue).GetValue("Lock", False))
                Case TipoCambio.Whois
                    strCommand = GetCommand(eCambio, CType(oParams, ListKeyValue).GetValue("Whois", False))
            End Select
            ServicePointManager.SecurityProtocol = httpsProtocol
            Return proxy.ExecuteCommand(actLogin.Login, actLogin.Password, strDominio, strCommand, strNewValues)
        Catch ex As WebException
            ' The translated message is returned instead of being shown, unlike DoLogin and
            ' GetData, which show a message box.
            Return My.Resources.Translates.WebException
        Catch ex As System.Threading.ThreadAbortException
            Return My.Resources.Translates.Se_ha_cancelado_la_ejecucion_del_proceso
        Catch ex As Exception
            Dim strError As String = String.Format(My.Resources.Translates.XMLRPC_Exception_Command, ex.GetType().ToString(), ex.Message)
            WriteLog(strError, True, MsgBoxStyle.Critical)
            Return strError
        End Try
    End Function
End Module
End Namespace
