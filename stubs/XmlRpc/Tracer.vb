' Stand-in for the XML-RPC.NET client (CookComputing.XmlRpc), written from the program's calls:
' writes the request and response bodies of a proxy to System.Diagnostics.Trace.

Imports System.Runtime.Remoting

Namespace CookComputing.XmlRpc

    Public Class Tracer

        ''' <summary>From now on every request and response body of proxy goes to Trace.WriteLine.</summary>
        Public Sub Attach(proxy As Object)
            Dim clientProxy As XmlRpcClientProxy = Nothing
            If proxy IsNot Nothing AndAlso RemotingServices.IsTransparentProxy(proxy) Then
                clientProxy = TryCast(RemotingServices.GetRealProxy(proxy), XmlRpcClientProxy)
            End If
            If clientProxy Is Nothing Then
                Throw New ArgumentException("Tracer.Attach needs a proxy made by XmlRpcProxyGen.Create.", NameOf(proxy))
            End If
            clientProxy.Tracing = True
        End Sub

    End Class

End Namespace
