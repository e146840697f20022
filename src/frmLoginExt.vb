''' <summary>
''' Login contra o servizo. Ao aceptar deixa o login en ForAll.actLogin; cancelar non o cambia.
''' </summary>
Public Class frmLoginExt

    ''' <summary>
    ''' Modal: volve cando remata. Con bAutoConnect e un contrasinal lembrado conecta sen amosar o diálogo.
    ''' </summary>
    Friend Overloads Sub Show(bAutoConnect As Boolean)
        txLogin.Text = CStr(Utils2.ReadOptionRegistry(Nothing, "LastLogin", ""))
        If txLogin.Text <> Nothing Then txPassword.Text = Utils.Desencripta(CStr(Utils2.ReadOptionRegistry(txLogin.Text, "Password", "")))
        If bAutoConnect AndAlso txPassword.Text <> Nothing AndAlso Connect() Then Exit Sub
        Me.ShowDialog()
    End Sub

    Private Sub buAccept_Click(sender As Object, e As EventArgs) Handles buAccept.Click
        If Connect() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Function Connect() As Boolean
        Utils.SetCursorWait(Nothing)
        Dim newLogin As LoginInfo = XmlRpc.XmlRpc.DoLogin(txLogin.Text, txPassword.Text)
        If newLogin Is Nothing OrElse Not XmlRpc.XmlRpc.GetStructureTables(newLogin) Then
            Utils.SetCursorDefault()
            MsgBox(My.Resources.Translates.La_validacion_no_es_correcta, MsgBoxStyle.Exclamation)
            Return False
        End If
        Utils2.UpdateOptionRegistry(Nothing, "LastLogin", newLogin.Login, Nothing)
        Utils2.UpdateOptionRegistry(newLogin.Login, "Password", Utils.Encripta(newLogin.Password), Nothing)

        Dim strLanguage As String = CStr(Utils2.ReadOptionRegistry(newLogin.Login, "Language", ""))
        If strLanguage <> Nothing Then
            My.Application.ChangeCulture(strLanguage)
            My.Application.ChangeUICulture(strLanguage)
        End If

        Dim frmMain As MDIMain = My.Application.MDIForm
        If frmMain IsNot Nothing AndAlso (frmMain.frmShowLog Is Nothing OrElse frmMain.frmShowLog.IsDisposed) Then
            frmMain.frmShowLog = New frmLog
            frmMain.frmShowLog.MdiParent = frmMain
        End If

        ' The previous login's pending tasks are saved under its own tables before it is replaced.
        If ForAll.actLogin IsNot Nothing Then ForAll.actLogin.SavePendingTasks(False)
        ForAll.actLogin = newLogin
        If frmMain IsNot Nothing Then AddHandler newLogin.ChangingStatesInTasks, AddressOf frmMain.UpdatePendingTasks
        newLogin.LoadPendingTasks()
        If newLogin.Update = LoginInfo.UpdateType.Login Then newLogin.UpdateTables()
        Utils.SetCursorDefault()
        Return True
    End Function
End Class
