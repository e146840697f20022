' Stand-in for the XML-RPC.NET client (CookComputing.XmlRpc), written from the program's calls:
' the proxy interface, the struct type and the fault exception.

Imports System.Runtime.Serialization

Namespace CookComputing.XmlRpc

    ''' <summary>Implemented by every proxy that XmlRpcProxyGen.Create returns.</summary>
    Public Interface IXmlRpcProxy
        ''' <summary>Endpoint the calls are posted to; starts as the interface's XmlRpcUrl.</summary>
        Property Url As String
    End Interface

    ''' <summary>An XML-RPC struct: member name to value, names case-sensitive, order not kept.</summary>
    Public Class XmlRpcStruct
        Inherits Hashtable
    End Class

    ''' <summary>Raised when the server answers with a &lt;fault&gt;.</summary>
    ''' <remarks>Serializable because Mono's RealProxy serializes an exception on its way to the caller.</remarks>
    <Serializable>
    Public Class XmlRpcFaultException
        Inherits Exception

        Public Sub New(faultCode As Integer, faultString As String)
            MyBase.New(faultString)
            Me.FaultCode = faultCode
            Me.FaultString = faultString
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
            FaultCode = info.GetInt32("FaultCode")
            FaultString = info.GetString("FaultString")
        End Sub

        Public ReadOnly Property FaultCode As Integer
        Public ReadOnly Property FaultString As String

        Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
            MyBase.GetObjectData(info, context)
            info.AddValue("FaultCode", FaultCode)
            info.AddValue("FaultString", FaultString)
        End Sub
    End Class

End Namespace
