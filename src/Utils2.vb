''' <summary>
''' Opcións de cada login no rexistro do usuario (HKCU\Software\solviLia\&lt;login&gt;).
''' </summary>
Module Utils2
    ''' <summary>
    ''' The login name is appended to this path, giving one key per login under HKCU.
    ''' </summary>
    Private Const k_RegistryPath As String = "Software\solviLia\"
    Private Const k_LabelPrefix As String = "label_"

    Private Function GetLoginKey(ByVal strLogin As String) As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the key or creates it, so even a read on a new login leaves an empty
        ' key behind. Every caller disposes the key with Using.
        Return My.Computer.Registry.CurrentUser.CreateSubKey(k_RegistryPath & strLogin)
    End Function

    Public Sub UpdateOptionRegistry(ByVal strLogin As String, ByVal strName As String, ByVal oValue As Object, ByVal oUnused As Object)
        Using key = GetLoginKey(strLogin)
            ' Values are always written as strings, so ReadOptionRegistry returns strings for
            ' them.
            key.SetValue(strName, CStr(oValue))
        End Using
    End Sub

    Public Function ReadOptionRegistry(ByVal strLogin As String, ByVal strName As String, ByVal oValueIfMissing As Object) As Object
        Using key = GetLoginKey(strLogin)
            Return key.GetValue(strName, oValueIfMissing)
        End Using
    End Function

    Public Sub DelOptionRegistry(ByVal strLogin As String, ByVal strName As String, ByVal oUnused As Object)
        Using key = GetLoginKey(strLogin)
            ' With False, deleting a value that does not exist raises no error.
            key.DeleteValue(strName, False)
        End Using
    End Sub

    ''' <summary>
    ''' Cada valor "label_&lt;etiqueta&gt;" garda os dominios da etiqueta unidos por "|".
    ''' </summary>
    Public Function GetEtiquetasRegistry(ByVal strLogin As String) As Dictionary(Of String, List(Of String))
        Dim dictEtiquetas As New Dictionary(Of String, List(Of String))
        Using key = GetLoginKey(strLogin)
            For Each strName As String In key.GetValueNames
                If Not strName.StartsWith(k_LabelPrefix) Then Continue For
                Dim strDomains As String = CStr(key.GetValue(strName, ""))
                ' For example, "label_Work" holding "a.com||b.com" gives the tag Work with a.com
                ' and b.com, since empty segments are dropped.
                dictEtiquetas.Add(strName.Substring(k_LabelPrefix.Length), New List(Of String)(strDomains.Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)))
            Next
        End Using
        Return dictEtiquetas
    End Function

    ''' <summary>
    ''' Crea o cartafol da base de datos local se aínda non existe.
    ''' </summary>
    Public Sub CheckNewInstallation()
        ' The folder is DH.DbServer up to its last backslash, so "C:\data\local.db" gives
        ' "C:\data". The text must contain a backslash, or Substring throws.
        Dim strDbFolder As String = DH.DbServer.Substring(0, DH.DbServer.LastIndexOf("\"))
        ' CreateDirectory also creates any missing parent folders.
        If Not IO.Directory.Exists(strDbFolder) Then IO.Directory.CreateDirectory(strDbFolder)
    End Sub
End Module
