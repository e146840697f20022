''' <summary>
''' Pares clave/valor dos parámetros das tarefas e a súa forma de texto para gardalos nunha columna.
''' </summary>
Public Module Serializing

    Public Class KeyValue
        Public Key As String
        Public Value As Object

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The key and value are stored as given, and neither is checked.
        ''' </summary>
        Public Sub New(ByVal strKey As String, ByVal oValue As Object)
            Key = strKey
            Value = oValue
        End Sub
    End Class

    ''' <summary>
    ''' Lista ordenada de KeyValue; as claves búscanse tal como se escriben.
    ''' </summary>
    Public Class ListKeyValue
        Inherits List(Of KeyValue)

        Public Overloads Sub Add(ByVal strKey As String, ByVal oValue As Object)
            MyBase.Add(New KeyValue(strKey, oValue))
        End Sub

        ''' <summary>
        ''' List.Find returns the first pair whose key matches, or Nothing. If a key was added
        ''' twice, later duplicates are never returned.
        ''' </summary>
        Public Function GetItem(ByVal strKey As String) As KeyValue
            Return Me.Find(Function(kv) kv.Key = strKey)
        End Function

        ''' <summary>
        ''' A key stored with a Nothing value still counts as present, because the pair itself is
        ''' found.
        ''' </summary>
        Public Function ContainsKey(ByVal strKey As String) As Boolean
            Return GetItem(strKey) IsNot Nothing
        End Function

        ''' <summary>
        ''' The fallback is used only for a missing key. A key stored with Nothing returns Nothing.
        ''' </summary>
        Public Function GetValue(ByVal strKey As String, ByVal oValueIfMissing As Object) As Object
            Dim kv As KeyValue = GetItem(strKey)
            If kv Is Nothing Then Return oValueIfMissing
            Return kv.Value
        End Function
    End Class

    ''' <summary>
    ''' Unha liña por par: clave, tipo e valor escapado, separados por tabuladores.
    ''' </summary>
    Public Function SerializeListKeyValue(ByVal lValues As ListKeyValue) As String
        ' For a value 5 stored as an Integer, the line is the key, a tab, the Int32
        ' assembly-qualified name, a tab and then 5. A Nothing value writes an empty type and
        ' value. Escaping keeps tabs and line feeds out of the value field, and the invariant
        ' culture keeps 1.5 as "1.5".
        Return String.Join(vbLf, lValues.Select(Function(kv) kv.Key & vbTab & If(kv.Value Is Nothing, "", kv.Value.GetType.AssemblyQualifiedName) & vbTab &
                                                    Uri.EscapeDataString(Convert.ToString(kv.Value, Globalization.CultureInfo.InvariantCulture))))
    End Function

    Public Function DeSerializeListKeyValue(ByVal strText As String) As ListKeyValue
        Dim lValues As New ListKeyValue
        ' Empty lines are dropped, so empty text gives an empty list.
        For Each strLine As String In strText.Split(New String() {vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim asParts() As String = strLine.Split(vbTab)
            Dim strValue As String = Uri.UnescapeDataString(asParts(2))
            ' An empty type field, or a type name that Type.GetType cannot resolve, yields
            ' Nothing, and the value then becomes Nothing.
            Dim tType As Type = If(asParts(1) = Nothing, Nothing, Type.GetType(asParts(1)))
            Dim oValue As Object = Nothing
            If tType Is Nothing Then
                oValue = Nothing
            ElseIf tType.IsEnum Then
                ' An enum is written by its member name, so it is parsed back by name.
                oValue = [Enum].Parse(tType, strValue)
            Else
                oValue = Convert.ChangeType(strValue, tType, Globalization.CultureInfo.InvariantCulture)
            End If
            lValues.Add(asParts(0), oValue)
        Next
        Return lValues
    End Function

End Module
