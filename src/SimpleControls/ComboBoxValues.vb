Namespace SimpleControls
''' <summary>
''' ComboBox que garda un valor con cada texto, sen DataSource.
''' </summary>
Public Class ComboBoxValues
    Inherits ComboBox

    Private Class ItemValue
        Public Text As String
        Public Value As Object
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Sub AddItem(ByVal strText As String, ByVal oValue As Object)
        Items.Add(New ItemValue With {.Text = strText, .Value = oValue})
    End Sub

    Public Sub ClearItems()
        Items.Clear()
    End Sub

    ''' <summary>
    ''' Selecciona o primeiro elemento que ten ese valor (comparados como texto).
    ''' </summary>
    Public Sub SelectByKey(ByVal oValue As Object)
        For i As Integer = 0 To Items.Count - 1
            If CStr(CType(Items(i), ItemValue).Value) = CStr(oValue) Then
                SelectedIndex = i
                Return
            End If
        Next
    End Sub

    Public Shadows ReadOnly Property SelectedValue As Object
        Get
            If SelectedItem Is Nothing Then Return Nothing
            Return CType(SelectedItem, ItemValue).Value
        End Get
    End Property
End Class
End Namespace
