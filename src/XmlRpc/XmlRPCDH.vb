' Declares an XML-RPC contract; a library proxy built from it posts each call to the XmlRpcUrl
' endpoint, returning untyped Object results.
Imports CookComputing.XmlRpc

Namespace XmlRpc
<XmlRpcUrl("https://rpc.example/special/rpc.php")>
Public Interface XmlRPCDH
    Inherits IXmlRpcProxy

    ''' <summary>
    ''' Each method takes user and password, so credentials accompany every request.
    ''' </summary>
    <XmlRpcMethod("loginSolviLia")>
    Function DoLogin(ByVal strUser As String, ByVal strPassword As String) As Object

    ''' <summary>
    ''' strFilter is typed Object, so any value the library can serialize passes through.
    ''' </summary>
    <XmlRpcMethod("getData")>
    Function GetData(ByVal strUser As String, ByVal strPassword As String, ByVal strTable As String, ByVal strFilter As Object, ByVal iStart As Integer, ByVal iEnd As Integer) As Object

    <XmlRpcMethod("getStructureTables")>
    Function GetStructureTables(ByVal strUser As String, ByVal strPassword As String) As Object

    <XmlRpcMethod("execute")>
    Function ExecuteCommand(ByVal strUser As String, ByVal strPassword As String, ByVal strDominio As String, ByVal strOrden As String, ByVal oParams As Object) As Object
End Interface
End Namespace
