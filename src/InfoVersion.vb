''' <summary>
''' Versión que devolve o servizo no login.
''' </summary>
Public Class InfoVersion
    Public Version, NivelAuth, Observaciones, Url As String

    Public Sub New(ByVal strVersion As String, ByVal strNivelAuth As String, ByVal strObservaciones As String, ByVal strUrl As String)
        Version = strVersion
        NivelAuth = strNivelAuth
        Observaciones = strObservaciones
        Url = strUrl
    End Sub
End Class
