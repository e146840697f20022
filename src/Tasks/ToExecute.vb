' Holds one task queued for execution: its domain, change type, untyped values and state (starting
' at Pendiente), plus the ids of stored tasks and its list view row.
Imports solviLia.DB

Namespace Tasks
Public Class ToExecute
    Public Id As Int32
    Public IdSaved As List(Of Int32)
    Public Action As XmlRpc.TipoCambio
    Public Domain As String
    Public Estado As TipoEstado = TipoEstado.Pendiente
    Public Inserted As DateTime
    Public Values
    Public ItemInListView As ListViewItem

    Public Sub New(ByVal strDomain As String, ByVal eAction As XmlRpc.TipoCambio, ByVal oValues As Object, Optional ByVal lIdSaved As List(Of Int32) = Nothing)
        Domain = strDomain
        Action = eAction
        Values = oValues
        ' Records when the object was built, by the local clock.
        Inserted = Now()
        IdSaved = lIdSaved
    End Sub
End Class
End Namespace
