Imports System.Threading

''' <summary>
''' Window to tick domains and labels and save, per label, the domains that carry it. Domains load
''' on a worker thread, so every control change made while loading goes through WithLvDo,
''' ChangingEnableButton or Invoke.
''' </summary>
Public Class frmClasificacion
    ''' <summary>
    ''' function to change Enable property for a button from a thread which is not the  main
    ''' </summary>
    ''' <param name="sender">seder object</param>
    ''' <param name="bNewValue">new value</param>
    ''' <remarks></remarks>
    Public Delegate Sub ChangeEnableButton(ByVal sender As Button, ByVal bNewValue As Boolean)

    ''' <summary>
    ''' delagate to acces to ListView from a thread which is not the main
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="eAction">type of action</param>
    ''' <param name="obj">object will pass to executing method</param>
    ''' <remarks></remarks>
    Public Delegate Sub AccessToLv(ByVal sender As ListView, ByVal eAction As TypeAction, ByVal obj As Object)

    ''' <summary>
    ''' enumerable to know what we want to do with LV for main.AccessToLv
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum TypeAction As Integer
        Invalidate
        ColumnsClear
        ItemsClear
        ItemSorter
        ColumnsAdd
        ItemsAdd
        AutoResize
        Refresh
    End Enum

    Private dlgEnableButton As ChangeEnableButton = AddressOf ChangeButtonToEnable
    Private dlgAccessToLv As AccessToLv = AddressOf AccessingToLv

    ''' <summary>
    ''' The labels come from the keys already stored for the login. The domains load on a separate
    ''' thread so the form shows without waiting for the query.
    ''' </summary>
    Private Sub frmClasificacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lvCategorias.Items.Clear()
        For Each etiqueta As String In ForAll.actLogin.Etiquetas.Keys
            lvCategorias.Items.Add(etiqueta)
        Next
        Dim thRefreshDomains As New Thread(AddressOf RefreshDomains)
        thRefreshDomains.Start()
    End Sub

    ''' <summary>
    ''' Function to do any action with LV without GUI problems, it's a wrapper for main.AccessToLv
    ''' </summary>
    ''' <param name="sender">ListView to do the action</param>
    ''' <param name="eAction">TypeAction to do</param>
    ''' <param name="obj">object with parameters for this action</param>
    ''' <remarks>Use it to avoid problems with access to GUI objects from other thread</remarks>
    Private Sub WithLvDo(ByVal sender As ListView, ByVal eAction As TypeAction, ByVal obj As Object)
        ' Invoke blocks until the UI thread has run the action, so the worker's steps run in the
        ' order they are called.
        If sender.InvokeRequired Then
            sender.Invoke(dlgAccessToLv, sender, eAction, obj)
        Else
            AccessingToLv(sender, eAction, obj)
        End If
    End Sub

    ''' <summary>
    ''' Function to do any action wit LV
    ''' </summary>
    ''' <param name="sender">ListView to do the action</param>
    ''' <param name="eAction">TypeAction to do</param>
    ''' <param name="obj">object with parameters for this action</param>
    ''' <remarks>It never should call directly because it's call by WithLvDo when it is necesary. GUI object can't be acceded directly by thread which is not the main thread (maybe object aLv(0) end with a exception.</remarks>
    Private Sub AccessingToLv(ByVal sender As ListView, ByVal eAction As TypeAction, ByVal obj As Object)
        ' obj must match the action: a ColumnHeaderAutoResizeStyle for AutoResize, an IComparer or
        ' Nothing for ItemSorter. Any other action is ignored.
        Select Case eAction
            Case TypeAction.AutoResize
                sender.AutoResizeColumns(CType(obj, ColumnHeaderAutoResizeStyle))
            Case TypeAction.ColumnsAdd
                sender.Columns.Add(obj)
            Case TypeAction.ColumnsClear
                sender.Columns.Clear()
            Case TypeAction.Invalidate
                sender.Invalidate()
            Case TypeAction.ItemsAdd
                sender.Items.Add(obj)
            Case TypeAction.ItemsClear
                sender.Items.Clear()
            Case TypeAction.ItemSorter
                sender.ListViewItemSorter = CType(obj, IComparer)
            Case TypeAction.Refresh
                sender.Refresh()
            Case Else
        End Select
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RefreshDomains()
    End Sub

    Private Sub ChangingEnableButton(ByVal sender As Button, ByVal bNewValue As Boolean)
        If sender.InvokeRequired Then
            sender.Invoke(dlgEnableButton, sender, bNewValue)
        Else
            ChangeButtonToEnable(sender, bNewValue)
        End If
    End Sub

    Private Sub ChangeButtonToEnable(ByVal sender As Button, ByVal bNewValue As Boolean)
        sender.Enabled = bNewValue
    End Sub

    ''' <summary>
    ''' This runs on the worker thread from Load and on the UI thread from the buttons. The Finally
    ''' block always restores the cursor and re-enables Button1, also after the early exit, unless
    ''' the window was closed while loading.
    ''' </summary>
    Private Sub RefreshDomains()
        Try
            ChangingEnableButton(Button1, False)
            SetCursorWait(Nothing)
            Const stTABLE As String = "tabla"
            WithLvDo(ListView1, TypeAction.Invalidate, Nothing)
            WithLvDo(ListView1, TypeAction.ColumnsClear, Nothing)
            WithLvDo(ListView1, TypeAction.ItemsClear, Nothing)
            ' The sorter is removed so the added rows keep the query's dominio order instead of
            ' being sorted as they are added.
            WithLvDo(ListView1, TypeAction.ItemSorter, Nothing)
            'datos
            Dim dt As DataTable = ForAll.DH.Conexion.GetTable("SELECT DISTINCT tabla.dominio FROM " + ForAll.actLogin.Token + "t1 as Tabla ORDER BY tabla.dominio", stTABLE, True)
            'si no hay datos, no hay estructura
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                MsgBox("No hay elementos que mostrar", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            For Each column As DataColumn In dt.Columns
                WithLvDo(ListView1, TypeAction.ColumnsAdd, column.ColumnName)
            Next
            ' There is one column per query column, plus this last one for the domain's labels.
            WithLvDo(ListView1, TypeAction.ColumnsAdd, "Etiquetas")

            For Each dr As DataRow In dt.Rows
                ' Column 0 is named after the first DataTable column, so this reads the same value
                ' as dr(0).
                Dim lvi As New ListViewItem(CStr(dr(ListView1.Columns.Item(0).Text)))
                lvi.SubItems.Add(ForAll.actLogin.getEtiquetasForDominio(CStr(dr(0))))
                WithLvDo(ListView1, TypeAction.ItemsAdd, lvi)
            Next
            dt.DataSet.Dispose()
            dt.Dispose()
            WithLvDo(ListView1, TypeAction.AutoResize, ColumnHeaderAutoResizeStyle.HeaderSize)
            WithLvDo(ListView1, TypeAction.Refresh, Nothing)
            ' The label belongs to the window's thread, like the list above.
            Invoke(New MethodInvoker(Sub() lblRows.Text = CStr(ListView1.Items.Count) + " filas"))
        Catch ex As Exception
            ' A failure is shown, unless the window was closed while loading.
            If Not IsDisposed Then MsgBox(String.Format(My.Resources.Translates.Error_al_cargar_los_datos_, ex.Message), MsgBoxStyle.Critical)
        Finally
            ClearMemory()
            SetCursorDefault()
            ' A closed window's button can no longer be reached from the worker thread.
            If Not IsDisposed Then ChangingEnableButton(Button1, True)
        End Try

    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        With ListView1.Columns.Item(e.Column)
            SortListView(ListView1, .Tag, e.Column, True)
        End With
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Each checked label is set to exactly the checked domains, replacing its old list. A
        ' checked label with no domains ticked gets an empty list.
        For Each lviCategoria As ListViewItem In lvCategorias.CheckedItems
            Dim asDominios As New List(Of String)
            For Each lviDominio As ListViewItem In ListView1.CheckedItems
                asDominios.Add(lviDominio.Text)
            Next
            If Not ForAll.actLogin.Etiquetas.ContainsKey(lviCategoria.Text) Then ForAll.actLogin.Etiquetas.Add(lviCategoria.Text, New List(Of String))
            ForAll.actLogin.Etiquetas.Item(lviCategoria.Text) = asDominios
            ' Saved as "label_" + name, with the domains joined by "|", e.g. "a.com|b.org".
            UpdateOptionRegistry(ForAll.actLogin.Login, "label_" + lviCategoria.Text, String.Join("|", asDominios.ToArray()), Nothing)
            lviCategoria.Checked = False
        Next
        ' Domains are unchecked only after every label has used them.
        For Each lviDominio As ListViewItem In ListView1.CheckedItems
            lviDominio.Checked = False
        Next
        RefreshDomains()
    End Sub

    Private Sub buAddCategorie_Click(sender As Object, e As EventArgs) Handles buAddCategorie.Click
        ' The new label starts checked, so the next save includes it. Until then it exists only in
        ' this list.
        lvCategorias.Items.Add(txNewCategorie.Text).Checked = True
        txNewCategorie.Text = Nothing
    End Sub

    Private Sub gbCategories_Enter(sender As Object, e As EventArgs) Handles gbCategories.Enter

    End Sub
End Class
