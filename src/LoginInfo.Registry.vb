Partial Public Class LoginInfo

#Region "Registry"

    ''' <summary>
    ''' Token: prefixo das táboas deste login na base de datos local (sempre empeza por letra).
    ''' Le as opcións gardadas no rexistro con as formas que escriben Update, Backup, LastUpdate e LastBackup.
    ''' </summary>
    Private Sub LoadRegInfo()
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Dim bHash() As Byte = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(If(Login, "")))
            Token = "L" & BitConverter.ToString(bHash, 0, 6).Replace("-", "") & "_"
        End Using

        Dim strUpdate As String = CStr(Utils2.ReadOptionRegistry(Login, "Update", "AtEnd"))
        If strUpdate = "Click" Then
            eUpdate = UpdateType.None
        ElseIf strUpdate = "Login" Then
            eUpdate = UpdateType.Login
        ElseIf strUpdate.StartsWith("AutoH") Then
            eUpdate = UpdateType.Auto
            iHoursUpdate = Utils.SafeCInt(strUpdate.Substring(5))
        Else
            eUpdate = UpdateType.AtEnd
        End If

        Dim strBackup As String = CStr(Utils2.ReadOptionRegistry(Login, "Backup", "AExit"))
        If strBackup = "Click" Then
            eBackup = BackupType.None
        ElseIf strBackup = "Befor" Then
            eBackup = BackupType.Before
        ElseIf strBackup.StartsWith("AutoH") Then
            eBackup = BackupType.Auto
            iHoursBackup = Utils.SafeCInt(strBackup.Substring(5))
        Else
            eBackup = BackupType.Exit
        End If

        ' The dates are written in the invariant culture, whatever the language in force.
        Date.TryParse(CStr(Utils2.ReadOptionRegistry(Login, "LastUpdate", "")), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtLastUpdate)
        Date.TryParse(CStr(Utils2.ReadOptionRegistry(Login, "LastBackup", "")), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtLastBackup)
        ReloadEtiquetas()
    End Sub

#End Region

End Class
