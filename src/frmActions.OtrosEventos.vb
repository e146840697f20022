' Handles the secondary events of the actions form. A background worker colours result rows whose
' domains already have queued tasks. A button removes the pending tasks of the selected domains.
' Option controls queue tasks through SetPendingTasks, and a button switches between the finder
' layout and the results layout. The handlers share state through bLoadingItems, lItemsToCheck and
' bIgnoreChanges. The worker takes row indices from lItemsToCheck on its own thread and sends each
' one to the UI thread. bIgnoreChanges is set while the code changes controls itself, so that
' handlers that check it skip their work.
Partial Public Class frmActions
    Inherits System.Windows.Forms.Form

    Public Delegate Sub ToListView(ByVal strDomain As String)
    ''' <summary>
    ''' Takes one Integer row index, the same signature as ChangeBackColorListViewItem, so an index
    ''' can be passed through Invoke.
    ''' </summary>
    Public Delegate Sub ToListViewItem(ByVal i As Integer)

    Private Sub bwLoader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwLoader.DoWork
        ' Keeps running while items are still loading and, after loading ends, until the queue is
        ' empty. When the queue is empty it polls again at once without waiting.
        Do While bLoadingItems OrElse _
                (Not bLoadingItems AndAlso Not lItemsToCheck Is Nothing AndAlso lItemsToCheck.Count > 0)
            If lItemsToCheck.Count > 0 Then
                ' Always takes the head of the queue. Remove(i) then deletes the first entry equal
                ' to i, which is that head.
                Dim i As Integer = lItemsToCheck.Item(0)
                ToChangeBackColorListViewItem(i)
                ' Checks the count again because the list may have been emptied while the blocking
                ' UI-thread call ran.
                If lItemsToCheck.Count > 0 Then
                    lItemsToCheck.Remove(i)
                End If
            End If
            ' With no pending tasks and no rows, no row can need colouring, so the rest of the
            ' queue is dropped and the worker ends.
            If ForAll.actLogin.GetPendingTasks.Count = 0 AndAlso Not ForAll.actLogin.HasRows Then
                lItemsToCheck.Clear()
                Return
            End If
        Loop
    End Sub

    Public Sub ToChangeBackColorListViewItem(ByVal i As Integer)
        Try
            ' Called from the worker thread, so the colour change is sent to the control's own
            ' thread.
            If Me.lvResults.InvokeRequired Then
                Me.lvResults.Invoke(Me.dlgToListViewItem, New Object() {i})
            Else
                ChangeBackColorListViewItem(i)
            End If
        Catch Exc As Exception
            Console.WriteLine("OUTRO TIMEOUT")
        End Try
    End Sub

    Private Sub ChangeBackColorListViewItem(ByVal i As Integer)
        ' The index may be stale once the list has been reloaded with fewer rows.
        If i >= lvResults.Items.Count Then Return
        Dim lvi As ListViewItem = lvResults.Items.Item(i)
        ' Only ever sets the highlight. buDelTasks_Click puts the normal colour back.
        If ForAll.actLogin.HasTasks(lvi.Text) Then lvi.BackColor = ForAll.k_ColorSelected
    End Sub


    Private Sub buDelTasks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buDelTasks.Click
        sender.Enabled = False
        Utils.SetCursorWait(Nothing)
        Dim pending As New Tasks.Pendings
        Dim dctToChanges As New Dictionary(Of XmlRpc.TipoCambio, List(Of Tasks.TipoAccion))
        Dim lsvToItems As New Dictionary(Of String, List(Of ListViewItem))
        ' GetValuesSelected fills the pending tasks per domain, then per change type, then per
        ' action, plus the affected list items.
        GetValuesSelected(pending, dctToChanges, lsvToItems)
        For Each strDomain As String In pending.Keys
            Dim dic As Dictionary(Of XmlRpc.TipoCambio, Dictionary(Of Tasks.TipoAccion, Tasks.Pending)) = pending.Item(strDomain)
            ' Each pass removes the first action of the first change type. The loop ends only when
            ' RemovePendingTask takes entries out of dic, or when an exception drops the whole
            ' change type with all its remaining actions.
            While dic.Keys.Count > 0
                Try
                    ForAll.actLogin.RemovePendingTask( _
                                                 dic.Item(dic.Keys(0)) _
                                                 .Item(dic.Item(dic.Keys(0)) _
                                                       .Keys(0)))
                Catch Exc As Exception
                    dic.Remove(dic.Keys(0))
                End Try
            End While
        Next
        For Each lv As List(Of ListViewItem) In lsvToItems.Values
            For Each lvi As ListViewItem In lv
                lvi.BackColor = lvResults.BackColor
            Next
        Next
        ' Set around RestartControls so that control resets there are not treated as user edits.
        bIgnoreChanges = True
        RestartControls()
        bIgnoreChanges = False
        Utils.SetCursorDefault()
    End Sub

    Private Sub rbs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        rbLockAct.CheckedChanged, rbLockDes.CheckedChanged, rbAutoDes.CheckedChanged, rbAutoAct.CheckedChanged, _
        rbWhoisAct.CheckedChanged, rbWhoisDes.CheckedChanged


        CheackParentFilter(sender, "chk", tpOtras)
        SetPendingTasks(sender.tag, False, Nothing)
    End Sub

    Private Sub txContactNics_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txContactNicBilling.TextChanged, txContactNicTech.TextChanged, txContactNicAdmin.TextChanged
        ' Checked when any of the three fields is non-empty, because VB compares Nothing with ""
        ' as equal. For example, only Tech filled gives True, so False is passed on the next line.
        Me.chkContactNic.Checked = Not (txContactNicAdmin.Text = Nothing AndAlso txContactNicBilling.Text = Nothing AndAlso txContactNicTech.Text = Nothing)
        SetPendingTasks(sender.tag, Not chkContactNic.Checked, Nothing)
    End Sub

    Private Sub buAutoPayMethod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buAutoPayMethod.Click

        Dim frm As frmPayMethod
        frm = New frmPayMethod
        frm.Owner = Me.ParentForm
        frm.StartPosition = FormStartPosition.CenterParent
        Dim kvp As Serializing.KeyValue
        Dim lAutos As New List(Of String)
        For Each lvi As ListViewItem In lvResults.SelectedItems
            lAutos.Add(lvi.Text)
        Next
        ' Show returns Nothing on cancel. Otherwise the result is kept in the button's Tag and
        ' passed back as the starting value the next time.
        kvp = frm.Show(lAutos, sender.tag)
        If kvp Is Nothing Then Return
        sender.tag = kvp
        SelectAuto()
    End Sub

    Private Sub nudAutoAnos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAutoAnos.ValueChanged
        If bIgnoreChanges Then Return
        SelectAuto()
    End Sub

    Private Sub SelectAuto()
        ' The guard is raised while the code checks the controls. The Autos task is then queued
        ' explicitly.
        bIgnoreChanges = True
        chkAuto.Checked = True
        rbAutoAct.Checked = True
        bIgnoreChanges = False
        SetPendingTasks(New Object() {XmlRpc.TipoCambio.Autos, Tasks.TipoAccion.Autos}, False, Nothing)
    End Sub

    Public Sub HidePanel()
        ' Acts only when the finder pane is collapsed, and then shows it through the button
        ' handler.
        If scFinder.Panel1Collapsed Then
            buFinder_Click(buFinder, Nothing)
        End If
    End Sub

    Private Sub buFinder_Click(sender As Object, e As EventArgs) _
        Handles buFinder.Click
        buFinder.Visible = False
        If scFinder.Panel1Collapsed Then
            scFinder.Panel1Collapsed = False
            scFinder.Panel2Collapsed = True
            GetFiltro(True)
            sender.BackgroundImage = My.Resources.ShowPanel
        Else
            scFinder.Panel2Collapsed = False
            scFinder.Panel1Collapsed = True
            scMain.SplitterDistance = 245
            ' Makes the right margin equal the gap left of gbEtiquetas. Example: parent 600, Left
            ' 300, gbFechaDominio ends at 290; 600-300-10 gives 290, ending 10 from the edge.
            gbEtiquetas.Width = gbParametrosBusqueda.Width - _
            gbEtiquetas.Left - _
            (gbEtiquetas.Left - (gbFechaDominio.Width + gbFechaDominio.Left))
            ' Example: parent height 200, Top 20, gbFechaExpiracion.Bottom 180; 200-20-20 gives
            ' 160, so the bottom lines up at 180.
            gbEtiquetas.Height = gbParametrosBusqueda.Height - _
            gbEtiquetas.Top - _
            (gbParametrosBusqueda.Height - gbFechaExpiracion.Bottom)
            sender.BackgroundImage = My.Resources.HidePanel
        End If
        ' Places the button just above the splitter. It stays hidden during the relayout.
        buFinder.Top = scMain.SplitterDistance - 7
        buFinder.Visible = True
    End Sub

    Private Sub frmActions_Resize(sender As Object, e As EventArgs) _
        Handles Me.Resize
        ' The / gives a Double that becomes an Integer by banker's rounding. Example: (801-24)/2
        ' is 388.5, which becomes 388.
        buFinder.Left = (Me.Width - buFinder.Width) / 2
    End Sub

    Private Sub lblCategorieDel_Click(sender As Object, e As EventArgs) _
        Handles lblCategorieDel.MouseClick
        If lvCategorias.SelectedItems Is Nothing _
            OrElse lvCategorias.SelectedItems.Count = 0 Then Return
        Dim lEtiquetas As New List(Of String)
        For Each lvi As ListViewItem In lvCategorias.SelectedItems
            lEtiquetas.Add(lvi.Text)
        Next
        Dim bGo As Boolean = False
        ' Asks about each selected label in turn. Cancel stops the remaining labels, and
        ' categories are reloaded once, only if at least one label was deleted.
        Do While lEtiquetas.Count > 0
            Dim strEtiqueta As String = lEtiquetas.Item(0)
            ' Picks the message by whether the label has domains. Its arguments are the label name
            ' and its domain count.
            Select Case MsgBox( _
                            String.Format(IIf(ForAll.actLogin.Etiquetas(strEtiqueta).Count > 0, My.Resources.Translates.Eliminar_etiquetas_con_dominios, My.Resources.Translates.Eliminar_etiquetas_sin_dominios), strEtiqueta, ForAll.actLogin.Etiquetas(strEtiqueta).Count), _
                            MsgBoxStyle.Question + _
                            MsgBoxStyle.OkCancel + _
                            MsgBoxStyle.AbortRetryIgnore + _
                            MsgBoxStyle.DefaultButton2)
                Case MsgBoxResult.Yes
                    ' A label is stored as a registry option named "label_" plus its name, under
                    ' the current login.
                    Utils2.DelOptionRegistry(ForAll.actLogin.Login, "label_" & strEtiqueta, Nothing)
                    bGo = True
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    Exit Do
            End Select
            lEtiquetas.RemoveAt(0)
        Loop
        If bGo Then
            reloadCategories()
        End If
    End Sub

    Private Sub txCategorieNew_KeyUp(sender As Object, e As KeyEventArgs) _
        Handles txCategorieNew.KeyUp
        ' Enter in the text box runs the same add as the button.
        If e.KeyCode = Keys.Return Then
            buAddCategorie_Click(sender, e)
        End If
    End Sub

    Private Sub chkEtiquetas_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles chkEtiquetas.CheckedChanged
        ' When the filter is switched on with nothing chosen, the first label is selected.
        If chkEtiquetas.Checked AndAlso cbEtiquetas.SelectedIndex < 0 _
            Then cbEtiquetas.SelectedIndex = 0
    End Sub
End Class
