' Event handlers for the domain-actions form: they turn option controls and dialog results into
' pending tasks through SetPendingTasks, remove pending tasks for the selected domains, delete
' category labels, and keep the result list and filter tooltip in step. Handlers share the
' bIgnoreChanges flag, which is raised while controls are set from code so that handlers testing
' it skip their work.
Imports System.Threading
Imports solviLia.Tasks
Imports solviLia.XmlRpc.NicServer

Partial Public Class frmActionsWithInfo
    Inherits System.Windows.Forms.Form

    Public Delegate Sub ToListView(strDomain As String)
    Public Delegate Sub ToListViewItem(i As Integer)

#Region "Tasks"
    Private Sub buDelTasks_Click(sender As System.Object, e As System.EventArgs) Handles buDelTasks.Click
        sender.Enabled = False
        SetCursorWait(Nothing)
        Dim tsks As New Pendings
        Dim tsksXml As New Dictionary(Of XmlRpc.TipoCambio, List(Of TipoAccion))
        Dim tasksLv As New Dictionary(Of String, List(Of ListViewItem))

        ' GetValuesSelected fills all three collections; only the per-domain pendings and the list
        ' items are used below.
        GetValuesSelected(tsks, tsksXml, tasksLv)

        For Each strdomain As String In tsks.Keys
            Dim tpcambios As Dictionary(Of XmlRpc.TipoCambio, Dictionary(Of TipoAccion, Pending))
            tpcambios = tsks.Item(strdomain)
            ' The loop ends only when the dictionary is empty. If a removal throws, the whole
            ' change type is dropped so the failing entry is not retried forever.
            While tpcambios.Keys.Count > 0
                Try
                    actLogin.RemovePendingTask(tpcambios(tpcambios.Keys(0))(tpcambios(tpcambios.Keys(0)).Keys(0)))
                Catch ex As Exception
                    tpcambios.Remove(tpcambios.Keys(0))
                End Try
            End While
        Next

        For Each items As List(Of ListViewItem) In tasksLv.Values
            For Each item As ListViewItem In items
                ' Restores the list's normal background on every item that belonged to the removed
                ' tasks.
                item.BackColor = lvResults.BackColor
            Next
        Next

        ' RestartControls resets option controls, so the flag is raised to keep flag-aware
        ' handlers from queuing new tasks during the reset.
        bIgnoreChanges = True
        RestartControls()
        bIgnoreChanges = False
        SetCursorDefault()

    End Sub

    Private Sub rbs_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbWhoisAct.CheckedChanged, rbWhoisDes.CheckedChanged, rbAutoDes.CheckedChanged, rbAutoAct.CheckedChanged, rbLockDes.CheckedChanged, rbLockAct.CheckedChanged
        CheackParentFilter(sender, "chk", TabPage1)
        ' The tag is passed as the task identity, the same argument slot SelectAuto fills with a
        ' {TipoCambio, TipoAccion} array.
        SetPendingTasks(sender.tag, False, Nothing)
    End Sub

    Private Sub txContactNics_TextChanged(sender As System.Object, e As System.EventArgs) Handles txContactNicTech.TextChanged, txContactNicBilling.TextChanged, txContactNicAdmin.TextChanged
        ' The box is checked when any contact field has text; the second argument is True only
        ' when all three are empty. For example, Admin = "X" gives Checked = True and passes
        ' False.
        chkContactNic.Checked = (txContactNicAdmin.Text <> "" OrElse txContactNicBilling.Text <> "" OrElse txContactNicTech.Text <> "")
        SetPendingTasks(sender.tag, chkContactNic.Checked = False, Nothing)
    End Sub

    Private Sub buAutoPayMethod_Click(sender As System.Object, e As System.EventArgs) Handles buAutoPayMethod.Click
        Dim frmTmp As New frmPayMethod

        frmTmp.Owner = Me.ParentForm
        frmTmp.StartPosition = Windows.Forms.FormStartPosition.CenterParent

        Dim li As New List(Of String)
        For Each it As ListViewItem In lvResults.SelectedItems
            li.Add(it.Text)

        Next
        Dim pMethod As Serializing.KeyValue = frmTmp.Show(li, sender.tag)

        ' Nothing means the dialog was dismissed, so the previous method is kept and no task is
        ' queued.
        If pMethod Is Nothing Then Exit Sub

        ' Storing the chosen method in the tag lets the next opening of the dialog receive it as
        ' the current value.
        sender.tag = pMethod

        SelectAuto()
    End Sub

    Private Sub nudAutoAnos_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudAutoAnos.ValueChanged
        ' Skips value changes made from code while the flag is raised.
        If bIgnoreChanges Then Exit Sub

        SelectAuto()
    End Sub

    Private Sub SelectAuto()
        bIgnoreChanges = True
        chkAuto.Checked = True
        rbAutoAct.Checked = True
        bIgnoreChanges = False
        ' Queues the Autos change whenever the pay method or the years value changes.
        SetPendingTasks(New Object() {XmlRpc.TipoCambio.Autos, TipoAccion.Autos}, False, Nothing)
    End Sub
#End Region

#Region "Categories"
    Public Sub HidePanel()

    End Sub

    Private Sub lblCategorieDel_Click(sender As System.Object, e As System.EventArgs) Handles lblCategorieDel.MouseClick
        If lvCategorias.SelectedItems Is Nothing Then Exit Sub
        If lvCategorias.SelectedItems.Count = 0 Then Exit Sub

        Dim blReload As Boolean
        Dim lis As New List(Of String)

        ' The names are copied first so the list stays fixed while labels are deleted.
        For Each itm As ListViewItem In lvCategorias.SelectedItems
            lis.Add(itm.Text)
        Next

        blReload = False

        While lis.Count > 0
            ' The message text depends on whether the label still has domains; {0} receives the
            ' name and {1} the domain count. Yes deletes, No skips this label, Cancel stops the
            ' remaining ones.
            Select Case MsgBox(String.Format(IIf(actLogin.Etiquetas(lis(0)).Count > 0, My.Resources.Translates.Eliminar_etiquetas_con_dominios, My.Resources.Translates.Eliminar_etiquetas_sin_dominios), lis(0), actLogin.Etiquetas(lis(0)).Count), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2)
                Case MsgBoxResult.Yes
                    DelOptionRegistry(actLogin.Login, "label_" & lis(0), Nothing)
                    blReload = True
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    Exit While
            End Select

            lis.RemoveAt(0)
        End While

        ' Categories are reloaded once, and only if at least one label was deleted.
        If blReload Then Me.reloadCategories()

    End Sub

    Private Sub txCategorieNew_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txCategorieNew.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.buAddCategorie_Click(sender, e)
        End If
    End Sub
#End Region

#Region "Events"

    Private Sub lvResults_SizeChanged(sender As System.Object, e As System.EventArgs) Handles lvResults.SizeChanged
        If lvResults.Columns.Count <> 1 Then Exit Sub
        ' Applies only to a single-column list, e.g. a width of 300 gives a column of 280.
        lvResults.Columns(0).Width = (lvResults.Width - 20)
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Dim arrCurrentFiltro() As String = frmFiltro.Show()

        ' Nothing means no filter was chosen, so the current filter stays.
        If arrCurrentFiltro Is Nothing Then Exit Sub

        Me.arrCurrentFiltro = arrCurrentFiltro
        ToolStripButton1.ToolTipText = Me.arrCurrentFiltro(0)
    End Sub

#End Region

End Class
