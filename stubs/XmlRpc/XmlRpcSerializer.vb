' Stand-in for the XML-RPC.NET client (CookComputing.XmlRpc), written from the program's calls:
' reading and writing of methodCall / methodResponse documents, shared by the client proxy and
' the stand-in server.

Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Xml

Namespace CookComputing.XmlRpc

    ''' <summary>
    ''' XML-RPC documents to and from .NET values, the kinds the program and the stand-in service
    ''' exchange: String - string; Integer and Long - i4; Boolean - boolean; Double - double;
    ''' IDictionary (XmlRpcStruct) - struct; other IEnumerable - array; Nothing - nil. Read back,
    ''' an i4 is an Integer, a struct an XmlRpcStruct and an array an Object().
    ''' </summary>
    Public Module XmlRpcSerializer

        Public Function WriteMethodCall(strMethod As String, args As Object()) As String
            Return WriteDocument(
                Sub(w)
                    w.WriteStartElement("methodCall")
                    w.WriteElementString("methodName", strMethod)
                    w.WriteStartElement("params")
                    If args IsNot Nothing Then
                        For Each arg In args
                            w.WriteStartElement("param")
                            WriteValue(w, arg)
                            w.WriteEndElement()
                        Next
                    End If
                    w.WriteEndElement()
                    w.WriteEndElement()
                End Sub)
        End Function

        Public Function WriteMethodResponse(oValue As Object) As String
            Return WriteDocument(
                Sub(w)
                    w.WriteStartElement("methodResponse")
                    w.WriteStartElement("params")
                    w.WriteStartElement("param")
                    WriteValue(w, oValue)
                    w.WriteEndElement()
                    w.WriteEndElement()
                    w.WriteEndElement()
                End Sub)
        End Function

        Public Function WriteFault(iCode As Integer, strText As String) As String
            Dim fault As New XmlRpcStruct
            fault("faultCode") = iCode
            fault("faultString") = If(strText, "")
            Return WriteDocument(
                Sub(w)
                    w.WriteStartElement("methodResponse")
                    w.WriteStartElement("fault")
                    WriteValue(w, fault)
                    w.WriteEndElement()
                    w.WriteEndElement()
                End Sub)
        End Function

        ''' <summary>The result of a methodResponse; a fault raises XmlRpcFaultException.</summary>
        Public Function ReadMethodResponse(strXml As String) As Object
            Return ReadMethodResponse(LoadDocument(strXml))
        End Function

        Friend Function ReadMethodResponse(doc As XmlDocument) As Object
            Dim root = doc.DocumentElement
            If root Is Nothing OrElse root.Name <> "methodResponse" Then
                Throw New FormatException("XML-RPC response has no methodResponse element.")
            End If
            Dim fault = ChildElement(root, "fault")
            If fault IsNot Nothing Then
                Dim faultValue = TryCast(ReadValue(RequiredChild(fault, "value")), IDictionary)
                If faultValue Is Nothing Then
                    Throw New FormatException("XML-RPC fault does not hold a struct.")
                End If
                Dim code As Integer = 0
                Integer.TryParse(Convert.ToString(faultValue("faultCode"), CultureInfo.InvariantCulture), code)
                Dim text = If(faultValue("faultString"), "").ToString()
                Throw New XmlRpcFaultException(code, text)
            End If
            Dim params = ChildElement(root, "params")
            If params Is Nothing Then
                Throw New FormatException("XML-RPC response has neither params nor fault.")
            End If
            Dim param = ChildElement(params, "param")
            If param Is Nothing Then
                Return Nothing
            End If
            Return ReadValue(RequiredChild(param, "value"))
        End Function

        ''' <summary>The parameters of a methodCall; its method name goes to strMethod.</summary>
        Public Function ReadMethodCall(strXml As String, ByRef strMethod As String) As Object()
            Dim root = LoadDocument(strXml).DocumentElement
            If root Is Nothing OrElse root.Name <> "methodCall" Then
                Throw New FormatException("XML-RPC request has no methodCall element.")
            End If
            strMethod = RequiredChild(root, "methodName").InnerText.Trim()
            Dim result As New List(Of Object)
            Dim params = ChildElement(root, "params")
            If params IsNot Nothing Then
                For Each param In ChildElements(params)
                    If param.Name = "param" Then
                        result.Add(ReadValue(RequiredChild(param, "value")))
                    End If
                Next
            End If
            Return result.ToArray()
        End Function

        ' ---- writing ------------------------------------------------------------------------

        Private Function WriteDocument(body As Action(Of XmlWriter)) As String
            Dim settings As New XmlWriterSettings With {.Encoding = New UTF8Encoding(False), .Indent = False}
            Using ms As New MemoryStream()
                Using w = XmlWriter.Create(ms, settings)
                    w.WriteStartDocument()
                    body(w)
                    w.WriteEndDocument()
                End Using
                Return Encoding.UTF8.GetString(ms.ToArray())
            End Using
        End Function

        Private Sub WriteValue(w As XmlWriter, o As Object)
            w.WriteStartElement("value")
            If o Is Nothing Then
                w.WriteElementString("nil", "")
            ElseIf TypeOf o Is String Then
                w.WriteElementString("string", o.ToString())
            ElseIf TypeOf o Is Boolean Then
                w.WriteElementString("boolean", If(CBool(o), "1", "0"))
            ElseIf TypeOf o Is Integer OrElse TypeOf o Is Long Then
                w.WriteElementString("i4", Convert.ToString(o, CultureInfo.InvariantCulture))
            ElseIf TypeOf o Is Double Then
                w.WriteElementString("double", CDbl(o).ToString("R", CultureInfo.InvariantCulture))
            ElseIf TypeOf o Is IDictionary Then
                w.WriteStartElement("struct")
                For Each entry As DictionaryEntry In CType(o, IDictionary)
                    w.WriteStartElement("member")
                    w.WriteElementString("name", Convert.ToString(entry.Key, CultureInfo.InvariantCulture))
                    WriteValue(w, entry.Value)
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            ElseIf TypeOf o Is IEnumerable Then
                w.WriteStartElement("array")
                w.WriteStartElement("data")
                For Each item In CType(o, IEnumerable)
                    WriteValue(w, item)
                Next
                w.WriteEndElement()
                w.WriteEndElement()
            Else
                ' In this stub a Date reaches this Throw, whereas the library writes DateTime as
                ' dateTime.iso8601; a Byte array also fails here, on its first Byte inside the
                ' array branch, whereas the library sends it as base64.
                Throw New NotSupportedException("A value of type " & o.GetType().FullName & " cannot be sent by XML-RPC.")
            End If
            w.WriteEndElement()
        End Sub

        ' ---- reading ------------------------------------------------------------------------

        ' Whitespace is kept so that string values keep their spaces.
        Private Function LoadDocument(strXml As String) As XmlDocument
            Dim doc As New XmlDocument With {.PreserveWhitespace = True, .XmlResolver = Nothing}
            doc.LoadXml(strXml.TrimStart(ChrW(&HFEFF)).TrimStart())
            Return doc
        End Function

        ''' <summary>Loads a response body as received, honouring its XML encoding declaration.</summary>
        Friend Function LoadDocument(body As Byte(), ByRef text As String) As XmlDocument
            Dim doc As New XmlDocument With {.PreserveWhitespace = True, .XmlResolver = Nothing}
            Dim enc As Encoding = Encoding.UTF8
            Try
                Using ms As New MemoryStream(body)
                    doc.Load(ms)
                End Using
                Dim decl = TryCast(doc.FirstChild, XmlDeclaration)
                If decl IsNot Nothing AndAlso decl.Encoding <> "" Then
                    enc = Encoding.GetEncoding(decl.Encoding)
                End If
            Finally
                text = enc.GetString(body)
            End Try
            Return doc
        End Function

        Private Function ReadValue(valueElement As XmlElement) As Object
            ' A <value> whose content is bare text has no child element, so First throws
            ' InvalidOperationException in this stub, whereas the XML-RPC spec and the library
            ' read such a value as a string.
            Dim typed = ChildElements(valueElement).First()
            Dim text = typed.InnerText
            Select Case typed.LocalName
                ' Only the i4 tag is read as an integer: the spec's synonym <int>, and
                ' dateTime.iso8601 and base64, fall to Case Else and raise FormatException in this
                ' stub, whereas the library reads them as Integer, DateTime and byte array.
                Case "i4"
                    Return Integer.Parse(text, NumberStyles.Integer, CultureInfo.InvariantCulture)
                Case "boolean"
                    Return text = "1"
                Case "string"
                    Return text
                Case "double"
                    Return Double.Parse(text, NumberStyles.Float, CultureInfo.InvariantCulture)
                Case "nil"
                    Return Nothing
                Case "struct"
                    Dim result As New XmlRpcStruct
                    For Each member In ChildElements(typed)
                        If member.Name = "member" Then
                            Dim name = RequiredChild(member, "name").InnerText
                            result(name) = ReadValue(RequiredChild(member, "value"))
                        End If
                    Next
                    Return result
                Case "array"
                    Dim items As New List(Of Object)
                    Dim data = ChildElement(typed, "data")
                    If data IsNot Nothing Then
                        For Each item In ChildElements(data)
                            If item.Name = "value" Then
                                items.Add(ReadValue(item))
                            End If
                        Next
                    End If
                    Return items.ToArray()
                Case Else
                    Throw New FormatException("Unknown XML-RPC value type <" & typed.Name & ">.")
            End Select
        End Function

        Private Function ChildElements(parent As XmlElement) As IEnumerable(Of XmlElement)
            Return parent.ChildNodes.OfType(Of XmlElement)()
        End Function

        Private Function ChildElement(parent As XmlElement, name As String) As XmlElement
            Return ChildElements(parent).FirstOrDefault(Function(e) e.Name = name)
        End Function

        Private Function RequiredChild(parent As XmlElement, name As String) As XmlElement
            Dim child = ChildElement(parent, name)
            If child Is Nothing Then
                Throw New FormatException("XML-RPC <" & parent.Name & "> has no <" & name & ">.")
            End If
            Return child
        End Function

    End Module

End Namespace
