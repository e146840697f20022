Imports CookComputing.XmlRpc

''' <summary>
''' The XmlRpcUrl attribute fixes the endpoint that a proxy built from this interface posts to.
''' Inheriting IXmlRpcProxy gives that proxy settings such as Url and Timeout, so a caller can point
''' it elsewhere at run time. Each XmlRpcMethod attribute names the remote method, and arguments go
''' out by position in the declared order: renaming a parameter changes nothing on the wire, but
''' reordering parameters changes the call.
''' </summary>
<XmlRpcUrl("https://api.ote.ns0.it/xml-rpc/")>
  Interface ApiClient
    Inherits IXmlRpcProxy
    ' methods of API
    '*******************************************************************DOMAINS ****************************************************************

    <XmlRpcMethod("domain.check")>
    Function Check(object_name As String, extensions As List(Of String)) As XmlRpcStruct
    ''' <summary>
    ''' The fourteen values are sent by position, so the order here must match what domain.create
    ''' expects. The registrant struct goes over the wire with its member names as they stand, and
    ''' the reply is read back as a struct keyed by member name.
    ''' </summary>
    <XmlRpcMethod("domain.create")>
    Function Create(domain_name As String, registrant As XmlRpcStruct, international As Boolean, operation As String, language As String, duration As Integer, trustee As Boolean, auto_renew As Boolean, has_ssl As Boolean, ssl_dcv_method As String, ssl_dcv_approver_email As String, autocenter As String, payment_contact_info As String, promo_code As String) As XmlRpcStruct
    ''' <summary>
    ''' Each entry of the Object list is serialized by its own runtime type. The reply is typed only
    ''' as Object, so callers must cast it to whatever shape the server returns.
    ''' </summary>
    <XmlRpcMethod("domain.set_nameservers")>
    Function SetNameservers(object_name As String, nameservers As List(Of Object)) As Object
    ''' <summary>
    ''' Methods that return an XmlRpcStruct array give one struct per element of the remote array. A
    ''' reply that is not an array fails deserialization.
    ''' </summary>
    <XmlRpcMethod("domain.list")>
    Function List() As XmlRpcStruct()
    ''' <summary>
    ''' expires_days is sent as an XML-RPC int. The method name and parameter suggest it selects
    ''' domains by days until expiry, but the shown code only passes the number through.
    ''' </summary>
    <XmlRpcMethod("domain.get_expiring")>
    Function GetExpiring(expires_days As Integer) As XmlRpcStruct()
    <XmlRpcMethod("domain.info")>
    Function Info(domain_name As String) As XmlRpcStruct
    <XmlRpcMethod("domain.update_domain_external")>
    Function UpdateDomainExternal(domain_name As String) As XmlRpcStruct
    <XmlRpcMethod("domain.get_transfer_auth_info_if_available")>
    Function GetTransferAuthInfoAdr(domain_name As String) As XmlRpcStruct
    ''' <summary>
    ''' The Integer return means the server must answer with an XML-RPC int. A reply of another type
    ''' raises a deserialization error instead of returning a value.
    ''' </summary>
    <XmlRpcMethod("domain.get_transfer_auth_info_with_code")>
    Function GetTransferAuthInfoCode(domain_name As String, auth_code As String) As Integer
    ''' <summary>
    ''' bLock is sent as an XML-RPC boolean. The answer is read as an int, like
    ''' GetTransferAuthInfoCode's.
    ''' </summary>
    <XmlRpcMethod("domain.set_transfer_lock")>
    Function SetTransferLock(domain_name As String, bLock As Boolean) As Integer
    <XmlRpcMethod("domain.setuprivacy")>
    Function SetUpPrivacity(domain_name As String, privacity As Boolean) As XmlRpcStruct
    <XmlRpcMethod("domain.get_last_requests")>
    Function GetLastRequests(days As Integer) As XmlRpcStruct()
    ''' <summary>
    ''' IsTransferable and RequestTransferIn take the same first four arguments. RequestTransferIn
    ''' adds expected_price as a fifth struct.
    ''' </summary>
    <XmlRpcMethod("domain.is_transferable")>
    Function IsTransferable(domain_name As String, auth_infos As XmlRpcStruct, registrant As XmlRpcStruct, duration As Integer) As XmlRpcStruct
    <XmlRpcMethod("domain.request_transfer_in")>
    Function RequestTransferIn(domain_name As String, auth_infos As XmlRpcStruct, registrant As XmlRpcStruct, duration As Integer, expected_price As XmlRpcStruct) As XmlRpcStruct
    '*******************************************************************DNSPROVIDER****************************************************************

    <XmlRpcMethod("dnsprovider.bulk_migrate_v1")>
    Function BulkMigrateV1(domain_names As List(Of String)) As XmlRpcStruct
    ''' <summary>
    ''' The domain list and the DNS struct list travel as two separate arrays. The shown code does
    ''' not pair them up, so that is left to the server.
    ''' </summary>
    <XmlRpcMethod("dnsprovider.bulk_private_ns")>
    Function BulkPrivateNS(domains_list As List(Of String), dns_list As List(Of XmlRpcStruct)) As XmlRpcStruct
    <XmlRpcMethod("dnsprovider.set_private_ns")>
    Function SetPrivateNS(domain_name As String, dns_list As List(Of XmlRpcStruct)) As XmlRpcStruct
    ''' <summary>
    ''' The getter returns a plain String, while the matching setter takes a list of structs.
    ''' </summary>
    <XmlRpcMethod("dnsprovider.get_private_ns")>
    Function GetPrivateNS(domain_name As String) As String
    ''' <summary>
    ''' Every glued-DNS setting goes in one struct map, and the reply is a struct.
    ''' </summary>
    <XmlRpcMethod("dnsprovider.set_glued_dnss")>
    Function SetGluedDNSs(dnss_map As XmlRpcStruct) As XmlRpcStruct
    <XmlRpcMethod("dnsprovider.get_glued_dnss")>
    Function GetGluedDNSs(domain_name As String) As XmlRpcStruct()
    '*******************************************************************ZONES ****************************************************************

    <XmlRpcMethod("dnsprovider.get_zone")>
    Function GetZone(domain_name As String) As XmlRpcStruct
    ''' <summary>
    ''' Each zone operation has a bulk twin taking a list of names. The single forms answer with a
    ''' struct or an int, and the bulk forms with a struct.
    ''' </summary>
    <XmlRpcMethod("dnsprovider.create_zone")>
    Function CreateZone(domain_name As String) As XmlRpcStruct
    <XmlRpcMethod("dnsprovider.bulk_create_zone")>
    Function BulkCreateZone(domains As List(Of String)) As XmlRpcStruct
    ''' <summary>
    ''' The reply of dnsprovider.delete_zone must be an XML-RPC int.
    ''' </summary>
    <XmlRpcMethod("dnsprovider.delete_zone")>
    Function DeleteZone(domain_name As String) As Integer
    <XmlRpcMethod("dnsprovider.bulk_delete_zone")>
    Function BulkDeleteZone(domains As List(Of String)) As XmlRpcStruct
    '*******************************************************************RECORDS ****************************************************************

    <XmlRpcMethod("dnsprovider.zone_set_records")>
    Function SetRecords(domain_name As String, records As XmlRpcStruct) As XmlRpcStruct
    ''' <summary>
    ''' SetRecords sends the records as one struct, while GetRecords reads them back as an array of
    ''' structs.
    ''' </summary>
    <XmlRpcMethod("dnsprovider.zone_get_records")>
    Function GetRecords(domain_name As String) As XmlRpcStruct()
    '*******************************************************************SERVICES ****************************************************************

    <XmlRpcMethod("service.list")>
    Function GetServiceList() As XmlRpcStruct()

    ''' <summary>
    ''' GetServiceInfo is overloaded: the one-argument form calls service.info and the two-argument
    ''' form calls service.get_service_info. Which remote method runs is fixed at compile time by
    ''' the number of arguments.
    ''' </summary>
    <XmlRpcMethod("service.info")>
    Function GetServiceInfo(service_name As String) As XmlRpcStruct

    ''' <summary>
    ''' All four filters are sent as strings, in this order.
    ''' </summary>
    <XmlRpcMethod("service.list_plans")>
    Function GetServiceListPlans(service As String, category As String, ext As String, registrant_group As String) As XmlRpcStruct

    ''' <summary>
    ''' The plan code is the only argument, and the plan comes back as one struct.
    ''' </summary>
    <XmlRpcMethod("service.get_plan")>
    Function GetServiceGetPlan(planCode As String) As XmlRpcStruct
    ''' <summary>
    ''' objname is sent as the second positional argument after the service name.
    ''' </summary>
    <XmlRpcMethod("service.get_service_info")>
    Function GetServiceInfo(service_name As String, objname As String) As XmlRpcStruct
    '*******************************************************************TICKET ****************************************************************
    <XmlRpcMethod("ticket.open")>
    Function TicketOpen(id_provider As Integer, domain_name As String, service_item As String, service_optype As String,
                        api_request As String, api_response As String, sync_state As String, detail_state As String,
                        operation As String, object_registrant As String, object_admin As String, object_tech As String, object_billing As String,
                        nameservers As XmlRpcStruct) As XmlRpcStruct
    '*********************************************************************PERSON *************************************************************
    <XmlRpcMethod("person.create")>
    Function PersonCreate(person_info As XmlRpcStruct, language As String) As XmlRpcStruct

    '*********************************************************************ORDERS *************************************************************
    <XmlRpcMethod("order.get")>
    Function OrderGet(order_id As Integer) As XmlRpcStruct
  End Interface
