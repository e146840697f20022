' Main MDI window that hosts the child windows, runs the login flow and schedules table updates
' and backups. ShowLogin is the hub: Load calls it with auto-connect, and the connect items and a
' restore call it again. It resets the bOpenActions and bLoadedTasks flags that decide when the
' actions window opens by itself. Events from Utils, ForAll.ExecutorAgent and other threads are
' passed to the UI thread through Invoke with stored delegates before any control is touched. Two
' timers start updates and backups through RaiseActionsTables. One BackgroundWorker runs either
' the login's pending tasks or, from the status-bar start button, a recursive Fibonacci
' computation with progress and cancellation.
Imports System.ComponentModel

Public Class MDIMain

    Delegate Sub dlgToLoadedPendingTasks()
    ''' <summary>
    ''' Kept as a field so LoadedPendingTasks can hand AfterLoadedPendingTasks to Invoke when the
    ''' event comes from a non-UI thread.
    ''' </summary>
    Private propDlgToLoadedPendingTasks As dlgToLoadedPendingTasks = New dlgToLoadedPendingTasks(AddressOf AfterLoadedPendingTasks)
    Friend frmShowLog As frmLog = Nothing
    ''' <summary>
    ''' Set true at the end of ShowLogin and cleared by tsbActions_Click. While it is true, the
    ''' actions window opens once tasks are loaded, so an automatic open happens at most once per
    ''' login.
    ''' </summary>
    Dim bOpenActions As Boolean = False
    ''' <summary>
    ''' Set by AfterLoadedPendingTasks. Both tsbActions_Click and the automatic-open checks require
    ''' it.
    ''' </summary>
    Dim bLoadedTasks As Boolean = False
    Private m_ChildFormNumber As Integer

    Private Sub itemsConnect_Click(sender As System.Object, e As System.EventArgs) Handles tsbConnect.Click, tsmiConnect.Click
        ShowLogin(False)
    End Sub

    Private Sub tsmiExit_Click(sender As Object, e As EventArgs) Handles tsmiExit.Click
        Me.Close()
    End Sub

    Private Sub tsmiToolBar_Click(sender As Object, e As EventArgs) Handles tsmiToolBar.Click
        Me.ToolStrip.Visible = tsmiToolBar.Checked
    End Sub

    Private Sub tsmiStatusBar_Click(sender As Object, e As EventArgs) Handles tsmiStatusBar.Click
        Me.StatusStrip.Visible = tsmiStatusBar.Checked
    End Sub

    Private Sub tsmiWindowsCascade_Click(sender As Object, e As EventArgs) Handles tsmiWindowsCascade.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub tsmiWindowsTileVert_Click(sender As Object, e As EventArgs) Handles tsmiWindowsTileVert.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub tsmiWindowsTileHor_Click(sender As Object, e As EventArgs) Handles tsmiWindowsTileHor.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub tsmiWindowsArrange_Click(sender As Object, e As EventArgs) Handles tsmiWindowsArrange.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub tsmiCloseAll_Click(sender As Object, e As EventArgs) Handles tsmiCloseAll.Click
        For Each ChildForm As Form In MdiChildren
            ChildForm.Close()
        Next ChildForm
    End Sub

    Private Sub tsmiOptions_Click(sender As Object, e As EventArgs) Handles tsmiOptions.Click
        Dim frmOptions = New frmOptions
        frmOptions.Owner = Me
        frmOptions.StartPosition = FormStartPosition.CenterParent
        If frmOptions.ShowDialog() = DialogResult.OK Then
            ' Restarts the timers so new hour settings take effect. Setting the Interval again
            ' after Stop resets the countdown.
            CheckTimers()
        End If
    End Sub

    Friend Sub ShowLogin(bAutoConnect As Boolean)
        ' Both flags are reset before the running-thread prompts, so declining a prompt leaves
        ' them false until the next login. A cancelled login gives back the loaded state.
        Dim actLoginBefore As LoginInfo = ForAll.actLogin
        Dim bLoadedTasksBefore As Boolean = bLoadedTasks
        bLoadedTasks = False
        bOpenActions = False
        ' Each running worker thread gets a Yes/No prompt with No as the default button. No leaves
        ' the login without showing the login window. Yes aborts the thread, and any exception
        ' from the abort is swallowed.
        If Not ForAll.thThreadingUpdate Is Nothing AndAlso ForAll.thThreadingUpdate.IsAlive Then
            Try
                If MsgBox(My.Resources.Translates.Actualizando_tablas_o_cancelar, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    ForAll.thThreadingUpdate.Abort()
                End If
            Catch ex As Exception
            End Try
        End If
        If Not ForAll.thThreadingBackup Is Nothing AndAlso ForAll.thThreadingBackup.IsAlive Then
            Try
                If MsgBox(My.Resources.Translates.Copia_de_seguridad_o_cancelar, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    ForAll.thThreadingBackup.Abort()
                End If
            Catch ex As Exception
            End Try
        End If
        Utils.WriteLog("Antes do login", False, MsgBoxStyle.Information)
        Me.StatusStrip.Visible = False
        Dim frmLoginExt = New frmLoginExt
        frmLoginExt.Owner = Me
        frmLoginExt.StartPosition = FormStartPosition.CenterParent

        ' After this call, ForAll.actLogin holds the chosen login. If it is Nothing, the End
        ' statement terminates the whole application at once.
        frmLoginExt.Show(bAutoConnect)
        Utils.WriteLog("Cerrou login", False, MsgBoxStyle.Information)
        If ForAll.actLogin Is Nothing Then
            End
        Else
            Me.StatusStrip.Visible = Me.tsmiStatusBar.Checked
        End If
        ' Compares by reference. The same LoginInfo object means no new connection was made, so
        ' the earlier flag comes back. A different object with an earlier one present closes that
        ' login's windows, keeping the login form.
        If ForAll.actLogin Is actLoginBefore Then
            bLoadedTasks = bLoadedTasksBefore
        ElseIf actLoginBefore IsNot Nothing Then
            ' The previous login's windows close (the actions window once its save has ended).
            CloseForms(frmLoginExt)
        End If

        'Refresh language and form
        Utils.WriteLog("Configurando...", False, MsgBoxStyle.Information)
        ' Stores the current UI culture as this login's Language option, then applies the same
        ' culture to this form's texts.
        Utils2.UpdateOptionRegistry(ForAll.actLogin.Login, "Language", My.Application.UICulture.IetfLanguageTag, Nothing)
        Utils.SetUICulture(My.Application.UICulture.IetfLanguageTag, Me)
        ' The title shows the login name and the assembly version in brackets.
        Me.Text = "solviLia! - " & ForAll.actLogin.Login & " [" & My.Application.Info.Version.ToString & "]"
        Utils.WriteLog("RefreshForm", False, MsgBoxStyle.Information)
        ForAll.ExecutorAgent.RefreshForm()

        Utils.WriteLog("RaiseChangeStatusLabels", False, MsgBoxStyle.Information)
        Utils.RaiseChangeStatusLabels(My.UpdateToolStripLabel.Update, ForAll.actLogin.LastUpdate.ToString)
        Utils.RaiseChangeStatusLabels(My.UpdateToolStripLabel.Backup, ForAll.actLogin.LastBackup.ToString)
        'Update Database
        bOpenActions = True
        Utils.WriteLog("Antes de lanzar actualizacións e accións", False, MsgBoxStyle.Information)
        ' With update type Login, no update is started here. Otherwise RaiseUpdate runs. When it
        ' returns False and tasks are already loaded, the actions window opens at once instead of
        ' waiting for an event.
        If ForAll.actLogin.Update <> LoginInfo.UpdateType.Login Then
            If Not ForAll.actLogin.RaiseUpdate() Then
                If bLoadedTasks Then
                    tsbActions_Click(tsbActions, Nothing)
                End If

            End If
        End If

    End Sub

    Private Sub StartTimer()
        tmUpdates.Stop()
        ' Hours become milliseconds: for example 2 hours gives 2 × 60 × 60 × 1000 = 7,200,000 ms.
        tmUpdates.Interval = ForAll.actLogin.HoursUpdate * 60 * 60 * 1000
        tmUpdates.Start()
    End Sub

    Private Sub StartTimerBackup()
        tmBackups.Stop()
        tmBackups.Interval = ForAll.actLogin.HoursBackup * 60 * 60 * 1000
        tmBackups.Start()
    End Sub

    Private Sub MDIMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Utils2.CheckNewInstallation()
        ' Handlers are hooked before ShowLogin, so status-label and pending-task events raised
        ' during login already reach this form.
        AddHandler Utils.ChangeStatusLabel, AddressOf UpdateStatusStrip
        AddHandler Utils.LoadedPendingTasks, AddressOf LoadedPendingTasks
        ShowLogin(True)

        ' Hooked and CheckTimers called only after login, because both read ForAll.actLogin, and
        ' ShowLogin ends the program when no login was chosen.
        AddHandler ForAll.ExecutorAgent.CanceledTask, AddressOf CanceledTask
        CheckTimers()
    End Sub

    Sub CanceledTask(strDomain As String)
        ' The toolbar count is refreshed first. The open actions window, if any, is then told
        ' through a late-bound call with the same state, count and domain.
        UpdatePendingTasks(Tasks.State.Canceled, ForAll.actLogin.GetPendingTasks.Count, strDomain)

        Dim frm As Object = Utils.GetOpenForm(IIf(ForAll.ReleaseVersion, "frmActions", "frmActionsWithInfo"))
        If frm Is Nothing Then Exit Sub
        frm.UpdatePendingTasks(Tasks.State.Canceled, ForAll.actLogin.GetPendingTasks.Count, strDomain)
    End Sub

    Sub UpdatePendingTasks(eState As Tasks.State, iTasks As Integer, strDomain As String)
        ' Raisers may sit on other threads. Invoke runs UpdateToolStripTasks on the UI thread and
        ' waits for it. Only the count reaches the toolbar.
        If ToolStrip.InvokeRequired Then
            ToolStrip.Invoke(propDlgToToolStrip, New Object() {iTasks})
        Else
            UpdateToolStripTasks(iTasks)
        End If
    End Sub

    Delegate Sub dlgToToolStrip(iTasks As Integer)
    Dim propDlgToToolStrip As dlgToToolStrip = AddressOf UpdateToolStripTasks
    Sub UpdateToolStripTasks(iTasks As Integer)
        ' Tag holds the last shown count, so the text is rebuilt only when the count changes. With
        ' late binding, Nothing compares like 0, so the image and font switch when leaving or
        ' reaching zero. For example, 0→3 sets SomeTasks in bold, 3→5 changes only the text, and
        ' 5→0 sets NoTasks in regular type.
        If Me.tsbPendingTasks.Tag <> iTasks Then
            Me.tsbPendingTasks.Text = Utils.GetTextForPendingTasks(iTasks)
            If Me.tsbPendingTasks.Tag = Nothing Or iTasks = 0 Then
                Me.tsbPendingTasks.Image = CType(IIf(iTasks = 0, My.Resources.NoTasks, My.Resources.SomeTasks), Image)
                Me.tsbPendingTasks.Font = New Font(Me.Font.FontFamily, Me.Font.Size, CType(IIf(iTasks = 0, FontStyle.Regular, FontStyle.Bold), FontStyle), Me.Font.Unit)
            End If
        End If
        Me.tsbPendingTasks.Tag = iTasks
    End Sub

    Private Sub CheckTimers()
        ' Only the Auto modes start their timers. Other modes leave the timers as they are.
        If ForAll.actLogin.Update = LoginInfo.UpdateType.Auto Then
            StartTimer()
        End If
        If ForAll.actLogin.Backup = LoginInfo.BackupType.Auto Then
            StartTimerBackup()
        End If
    End Sub

    Private Sub tsmiUpdateDB_Click(sender As Object, e As EventArgs) Handles tsmiUpdateDB.Click
        RaiseActionsTables(True)
    End Sub

    Public Sub LoadedPendingTasks()
        If Me.InvokeRequired Then
            Me.Invoke(propDlgToLoadedPendingTasks)
        Else
            AfterLoadedPendingTasks()
        End If

    End Sub

    Public Sub AfterLoadedPendingTasks()
        bLoadedTasks = True
        If Not ForAll.actLogin Is Nothing Then
            'Arranque
            If Not CBool(Utils2.ReadOptionRegistry(ForAll.actLogin.Login, "Updating", False)) Then
                If bOpenActions Then tsbActions_Click(tsbActions, Nothing)
            End If
        End If

    End Sub

    Public Sub RaiseActionsTables(bUpdate As Boolean)
        ' Remembers the first open log window in frmShowLog, which ShowLog later shows. When none
        ' is open, the earlier reference is kept.
        For Each Frm As Form In My.Application.OpenForms
            If TypeOf Frm Is frmLog Then
                frmShowLog = CType(Frm, frmLog)
                Exit For
            End If
        Next
        If bUpdate Then
            ForAll.actLogin.UpdateTables()
        Else
            ForAll.actLogin.BackupTables()
        End If
    End Sub

    Private Sub tmUpdates_Tick(sender As Object, e As EventArgs) Handles tmUpdates.Tick
        RaiseActionsTables(True)
    End Sub

    Private Sub tmBackups_Tick(sender As Object, e As EventArgs) Handles tmBackups.Tick
        RaiseActionsTables(False)
    End Sub

    Private Sub tsmiBackup_Click(sender As Object, e As EventArgs) Handles tsmiBackup.Click
        RaiseActionsTables(False)
    End Sub

    Private Sub MDIMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every pending task is saved before the backup on exit, an open actions window or not.
        ForAll.actLogin.SavePendingTasks(False)
        ' Only the Exit backup mode starts a backup here. The status-label handler is removed
        ' first, so the backup's label changes are not delivered to this form.
        If ForAll.actLogin.Backup = LoginInfo.BackupType.Exit AndAlso
            Not ForAll.actLogin Is Nothing Then
            RemoveHandler Utils.ChangeStatusLabel, AddressOf UpdateStatusStrip
            RaiseActionsTables(False)
        End If
        ' Closing is never blocked; a backup on exit is started before the form goes, and no
        ' longer reports to this form's status bar.
        e.Cancel = False
    End Sub

    Private Sub tsbTables_Click(sender As Object, e As EventArgs) Handles tsbTables.Click
        Dim frmTables As New frmTables
        frmTables.MdiParent = Me
        frmTables.Show()
    End Sub

    Private Sub tsbCats_Click(sender As Object, e As EventArgs) Handles tsbCats.Click
        Dim frmClasificacion As New frmClasificacion
        frmClasificacion.MdiParent = Me
        frmClasificacion.Show()
    End Sub

    Private Sub tsmiLog_Click(sender As Object, e As EventArgs) Handles tsmiLog.Click, tsmiStatusLog.Click
        ShowLog()
    End Sub

    Private Sub ShowLog()
        ' frmShowLog must already hold a log form, set through RaiseActionsTables or by other code
        ' through the Friend field.
        frmShowLog.Show()
        frmShowLog.BringToFront()
    End Sub

    Private Sub ShowTasks()
        ForAll.ExecutorAgent.ShowForm()
    End Sub

    Private Sub tsmiTasks_Click(sender As Object, e As EventArgs) Handles tsmiTasks.Click, tsmiStatusTasks.Click
        ShowTasks()
    End Sub

    Friend Sub UpdateStatusStrip(what As My.UpdateToolStripLabel, strContent As String)
        If Me.StatusStrip.InvokeRequired Then
            ' Status changes can come from worker threads. Invoke passes the call to the private
            ' overload on the StatusStrip's thread.
            Me.StatusStrip.Invoke(dlgToUpdateStatusStrip, New Object() {what, strContent, True})
        Else
            UpdateStatusStrip(what, strContent, False)
        End If
    End Sub
    Delegate Sub dlgToStatusStrip(what As My.UpdateToolStripLabel, strContent As String, bIsInvoked As Boolean)
    Dim dlgToUpdateStatusStrip As dlgToStatusStrip = AddressOf UpdateStatusStrip
    Private Sub UpdateStatusStrip(what As My.UpdateToolStripLabel, strContent As String, bIsInvoked As Boolean)
        Select Case what
            Case My.UpdateToolStripLabel.Update
                ' DateTime.MinValue is the value when no update has happened yet. It is turned
                ' into an empty string, so the label shows only its caption.
                If strContent = DateTime.MinValue.ToString Then strContent = ""

                Me.tsslUpdate.Text = My.Resources.Translates.Ultima_actualizacion_ & strContent
                ' The label changes when an update is reported. If the login flow still wants the
                ' actions window and tasks are loaded, it is opened here.
                If bOpenActions And bLoadedTasks Then
                    tsbActions_Click(tsbActions, Nothing)
                End If
            Case My.UpdateToolStripLabel.Backup
                If strContent = DateTime.MinValue.ToString Then strContent = ""
                Me.tsslBackup.Text = My.Resources.Translates.Ultimo_backup_ & strContent

            Case My.UpdateToolStripLabel.Status
                Me.tsslStatus.Text = strContent
        End Select

    End Sub

    Private Sub bwExecutor_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwExecutor.DoWork
        Console.WriteLine("bwExecutor_DoWork")
        ' A Boolean argument, as sent by tsmiExecutePending_Click, runs the login's pending tasks.
        ' Any other argument is cast to Integer and used as n for ComputeFibonacci, as sent by
        ' tsslStart_Click.
        If e.Argument IsNot Nothing AndAlso TypeOf e.Argument Is Boolean Then
            e.Result = ForAll.actLogin.ExecutePendingTasks
        Else
            Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
            e.Result = ComputeFibonacci(CType(e.Argument, Integer), worker, e)
        End If
    End Sub

    Private Sub bwExecutor_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwExecutor.RunWorkerCompleted
        ' Only tsslStart_Click disables tsslStart: a run of the pending tasks leaves all this alone.
        If Me.tsslStart.Enabled Then Exit Sub
        If e.Cancelled Then
            Me.tsslStatus.Text = My.Resources.Translates.Proceso_cancelado
        ElseIf e.Error IsNot Nothing Then
            Me.tsslStatus.Text = e.Error.Message
        Else
            Me.tsslStatus.Text = e.Result.ToString
        End If
        Me.tsslStart.Enabled = True
        Me.tsslCancel.Enabled = False
    End Sub

    Private Sub bwExecutor_ProgressChanged(sender As Object, _
    e As System.ComponentModel.ProgressChangedEventArgs) Handles bwExecutor.ProgressChanged
        ' BackgroundWorker raises ProgressChanged on the UI thread. The values stay within 0–100
        ' because n never exceeds numberToCompute.
        Me.tspbBack.Value = e.ProgressPercentage
    End Sub
    Dim numberToCompute As Integer = 0
    Dim highestPercentageReached As Integer = 0

    Function ComputeFibonacci(ByVal n As Integer, _
    ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As Long
        ' Values outside 0..91 are rejected with ArgumentException, which RunWorkerCompleted then
        ' shows as e.Error.Message.
        If n < 0 OrElse n > 91 Then
            Throw New ArgumentException( _
            "value must be >= 0 and <= 91", "n")
        End If

        Dim result As Long = 0

        ' Abort the operation if the user has canceled.
        ' Note that a call to CancelAsync may have set 
        ' CancellationPending to true just after the
        ' last invocation of this method exits, so this 
        ' code will not have the opportunity to set the 
        ' DoWorkEventArgs.Cancel flag to true. This means
        ' that RunWorkerCompletedEventArgs.Cancelled will
        ' not be set to true in your RunWorkerCompleted
        ' event handler. This is a race condition. 

        If worker.CancellationPending Then
            e.Cancel = True
        Else
            ' The recursion uses 1 for both n = 0 and n = 1, so n = 2 gives 2 and n = 3 gives 3.
            ' The number of calls grows quickly with n.
            If n < 2 Then
                result = 1
            Else
                result = ComputeFibonacci(n - 1, worker, e) + _
                ComputeFibonacci(n - 2, worker, e)
            End If

            ' Report progress as a percentage of the total task.
            Dim percentComplete As Integer = _
              CType((CType(n, Single) / CType(numberToCompute, Single) * 100), Integer)
            ' Progress is reported only when it rises above the best so far. For n = 2, the call
            ' for 1 reports 50, the call for 0 (0%) reports nothing, and the outer call reports
            ' 100.
            If percentComplete > highestPercentageReached Then
                highestPercentageReached = percentComplete
                worker.ReportProgress(percentComplete)
            End If
        End If

        Return result
    End Function

    Private Sub tsslStart_Click(sender As Object, e As EventArgs) Handles tsslStart.Click
        Me.tsslStatus.Text = String.Empty

        Me.tsslStart.Enabled = False
        Me.tsslCancel.Enabled = True
        ' Each click computes the next n: 1 on the first click, then 2, then 3. The reset lets the
        ' new run report progress from zero again.
        numberToCompute += 1
        highestPercentageReached = 0

        ' Start the asynchronous operation.
        Me.bwExecutor.RunWorkerAsync(numberToCompute)
    End Sub

    Private Sub tsslCancel_Click(sender As Object, e As EventArgs) Handles tsslCancel.Click
        ' CancelAsync only sets CancellationPending. Each recursive call checks it, and the result
        ' is reported in RunWorkerCompleted. The button is disabled so the request is sent once.
        Me.bwExecutor.CancelAsync()
        Me.tsslCancel.Enabled = False
    End Sub

    Private Sub tsmiExecutePending_Click(sender As Object, e As EventArgs) Handles tsmiExecutePending.Click, tsbPendingTasks.Click
        ' The confirmation appears only when tasks are pending. With none, the tasks window opens
        ' and the worker starts without a question.
        If ForAll.actLogin.GetPendingTasks.Count > 0 Then
            If MsgBox(My.Resources.Translates.Ejecutar_tareas_pendientes, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Utils.SetCursorWait(Nothing)
        ShowTasks()
        ' While bwExecutor is busy nothing more is started (RunWorkerAsync would throw
        ' InvalidOperationException). The call returns at once, so the wait cursor covers only the
        ' start, not the work.
        If Not Me.bwExecutor.IsBusy Then Me.bwExecutor.RunWorkerAsync(True)
        Utils.SetCursorDefault()
    End Sub

    Private Sub tsbActions_Click(sender As Object, e As EventArgs) Handles tsbActions.Click
        Utils.WriteLog("tsbActions_Click?", False, MsgBoxStyle.Information)
        ' Both guards must pass: the "Updating" option must read false and the pending tasks must
        ' be loaded. Otherwise a warning is shown.
        If CBool(Utils2.ReadOptionRegistry(ForAll.actLogin.Login, "Updating", True)) Or Not bLoadedTasks Then
            MsgBox(My.Resources.Translates.Espere_a_que_se_actualice_la_base_de_datos, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Cleared on any manual or automatic open, so the automatic paths do not open the window
        ' again for this login.
        bOpenActions = False

        Dim frm As Object = Utils.GetOpenForm(IIf(ForAll.ReleaseVersion, "frmActions", "frmActionsWithInfo"))
        If frm Is Nothing Then
            frm = IIf(ForAll.ReleaseVersion, New frmActions, New frmActionsWithInfo)

            ' The handler for ChangingStatesInTasks is added only when the window is created. An
            ' already open window keeps its single subscription.
            AddHandler ForAll.actLogin.ChangingStatesInTasks, AddressOf frm.UpdatePendingTasks
            frm.MdiParent = Me
        End If
        frm.Show()

    End Sub

    Private Sub tsmiCancelAll_Click(sender As Object, e As EventArgs) Handles tsmiCancelAll.Click
        ForAll.actLogin.RemovePendingTasks()
    End Sub
    Private Sub tsmiRestore_Click(sender As Object, e As EventArgs) Handles tsmiRestore.Click
        If ForAll.actLogin.GetPendingTasks.Count > 0 Then
            If MsgBox(My.Resources.Translates.Tareas_pendientes_continuar_restauracion, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        CloseForms(Nothing)
        ' The main window is disabled while RestoreTables runs, so no menu or toolbar action can
        ' start meanwhile. Afterwards a fresh login is required.
        Me.Enabled = False
        ForAll.actLogin.RestoreTables()
        Me.Enabled = True
        MsgBox(My.Resources.Translates.Finalizada_restauracion_conectar_nuevo, MsgBoxStyle.Information)
        ShowLogin(False)
    End Sub

    Public Sub CloseForms(frmToExclude As Object)
        ' Keep MDIMain, the excluded form and any form named "overlay" open. Each other form is
        ' asked once to close: frmLog and frmTasks hide instead, and stay.
        For Each frm As Form In My.Application.OpenForms.Cast(Of Form).ToList
            ' ToList takes a copy, so closing forms does not change the collection being
            ' enumerated.
            If Not TypeOf frm Is MDIMain AndAlso frm.Name <> "overlay" AndAlso frm IsNot frmToExclude Then
                frm.Close()
            End If
        Next
        ' The actions window closes once its save has ended.
        Do While Utils.GetOpenForm(IIf(ForAll.ReleaseVersion, "frmActions", "frmActionsWithInfo")) IsNot Nothing
            ' DoEvents keeps messages flowing so the actions window can finish and close. The loop
            ' has no time limit and waits as long as that window stays open.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    'Help
    Private Sub tsmiContent_Click(sender As Object, e As EventArgs) Handles tsmiContent.Click, tsbHelp.Click
        Try
            ' For a Spanish culture this opens Help\es.solviLia.pdf under the application folder. If
            ' the file is missing or no viewer opens it, an error message is shown.
            Process.Start(My.Application.Info.DirectoryPath & "\Help\" & My.Application.Culture.TwoLetterISOLanguageName.ToLower & ".solviLia.pdf")
        Catch ex As Exception
            ' Any failure from Process.Start ends here, whether the file is missing or no program
            ' is associated with it.
            Utils.ShowError(My.Resources.Translates.Lector_PDF_Ayuda)
        End Try
    End Sub

End Class
