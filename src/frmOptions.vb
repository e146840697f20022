''' <summary>
''' Options dialog that loads the current login's update and backup schedules and the interface
''' language into its controls, and writes them back to ForAll.actLogin on save. Picking a language
''' applies it to this form at once through SetUICulture. Saving stores the current UI culture in
''' the registry and re-applies it to every open form. A zero-hour automatic update sets
''' DialogResult to Ignore, which FormClosing turns into a cancelled close.
''' </summary>
Public Class frmOptions

    Private Sub buCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buCancel.Click
        Me.Close()
    End Sub

    Private Sub buSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buSave.Click
        If rbUpdateAuto.Checked AndAlso nudHour.Value = 0 Then
            MsgBox(My.Resources.Translates.Tiene_que_indicar_cada_cuantas_horas_se_actualizan_los_datos, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Me.DialogResult = Windows.Forms.DialogResult.Ignore
            Exit Sub
        End If

        ' Any other state, including no radio checked, falls to the Else branch and stores
        ' UpdateType.Login; the auto branch writes only HoursUpdate.
        If rbUpdateFinish.Checked Then
            ForAll.actLogin.Update = LoginInfo.UpdateType.AtEnd
        ElseIf rbUpdateManual.Checked Then
            ForAll.actLogin.Update = LoginInfo.UpdateType.None
        ElseIf rbUpdateAuto.Checked Then
            ForAll.actLogin.HoursUpdate = nudHour.Value
        Else
            ForAll.actLogin.Update = LoginInfo.UpdateType.Login
        End If


        ' Same pattern for backup: the fallback is BackupType.Exit and the auto branch writes only
        ' HoursBackup.
        If rbBackupBefore.Checked Then
            ForAll.actLogin.Backup = LoginInfo.BackupType.Before
        ElseIf rbBackupManual.Checked Then
            ForAll.actLogin.Backup = LoginInfo.BackupType.None
        ElseIf rbBackupAuto.Checked Then
            ForAll.actLogin.HoursBackup = nudHoursBackup.Value
        Else
            ForAll.actLogin.Backup = LoginInfo.BackupType.Exit
        End If

        ' The UI culture was already switched by cbIdioma_SelectedIndexChanged, so this persists
        ' whatever language is showing now.
        UpdateOptionRegistry(ForAll.actLogin.Login, "Language", My.Application.UICulture.IetfLanguageTag, Nothing)


        ' Selection switched only this form; this loop brings every other open form into the same
        ' culture.
        For Each frmAux As Windows.Forms.Form In My.Application.OpenForms
            SetUICulture(My.Application.UICulture.IetfLanguageTag, frmAux)
        Next

    End Sub

    Private Sub nudHour_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudHour.ValueChanged, nudHoursBackup.ValueChanged
        ' One handler serves both spinners: changing either hour count selects its matching
        ' automatic radio button.
        If sender Is nudHoursBackup Then
            rbBackupAuto.Checked = True
        Else
            rbUpdateAuto.Checked = True
        End If
    End Sub

    Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels the close only while DialogResult is Ignore, as set by the zero-hour check in
        ' buSave_Click.
        e.Cancel = Me.DialogResult = Windows.Forms.DialogResult.Ignore
    End Sub

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any culture other than the three listed is shown as Castellano.
        Select Case My.Application.UICulture.IetfLanguageTag
            Case "gl-ES"
                cbIdioma.Text = "Galego"
            Case "en-US"
                cbIdioma.Text = "English"
            Case "ca-ES"
                cbIdioma.Text = "Català"
            Case Else
                cbIdioma.Text = "Castellano"

        End Select


        ' Values with no case leave every update radio unchecked.
        Select Case ForAll.actLogin.Update
            Case LoginInfo.UpdateType.Login
                rbUpdateInit.Checked = True
            Case LoginInfo.UpdateType.AtEnd
                rbUpdateFinish.Checked = True
            Case LoginInfo.UpdateType.None
                rbUpdateManual.Checked = True
            Case LoginInfo.UpdateType.Auto
                rbUpdateAuto.Checked = True
                nudHour.Value = ForAll.actLogin.HoursUpdate
        End Select

        Select Case ForAll.actLogin.Backup
            Case LoginInfo.BackupType.Exit
                rbBackupEnd.Checked = True
            Case LoginInfo.BackupType.Before
                rbBackupBefore.Checked = True
            Case LoginInfo.BackupType.None
                rbBackupManual.Checked = True
            Case LoginInfo.BackupType.Auto
                rbBackupAuto.Checked = True
                nudHoursBackup.Value = ForAll.actLogin.HoursBackup
        End Select

    End Sub

    Private Sub cbIdioma_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbIdioma.SelectedIndexChanged
        Dim idioma As String = Nothing

        ' The mapping depends on the combo's item order; any other index, such as -1, passes
        ' Nothing to SetUICulture.
        Select Case cbIdioma.SelectedIndex
            Case 0
                idioma = "gl-ES"
            Case 1
                idioma = "es-ES"
            Case 2
                idioma = "en-US"
            Case 3
                idioma = "ca-ES"
        End Select
        SetUICulture(idioma, Me)
    End Sub
End Class
