' Stand-in for the XML-RPC.NET client (CookComputing.XmlRpc), written from the program's calls:
' proxies for XML-RPC interfaces, built on RealProxy, which post each call over HTTP.

Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text

Namespace CookComputing.XmlRpc

    Public NotInheritable Class XmlRpcProxyGen

        Private Sub New()
        End Sub

        ''' <summary>
        ''' An object implementing interfaceType (which should inherit IXmlRpcProxy) whose methods
        ''' are sent to its Url as XML-RPC calls.
        ''' </summary>
        Public Shared Function Create(interfaceType As Type) As Object
            If interfaceType Is Nothing Then Throw New ArgumentNullException(NameOf(interfaceType))
            If Not interfaceType.IsInterface Then
                Throw New ArgumentException("XmlRpcProxyGen.Create needs an interface type.", NameOf(interfaceType))
            End If
            ' Unlike the XML-RPC.NET library, whose Create emits a class deriving from
            ' XmlRpcClientProtocol, this stub returns a RealProxy transparent proxy, so casts are
            ' answered by CanCastTo and every interface method call is routed through Invoke.
            Return New XmlRpcClientProxy(interfaceType).GetTransparentProxy()
        End Function

    End Class

    Friend NotInheritable Class XmlRpcClientProxy
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly _interface As Type

        Friend Property Url As String
        Friend Property Tracing As Boolean

        Friend Sub New(interfaceType As Type)
            MyBase.New(interfaceType)
            _interface = interfaceType
            Dim attr = CType(Attribute.GetCustomAttribute(interfaceType, GetType(XmlRpcUrlAttribute), True), XmlRpcUrlAttribute)
            If attr Is Nothing Then
                ' The attribute is not inherited between interfaces, so look at the base interfaces too.
                For Each baseType In interfaceType.GetInterfaces()
                    attr = CType(Attribute.GetCustomAttribute(baseType, GetType(XmlRpcUrlAttribute), True), XmlRpcUrlAttribute)
                    If attr IsNot Nothing Then Exit For
                Next
            End If
            Url = attr?.Uri
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
            Get
                Return _interface.AssemblyQualifiedName
            End Get
            Set(value As String)
            End Set
        End Property

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType.IsAssignableFrom(_interface)
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            Dim mcm = TryCast(msg, IMethodCallMessage)
            If mcm Is Nothing Then
                Throw New NotSupportedException("Only method calls go through an XML-RPC proxy.")
            End If
            Try
                Return New ReturnMessage(Dispatch(mcm), Nothing, 0, mcm.LogicalCallContext, mcm)
            Catch ex As Exception
                ' The caller sees ex itself (WebException, XmlRpcFaultException, ...).
                Return New ReturnMessage(ex, mcm)
            End Try
        End Function

        Private Function Dispatch(mcm As IMethodCallMessage) As Object
            Dim method = CType(mcm.MethodBase, MethodInfo)
            If method.DeclaringType Is GetType(IXmlRpcProxy) Then
                Select Case method.Name
                    Case "get_Url" : Return Url
                    Case "set_Url" : Url = CStr(mcm.Args(0)) : Return Nothing
                End Select
            End If
            If method.DeclaringType Is GetType(Object) Then
                Select Case method.Name
                    Case "GetHashCode" : Return Runtime.CompilerServices.RuntimeHelpers.GetHashCode(Me)
                    Case "Equals" : Return mcm.Args(0) IsNot Nothing AndAlso
                                           RemotingServices.IsTransparentProxy(mcm.Args(0)) AndAlso
                                           RemotingServices.GetRealProxy(mcm.Args(0)) Is Me
                    Case "ToString" : Return "XML-RPC proxy for " & _interface.FullName
                    Case "GetType" : Return _interface
                End Select
            End If
            Dim attr = CType(Attribute.GetCustomAttribute(method, GetType(XmlRpcMethodAttribute), True), XmlRpcMethodAttribute)
            Dim name = If(attr IsNot Nothing AndAlso Not String.IsNullOrEmpty(attr.Method), attr.Method, method.Name)
            Return CallServer(name, mcm.Args)
        End Function

        Private Function CallServer(methodName As String, args As Object()) As Object
            If String.IsNullOrEmpty(Url) Then
                Throw New InvalidOperationException("The XML-RPC proxy has no Url.")
            End If
            Dim requestXml = XmlRpcSerializer.WriteMethodCall(methodName, args)
            If Tracing Then Trace.WriteLine(requestXml)
            Dim body = Encoding.UTF8.GetBytes(requestXml)

            Dim request = CType(WebRequest.Create(Url), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "text/xml"
            request.ContentLength = body.Length
            Using stream = request.GetRequestStream()
                stream.Write(body, 0, body.Length)
            End Using

            Dim responseBody As Byte()
            Using response = request.GetResponse()
                Using stream = response.GetResponseStream(), buffer As New MemoryStream()
                    stream.CopyTo(buffer)
                    responseBody = buffer.ToArray()
                End Using
            End Using

            Dim responseText As String = Nothing
            Dim doc As Xml.XmlDocument
            Try
                doc = XmlRpcSerializer.LoadDocument(responseBody, responseText)
            Finally
                If Tracing Then Trace.WriteLine(responseText)
            End Try
            Return XmlRpcSerializer.ReadMethodResponse(doc)
        End Function

    End Class

End Namespace
