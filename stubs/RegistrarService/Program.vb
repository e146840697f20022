' Stand-in for the registrar's XML-RPC service, for running and testing the program on this machine.
' Usage: RegistrarService <port> [data file]. Listens on http://127.0.0.1:<port>/ only; every POST
' body is an XML-RPC methodCall and gets a methodResponse back. Changes made by "execute" live in
' memory until the service stops; the data file is never written.

Imports System.IO
Imports System.Net
Imports System.Text
Imports CookComputing.XmlRpc

Module Program

    Function Main(args As String()) As Integer
        Dim iPuerto As Integer
        If args.Length < 1 OrElse Not Integer.TryParse(args(0), iPuerto) OrElse iPuerto < 1 OrElse iPuerto > 65535 Then
            Console.Error.WriteLine("Uso: RegistrarService <puerto> [datos.xml]")
            Return 2
        End If
        Dim strFichero = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datos.xml"))

        Dim servicio As Servicio
        Try
            servicio = New Servicio(Datos.Cargar(strFichero))
        Catch ex As Exception
            Console.Error.WriteLine("No se pudo leer {0}: {1}", strFichero, ex.Message)
            Return 1
        End Try

        Dim listener As New HttpListener
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", iPuerto))
        Try
            listener.Start()
        Catch ex As Exception
            Console.Error.WriteLine("No se pudo escuchar en el puerto {0}: {1}", iPuerto, ex.Message)
            Return 1
        End Try
        AddHandler Console.CancelKeyPress,
            Sub(sender, e)
                e.Cancel = True
                listener.Stop()
            End Sub
        Console.WriteLine("RegistrarService escuchando en http://127.0.0.1:{0}/ con {1}", iPuerto, strFichero)
        Console.Out.Flush()

        Do
            Dim ctx As HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Exit Do ' stopped
            End Try
            Atender(ctx, servicio)
        Loop
        Return 0
    End Function

    ''' <summary>Answers one request; anything that goes wrong is sent back as a fault.</summary>
    Private Sub Atender(ctx As HttpListenerContext, servicio As Servicio)
        Dim strRespuesta As String
        Try
            If ctx.Request.HttpMethod <> "POST" Then
                ctx.Response.StatusCode = 405
                ctx.Response.Close()
                Return
            End If
            Dim strCuerpo As String
            Using lector As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                strCuerpo = lector.ReadToEnd()
            End Using
            Dim strMetodo As String = Nothing
            Dim params As Object()
            Try
                params = XmlRpcSerializer.ReadMethodCall(strCuerpo, strMetodo)
            Catch ex As Exception
                Throw New FalloRpc(-32700, "La petición no es un methodCall válido: " & ex.Message)
            End Try
            Dim resultado = servicio.Llamar(strMetodo, params)
            Console.WriteLine("{0} {1} -> {2}", strMetodo, Resumen(strMetodo, params), ResumenResultado(resultado))
            strRespuesta = XmlRpcSerializer.WriteMethodResponse(resultado)
        Catch ex As FalloRpc
            Console.WriteLine("fault {0}: {1}", ex.Codigo, ex.Message)
            strRespuesta = XmlRpcSerializer.WriteFault(ex.Codigo, ex.Message)
        Catch ex As Exception
            Console.WriteLine("fault 1: {0}", ex.ToString())
            strRespuesta = XmlRpcSerializer.WriteFault(1, ex.Message)
        End Try
        Try
            Dim bytes = Encoding.UTF8.GetBytes(strRespuesta)
            ctx.Response.StatusCode = 200
            ctx.Response.ContentType = "text/xml"
            ctx.Response.ContentEncoding = Encoding.UTF8
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Catch ex As Exception
            Console.WriteLine("No se pudo enviar la respuesta: {0}", ex.Message)
        End Try
    End Sub

    ''' <summary>The call's parameters for the console, without the password.</summary>
    Private Function Resumen(strMetodo As String, p As Object()) As String
        If p.Length = 0 Then Return ""
        Dim partes As New List(Of String) From {CStr(If(p(0), ""))}
        For i As Integer = 2 To p.Length - 1
            If TypeOf p(i) Is Array Then
                partes.Add("[" & CType(p(i), Array).Length & " valores]")
            ElseIf TypeOf p(i) Is IDictionary Then
                partes.Add("{" & String.Join(",", CType(p(i), IDictionary).Keys.Cast(Of Object)()) & "}")
            Else
                partes.Add(Convert.ToString(p(i)))
            End If
        Next
        Return String.Join(" ", partes)
    End Function

    Private Function ResumenResultado(o As Object) As String
        If TypeOf o Is XmlRpcStruct AndAlso CType(o, XmlRpcStruct).ContainsKey("total") Then
            Return String.Format("{0} de {1} filas", CType(o("datos"), Array).Length, o("total"))
        ElseIf TypeOf o Is XmlRpcStruct Then
            Return "struct"
        End If
        Return Convert.ToString(o)
    End Function

End Module
