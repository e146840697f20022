' Queues remote commands and runs them one at a time on a BackgroundWorker, showing each task's
' state in a lazily created frmTasks window. AddTask appends a numbered task and calls Run. Run
' starts the worker on the task at index 0 without removing it, so while the worker is busy index
' 0 is the running task. DoWork goes through ForAll.ExecutorAgent to ExecuteTask, which sends the
' command, records the outcome, drops the task, swaps in a fresh worker and calls Run again. The
' UI thread and the worker both read and change the task list, so each access is bracketed by
' MutexLock and MutexUnlock on accesoLista.
Imports System.Threading
Public Class Executor
    ''' <summary>
    ''' Created on first use by the Form property and replaced when the login changes; RefreshForm
    ''' and AddTask test the field directly so that they don't create the window.
    ''' </summary>
    Private frmShowTasks As frmTasks = Nothing
    ''' <summary>
    ''' Kept in ascending Id order because AddTask appends the last Id plus one; the entry at index
    ''' 0 stays in the list while it runs.
    ''' </summary>
    Private lTask As New List(Of Tasks.ToExecute)
    ''' <summary>
    ''' Guards lTask and is held only around list reads and writes, never across the remote call or
    ''' window updates.
    ''' </summary>
    Private accesoLista As New Mutex()

    ''' <summary>
    ''' Replaced by restartbw after each task; because it is declared WithEvents, each assignment
    ''' moves the Handles handlers below off the old worker and onto the new one.
    ''' </summary>
    Private WithEvents bw As System.ComponentModel.BackgroundWorker


    Public Event CanceledTask(ByVal strDomain As String)
    Public Delegate Sub DlgForTasks(ByVal tsk As Tasks.ToExecute)
    Public Delegate Sub ForAddToMain()
    Private dlgForAddToMain As ForAddToMain = New ForAddToMain(AddressOf addFormToMain)
    Private propDDlgForTasks As DlgForTasks = New DlgForTasks(AddressOf ExecuteDlgForTasks)
    ''' <summary>
    ''' Id of the task at index 0 while the worker is busy, else 0. If the list is empty while busy,
    ''' the exception is swallowed and the getter ends without Return, which yields the Integer
    ''' default 0.
    ''' </summary>
    Private ReadOnly Property CurTask As Integer
        Get
            MutexLock(accesoLista, "accesoLista CurTask")
            Try
                If bw.IsBusy Then
                    Return lTask.Item(0).Id
                Else
                    Return 0
                End If
            Catch ex As Exception
            Finally
                MutexUnlock(accesoLista, "accesoLista CurTask")
            End Try

        End Get
    End Property

    ''' <summary>
    ''' The Id the next AddTask would assign: for Ids 3, 4 and 5 it is 6, and for an empty list it
    ''' is 1. It reads only the last entry, so after the last task is cancelled its Id is given out
    ''' again.
    ''' </summary>
    Private ReadOnly Property NextTask As Integer
        Get
            MutexLock(accesoLista, "accesoLista NextTask")
            Try
                If lTask.Count > 0 Then
                    Return lTask.Item(lTask.Count - 1).Id + 1
                Else
                    Return 1
                End If
            Catch ex As Exception
            Finally
                MutexUnlock(accesoLista, "accesoLista NextTask")
            End Try

        End Get
    End Property
    ''' <summary>
    ''' Builds a hidden frmTasks when none exists or its Tag no longer matches the current login, so
    ''' each login gets its own window. Attaching it to the MDI parent has to happen on the UI
    ''' thread, which is why Invoke is used when this runs on the worker. The Tag is then set so
    ''' that later calls reuse the window.
    ''' </summary>
    Private ReadOnly Property Form As frmTasks
        Get
            If frmShowTasks Is Nothing OrElse frmShowTasks.Tag <> actLogin.Login Then
                frmShowTasks = New frmTasks
                frmShowTasks.Visible = False
                If My.Application.MDIForm.InvokeRequired Then

                    My.Application.MDIForm.Invoke(dlgForAddToMain)

                Else
                    frmShowTasks.MdiParent = My.Application.MDIForm

                    frmShowTasks.ApplyResources()
                End If
                frmShowTasks.Tag = actLogin.Login
            End If

            Return frmShowTasks
        End Get
    End Property
    Private Sub addFormToMain()
        frmShowTasks.MdiParent = My.Application.MDIForm
        frmShowTasks.ApplyResources()
    End Sub
    Public Sub RefreshForm()
        If frmShowTasks Is Nothing Then
            Exit Sub
        End If
        Form.Refresh()
        Form.ApplyResources()

    End Sub
    ''' <summary>
    ''' Every maximized form except the MDI parent is set back to normal size before the task window
    ''' is shown and brought to the front.
    ''' </summary>
    Public Sub ShowForm()
        For Each o As System.Windows.Forms.Form In My.Application.OpenForms
            If Not TypeOf o Is MDIMain AndAlso o.WindowState = FormWindowState.Maximized Then
                o.WindowState = FormWindowState.Normal
            End If
        Next
        Form.Show()
        Form.BringToFront()
    End Sub
    ''' <summary>
    ''' Starts the worker on the head of the queue and leaves it in the list; ExecuteTask removes it
    ''' when done. With an empty queue it clears the counters and, when the login's update type is
    ''' AtEnd, raises MDIMain's action tables.
    ''' </summary>
    Public Sub Run()
        If bw.IsBusy Then
            Console.WriteLine("SAE PORQUE ESTÁ OCUPADO")
            Exit Sub
        End If
        Dim tsk As Tasks.ToExecute = Nothing
        MutexLock(accesoLista, "accesoLista run1")
        If lTask.Count > 0 Then
            tsk = lTask.Item(0)
        Else
            MutexUnlock(accesoLista, "accesoLista run1")
            Form.UpdateCurMax(0, 0)
            Console.WriteLine("SAE PORQUE NON HAI PENDENTES")
            If ForAll.actLogin.Update = LoginInfo.UpdateType.AtEnd Then
                MDIMain.RaiseActionsTables(True)
            End If

            Exit Sub
        End If
        Console.WriteLine("ENTRA PARA EXECUTAR")
        MutexUnlock(accesoLista, "accesoLista run1")
        ' Called after the lock is released, so the worker's own list accesses don't wait on this
        ' thread.
        bw.RunWorkerAsync(tsk)
    End Sub
    ''' <summary>
    ''' Asigna Id a la tarea
    ''' </summary>
    ''' <param name="tsk"></param>
    ''' <remarks></remarks>
    Public Sub AddTask(ByVal tsk As Tasks.ToExecute)
        ' The lock makes reading the last Id and adding the new task one step, so two callers
        ' can't get the same Id; a queue holding 4 and 5 gives the new task 6.
        MutexLock(accesoLista, "accesoLista AddTask")
        If lTask.Count > 0 Then
            tsk.Id = lTask.Item(lTask.Count - 1).Id + 1
        Else
            tsk.Id = 1
        End If
        tsk.Estado = TipoEstado.Pendiente
        lTask.Add(tsk)

        MutexUnlock(accesoLista, "accesoLista AddTask")
        ' If the window exists on another thread, the row is added through Invoke; otherwise Form
        ' is used directly and creates the window when it is absent. Errors from adding the row
        ' are swallowed, so the task still runs.
        If frmShowTasks IsNot Nothing AndAlso frmShowTasks.InvokeRequired Then
            frmShowTasks.Invoke(propDDlgForTasks, New Object() {tsk})
            Console.WriteLine("POIS ALGO NOVO...")
        Else
            Try
                Form.AddItem(tsk)

            Catch ex As Exception

            End Try
        End If

        ' Shows the running Id against the highest queued Id: with 3 running and 3, 4, 5 queued it
        ' passes 3 and 5. Run returns at once if a task is already executing.
        Form.UpdateCurMax(CurTask, NextTask - 1)
        Run()

    End Sub
    Private Sub ExecuteDlgForTasks(ByVal tsk As Tasks.ToExecute)
        Try
            Form.AddItem(tsk)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Takes the last task each time, so queued tasks are cancelled before the one at index 0; the
    ''' loop stops when GetTask returns Nothing for an empty list.
    ''' </summary>
    Public Sub CancelTasks()
        Dim tsk As Tasks.ToExecute = GetTask(False)
        Do While tsk IsNot Nothing
            CancelTask(tsk)
            tsk = GetTask(False)
        Loop

    End Sub
    ''' <summary>
    ''' On an empty list the index is -1 or 0, Item throws, the exception is swallowed and Nothing
    ''' is returned.
    ''' </summary>
    Private Function GetTask(ByVal bFirst As Boolean) As Tasks.ToExecute
        MutexLock(accesoLista, "accesoLista GetTask")
        Try
            Return lTask.Item(IIf(bFirst, 0, lTask.Count - 1))

        Catch ex As Exception

        Finally
            MutexUnlock(accesoLista, "accesoLista GetTask")
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' For the running task, CancelAsync only sets the worker's cancellation flag, which
    ''' ExecuteTask does not read; the task still leaves the list here at once.
    ''' </summary>
    Public Sub CancelTask(ByVal t As Tasks.ToExecute)
        If t Is Nothing Then Exit Sub
        If CurTask = t.Id Then
            Try
                bw.CancelAsync()
            Catch ex As Exception

            End Try
        End If
        MutexLock(accesoLista, "accesoLista CancelTask")
        lTask.Remove(t)
        MutexUnlock(accesoLista, "accesoLista CancelTask")
        ' A task that has already finished leaves without a window update, a Run or a CanceledTask
        ' event.
        If t.Estado = TipoEstado.Finalizada Then Exit Sub
        t.Estado = TipoEstado.Cancelada
        Form.ToChangeStateListView(t.ItemInListView, My.Resources.Translates.Cancelada)
        Run()
        RaiseEvent CanceledTask(t.Domain)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The thread first takes the application culture so that the
    ''' resource strings written to the window match the UI language.
    ''' </summary>
    Public Sub ExecuteTask(ByVal tsk As Tasks.ToExecute)
        Try
            Thread.CurrentThread.CurrentUICulture = My.Application.Culture
            Thread.CurrentThread.CurrentCulture = My.Application.Culture

        Catch ex As Exception

        End Try
        Dim strResult As String = Nothing

        Try
            Form.UpdateCurMax(CurTask, NextTask - 1)
            tsk.Estado = TipoEstado.Ejecutando
            Form.ToChangeStateListView(tsk.ItemInListView, My.Resources.Translates.En_ejecucion)
            Dim oAux As Object = XmlRpc.XmlRpc.ExecuteCommand(actLogin, tsk.Domain, tsk.Action, tsk.Values)
            tsk.Estado = TipoEstado.Error
            ' True finishes the task with no message. False, Nothing, an array or any other value
            ' mark the row as an error with a message; an array's items are joined with ';', so
            ' two messages a and b become a;b.
            If TypeOf oAux Is Boolean Then
                Form.ToChangeStateListView(tsk.ItemInListView, IIf(CBool(oAux), My.Resources.Translates.Finalizada, My.Resources.Translates.Error_simple))
                If CBool(oAux) Then
                    tsk.Estado = TipoEstado.Finalizada
                Else
                    ' In this branch oAux is False, so strResult is the simple error text.
                    strResult = IIf(CBool(oAux), Nothing, My.Resources.Translates.Error_simple)
                End If
            ElseIf oAux Is Nothing Then
                Form.ToChangeStateListView(tsk.ItemInListView, My.Resources.Translates.Error_desconocido)
                strResult = My.Resources.Translates.Error_desconocido
            ElseIf IsArray(oAux) Then
                Form.ToChangeStateListView(tsk.ItemInListView, My.Resources.Translates.Error_simple)

                strResult = String.Join(";", oAux)
            Else
                Form.ToChangeStateListView(tsk.ItemInListView, My.Resources.Translates.Error_simple)
                strResult = My.Resources.Translates.Error_simple & " " & oAux
            End If
            Form.MoveItemTo(tsk.ItemInListView, strResult)
            MutexLock(accesoLista, "accesoLista ExecuteTask1")
            ' Each saved Id is cleared from the login's pending tasks together with the result
            ' text, which is Nothing only on success.
            For Each i As Integer In tsk.IdSaved
                actLogin.RemovePendingTask(i, strResult)
            Next
            ' A running task that was cancelled has already left the list; the next one stays.
            If lTask.Count > 0 Then
                lTask.Remove(tsk)
            End If
            MutexUnlock(accesoLista, "accesoLista ExecuteTask1")
            Console.WriteLine("REMATADO")


        Catch ex As Exception
            ' The task ends as an error and leaves the list, so Run goes on with the next one.
            tsk.Estado = TipoEstado.Error
            MutexLock(accesoLista, "accesoLista ExecuteTask2")
            lTask.Remove(tsk)
            MutexUnlock(accesoLista, "accesoLista ExecuteTask2")
            Form.MoveItemTo(tsk.ItemInListView, ex.Message)
        End Try
        ' This still runs inside the old worker's DoWork, so that worker reports busy; a fresh
        ' worker lets the Run below start the next task instead of returning on IsBusy.
        restartbw()
        ForAll.ExecutorAgent.Run()
    End Sub
    ''' <summary>
    ''' Dispatches through the shared instance in ForAll rather than Me; e.Argument is the task that
    ''' Run passed to RunWorkerAsync.
    ''' </summary>
    Private Sub bw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ForAll.ExecutorAgent.ExecuteTask(e.Argument)
    End Sub
    Private Sub bw_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bw.ProgressChanged
        Console.WriteLine("CAMBIO SIN NOTIFICAR")
    End Sub
    ''' <summary>
    ''' Calls Run again when a worker still held in bw completes; workers already swapped out by
    ''' restartbw no longer reach this handler.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        Console.WriteLine("REMATADO 2")
        ForAll.ExecutorAgent.Run()
    End Sub
    Public Sub New()
        restartbw()

    End Sub
    ''' <summary>
    ''' Each new worker allows progress reports and cancellation; CancelAsync throws on a worker
    ''' that doesn't support cancellation.
    ''' </summary>
    Private Sub restartbw()
        bw = New System.ComponentModel.BackgroundWorker
        bw.WorkerReportsProgress = True
        bw.WorkerSupportsCancellation = True


    End Sub
End Class
