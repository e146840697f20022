' Stand-in for the XML-RPC.NET client (CookComputing.XmlRpc), written from the program's calls:
' the attributes that name the endpoint of a proxy interface and the remote name of its methods.

Namespace CookComputing.XmlRpc

    ''' <summary>Default endpoint of a proxy interface; IXmlRpcProxy.Url can replace it.</summary>
    <AttributeUsage(AttributeTargets.Interface Or AttributeTargets.Class, AllowMultiple:=False, Inherited:=True)>
    Public NotInheritable Class XmlRpcUrlAttribute
        Inherits Attribute

        Public Sub New(url As String)
            Me.Uri = url
        End Sub

        Public ReadOnly Property Uri As String
    End Class

    ''' <summary>Remote method name of an interface method; without it the .NET name is sent.</summary>
    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=False, Inherited:=True)>
    Public NotInheritable Class XmlRpcMethodAttribute
        Inherits Attribute

        Public Sub New()
        End Sub

        Public Sub New(method As String)
            Me.Method = method
        End Sub

        Public Property Method As String
    End Class

End Namespace
