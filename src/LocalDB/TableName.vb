' Wraps a table name such as t12 and orders names by the number left after removing every t, so t9
' sorts before t10.
Namespace LocalDB
Public Class TableName : Implements IComparable
    Private Name As String
    Public Sub New(strName As String)
        Name = strName
    End Sub
    Public Overrides Function ToString() As String
        Return Name
    End Function
    Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
        Return (CInt(Name.Replace("t", ""))).CompareTo(CInt(obj.ToString.Replace("t", "")))
    End Function
End Class

End Namespace
