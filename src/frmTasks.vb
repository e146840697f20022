''' <summary>
''' Shows background task progress with a label, a progress bar and three list views: pending tasks,
''' finished tasks and failed tasks. Worker threads call AddItem, ToChangeStateListView, MoveItemTo
''' and UpdateCurMax, and each one passes its work to the UI thread with Invoke through a stored
''' delegate when InvokeRequired is true. Each pending row keeps its task object in Tag, and that
''' task's estado decides what cancel, retry and clean will act on. The buttons and menu items pass
''' their actions to ExecutorAgent.
''' </summary>
Public Class frmTasks

    ''' <summary>
    ''' Reloads the text and layout of every control, and of the form itself under the "$this" key,
    ''' from the form's resources for the current UI culture.
    ''' </summary>
    Friend Sub ApplyResources()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTasks))
        resources.ApplyResources(lblTasks, "lblTasks")
        resources.ApplyResources(pbTasks, "pbTasks")
        resources.ApplyResources(buCancelTasks, "buCancelTasks")
        resources.ApplyResources(TabControl1, "TabControl1")
        resources.ApplyResources(TabPage1, "TabPage1")
        resources.ApplyResources(buCancelTask, "buCancelTask")
        resources.ApplyResources(lvPending, "lvPending")
        resources.ApplyResources(chDominio, "chDominio")
        resources.ApplyResources(chOrden, "chOrden")
        resources.ApplyResources(chEstado, "chEstado")
        resources.ApplyResources(cmLv, "cmLv")
        resources.ApplyResources(tsmiRetry, "tsmiRetry")
        resources.ApplyResources(ToolStripSeparator1, "ToolStripSeparator1")
        resources.ApplyResources(tsmiClean, "tsmiClean")
        resources.ApplyResources(TabPage2, "TabPage2")
        resources.ApplyResources(lvFinalizadas, "lvFinalizadas")
        resources.ApplyResources(chFinDominio, "chFinDominio")
        resources.ApplyResources(chFinOrden, "chFinOrden")
        resources.ApplyResources(chFinHora, "chFinHora")
        resources.ApplyResources(TabPage3, "TabPage3")
        resources.ApplyResources(lvErrores, "lvErrores")
        resources.ApplyResources(chErrDominio, "chErrDominio")
        resources.ApplyResources(chErrOrden, "chErrOrden")
        resources.ApplyResources(chErHora, "chErHora")
        resources.ApplyResources(chErrMensaje, "chErrMensaje")
        resources.ApplyResources(Label2, "Label2")
        resources.ApplyResources(Me, "$this")
    End Sub

    Private Sub frmTasks_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is cancelled and turned into Hide, so the form and its
        ' lists stay alive for later use; other close reasons close the form normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' The new row is stored in tsk.ItemInListView so later state updates can find it, and Tag
    ''' points back to the task. The columns are domain, action name and state. Any exception is
    ''' swallowed, so a failure just leaves the task with no row.
    ''' </summary>
    Public Sub AddItem(ByRef tsk As Tasks.ToExecute)
        Try
            Dim item As New ListViewItem(tsk.Domain)
            tsk.ItemInListView = item
            With item
                .SubItems.Add(System.Enum.GetName(GetType(XmlRpc.TipoCambio), tsk.Action))
                .SubItems.Add(My.Resources.Translates.Pendiente)
                .Tag = tsk
            End With
            ToAddItem(lvPending, item)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a new row instead of moving the original, which stays in lvPending until tsmiClean
    ''' removes it. It copies the domain and the action column, then adds the current date and time.
    ''' </summary>
    Public Sub MoveItemTo(ByVal item As ListViewItem, ByVal strErr As String)
        Dim moved As New ListViewItem
        moved.Text = item.Text
        moved.SubItems.Add(item.SubItems(1).Text)
        moved.SubItems.Add(Now.ToShortDateString & " " & Now.ToShortTimeString)
        ' In VB, comparing a string to Nothing with = is also true for an empty string, so ""
        ' sends the row to the finished list, not the error list.
        If strErr = Nothing Then
            ToAddItem(lvFinalizadas, moved)
        Else
            moved.SubItems.Add(strErr)
            ToAddItem(lvErrores, moved)
        End If
    End Sub
#Region "add item"
    Delegate Sub ToAddListViewItem(ByVal lv As ListView, ByVal it As ListViewItem)
    Dim dlgToAddListViewItem As New ToAddListViewItem(AddressOf AddListViewItem)

    Private Sub ToAddItem(ByVal lv As ListView, ByVal it As ListViewItem)
        ' Invoke is synchronous, so a worker thread waits until the UI thread has added the row.
        If lv.InvokeRequired Then
            lv.Invoke(dlgToAddListViewItem, New Object() {lv, it})
        Else
            AddListViewItem(lv, it)
        End If
    End Sub

#End Region

#Region "lblTasks, pbTasks"
    Public Sub UpdateCurMax(ByVal iCur As Integer, ByVal iMax As Integer)
        ' Raises the maximum to the current value so ProgressBar.Value never goes above Maximum;
        ' for example, UpdateCurMax(5, 3) shows 5 of 5.
        If iCur > iMax Then iMax = iCur
        ChangingLabel(iCur, iMax)
        ChangingProgress(iCur, iMax)
    End Sub
    Delegate Sub ToChangeLabel(ByVal iCur As Integer, ByVal iMax As Integer)
    Dim dlgToChangeLabel As New ToChangeLabel(AddressOf ChangeLabel)
    Private Sub ChangingLabel(ByVal iCur As Integer, ByVal iMax As Integer)
        If lblTasks.InvokeRequired Then
            lblTasks.Invoke(dlgToChangeLabel, New Object() {iCur, iMax})
        Else
            ChangeLabel(iCur, iMax)
        End If
    End Sub
    Private Sub ChangeLabel(ByVal iCur As Integer, ByVal iMax As Integer)
        ' Only the pair (0, 0) shows the no-pending message; (0, 4) is formatted as 0 of 4.
        If iMax = 0 AndAlso iCur = 0 Then
            lblTasks.Text = My.Resources.Translates.No_hay_acciones_pendientes
        Else
            lblTasks.Text = String.Format(My.Resources.Translates.Ejecutando_n_de_m, iCur, iMax)
        End If
    End Sub
    Delegate Sub ToChangeProgress(ByVal iCur As Integer, ByVal iMax As Integer)
    Dim dlgToChangeProgress As New ToChangeProgress(AddressOf ChangeProgress)

    Private Sub ChangingProgress(ByVal iCur As Integer, ByVal iMax As Integer)
        If pbTasks.InvokeRequired Then
            pbTasks.Invoke(dlgToChangeProgress, New Object() {iCur, iMax})
        Else
            ChangeProgress(iCur, iMax)
        End If
    End Sub
    Private Sub ChangeProgress(ByVal iCur As Integer, ByVal iMax As Integer)
        pbTasks.Maximum = iMax
        pbTasks.Value = iCur
    End Sub
#End Region

#Region " "
    Private Sub AddListViewItem(ByVal lv As ListView, ByVal it As ListViewItem)
        lv.Items.Add(it)
        it.EnsureVisible()
    End Sub
    Delegate Sub ToListViewItem(ByVal it As ListViewItem, ByVal iSubitem As Integer, ByVal strText As String)
    Dim dlgToListViewItem As New ToListViewItem(AddressOf ChangeContentListView)

    ''' <summary>
    ''' Writes the text into column 2, the state column that AddItem fills. A Nothing item, such as
    ''' a task that never got a row, is ignored. The call goes through the item's own ListView.
    ''' </summary>
    Public Sub ToChangeStateListView(ByVal it As ListViewItem, ByVal strText As String)
        If it Is Nothing Then Exit Sub
        If it.ListView.InvokeRequired Then
            it.ListView.Invoke(dlgToListViewItem, New Object() {it, 2, strText})
        Else
            ChangeContentListView(it, 2, strText)
        End If
    End Sub
    Private Sub ChangeContentListView(ByVal it As ListViewItem, ByVal iSubitem As Integer, ByVal strText As String)
        ' Adds empty subitems until the index exists, so writing to column 2 works even on a row
        ' that has fewer columns.
        Do While it.SubItems.Count <= iSubitem
            it.SubItems.Add("")
        Loop
        it.SubItems(iSubitem).Text = strText
        it.EnsureVisible()
    End Sub

#End Region

    Private Sub buCancelTasks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buCancelTasks.Click
        ExecutorAgent.CancelTasks()

    End Sub

    Private Sub buCancelTask_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buCancelTask.Click
        For Each item As ListViewItem In lvPending.SelectedItems
            ' Tag is Object, so estado is looked up by late binding. Only rows still pending are
            ' sent for cancelling.
            If item.Tag.estado = TipoEstado.Pendiente Then
                ExecutorAgent.CancelTask(item.Tag)
            End If
        Next

    End Sub
    Private Sub lvPending_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvPending.SelectedIndexChanged
        ' The button starts disabled and is turned on as soon as one selected row is pending.
        buCancelTask.Enabled = False
        For Each item As ListViewItem In lvPending.SelectedItems
            If item.Tag.estado = TipoEstado.Pendiente Then
                buCancelTask.Enabled = True
                Exit Sub
            End If
        Next
    End Sub

    Private Sub tsmiClean_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiClean.Click
        ' Copies the items into an ArrayList first, so removing rows does not change the
        ' collection being looped over. Rows that are neither pending nor running are removed.
        For Each item As ListViewItem In New ArrayList(lvPending.Items)
            If item.Tag.estado <> TipoEstado.Pendiente And item.Tag.estado <> TipoEstado.Ejecutando Then
                lvPending.Items.Remove(item)
            End If
        Next
        ' If the first remaining row is running, the counter shows 1 of count, otherwise 0 of
        ' count; for example, three rows left with the first one running shows 1 of 3.
        If lvPending.Items.Count > 0 AndAlso lvPending.Items.Item(0).Tag.estado = TipoEstado.Ejecutando Then
            UpdateCurMax(1, lvPending.Items.Count)
        Else
            UpdateCurMax(0, lvPending.Items.Count)
        End If
    End Sub

    Private Sub tsmiRetry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiRetry.Click
        For Each item As ListViewItem In lvPending.SelectedItems
            ' Only failed rows are queued again, and the same task object is passed back to
            ' AddTask.
            If item.Tag.estado = TipoEstado.Error Then
                ExecutorAgent.AddTask(item.Tag)
            End If
        Next
    End Sub

    Private Sub cmLv_Opening(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmLv.Opening
        tsmiRetry.Enabled = False
        For Each item As ListViewItem In lvPending.SelectedItems
            ' Retry is enabled only when at least one selected row has failed; the menu still
            ' opens otherwise.
            If item.Tag.estado = TipoEstado.Error Then tsmiRetry.Enabled = True : Exit Sub
        Next
    End Sub
End Class
