' Fills the results list for a chosen view and turns edits to contacts, NIC handles and DNS
' servers into key/value changes. buMostrar_Click builds a SQL query for the view picked in
' cbMostrar. It narrows that query to t1 rows with a matching facturacion_id in t10, appends the
' current filter, and loads the first column of each row into lvResults while bwLoader runs and
' bLoadingItems is set. Contact buttons keep their last returned Contact in Tag, and
' ValuesForContact with AddValueForContactProperty compares an old and a new contact into keys
' that start with the role name. The DNS panel holds numbered label/textbox pairs, and ctrlDNSLast
' marks the box that removal acts on.
Imports DH.SDK
Partial Public Class frmActionsWithInfo
  Inherits System.Windows.Forms.Form

  Private Sub buMostrar_Click(sender As Object, e As EventArgs) Handles buMostrar.Click
    ' bwSaver is started on each search unless it is already running; the search below does not
    ' wait for it.
    If Not bwSaver.IsBusy Then
      bwSaver.RunWorkerAsync()
    End If

    Try
      ' arrCurrentFiltro(1) is appended verbatim after whichever query is chosen, just before
      ' ORDER BY.
      Utils.SetCursorWait(Nothing) : Dim strWhere As String = arrCurrentFiltro(1) : Dim strQuery As String = Nothing

      ' Any index outside 0–6, including -1 when nothing is selected, leaves through Exit Try,
      ' which still runs Finally and restores the cursor.
      Select Case cbMostrar.SelectedIndex
        Case 0
          strQuery = "SELECT DISTINCT tabla.dominio, tipo_producto FROM " & ForAll.actLogin.Token & "t1 as Tabla"
        Case 1
          strQuery = "SELECT DISTINCT tabla.dominio, tipo_producto, tipo_contratacion, estado FROM " & ForAll.actLogin.Token & "t1 as Tabla"
        Case 2, 3
          ' Each union branch tags one role with its own power of ten (registrant 1, admin 10,
          ' tech 100, billing 1000), and SUM adds them per domain and person; someone who is
          ' registrant and tech of one domain gets 101, so each digit records one role.
          strQuery = String.Format("SELECT tabla.dominio, tipo_producto, tabla.nombre, tabla.apellidos, tabla.empresa, SUM(tipo_contacto) AS tipo_contacto FROM (SELECT DISTINCT tabla.dominio, tipo_producto, t4.nombre, t4.apellidos, t4.empresa, 1 as tipo_contacto FROM {0}t1 as Tabla INNER JOIN {0}t3 AS t3   ON tabla.dominio=t3.dominio INNER JOIN {0}t4 AS t4   ON t3.registrant=t4.id UNION SELECT DISTINCT tabla.dominio, tipo_producto, t4.nombre, t4.apellidos, t4.empresa, 10 as tipo_contacto FROM {0}t1 as Tabla INNER JOIN {0}t3 AS t3   ON tabla.dominio=t3.dominio INNER JOIN {0}t4 AS t4   ON t3.admin=t4.id UNION SELECT DISTINCT tabla.dominio, tipo_producto, t4.nombre, t4.apellidos, t4.empresa, 100 as tipo_contacto FROM {0}t1 as Tabla INNER JOIN {0}t3 AS t3   ON tabla.dominio=t3.dominio INNER JOIN {0}t4 AS t4   ON t3.tech=t4.id UNION SELECT DISTINCT tabla.dominio, tipo_producto, t4.nombre, t4.apellidos, t4.empresa, 1000 as tipo_contacto FROM {0}t1 as Tabla INNER JOIN {0}t3 AS t3   ON tabla.dominio=t3.dominio INNER JOIN {0}t4 AS t4   ON t3.billing=t4.id) AS tabla GROUP BY tabla.dominio, tipo_producto, tabla.nombre, tabla.apellidos, tabla.empresa", ForAll.actLogin.Token)
        Case 4
          strQuery = "SELECT DISTINCT tabla.dominio, tipo_producto, t3.dns1, t3.dns2, t3.dns3, t3.dns4, t3.dns5, t3.dns6, t3.dns7, t3.dns8, t3.dns9, t3.dns10, t3.dns11, t3.dns12 FROM " & ForAll.actLogin.Token & "t1 as Tabla INNER JOIN " & ForAll.actLogin.Token & "t3 AS t3 ON tabla.dominio=t3.dominio"
        Case 5
          strQuery = "SELECT DISTINCT tabla.dominio, tipo_producto, autorenovacion FROM " & ForAll.actLogin.Token & "t1 as Tabla"
        Case 6
          strQuery = "SELECT DISTINCT tabla.dominio, tipo_producto, fin FROM " & ForAll.actLogin.Token & "t1 as Tabla"
        Case Else
          Exit Try
      End Select

      ' Every query above contains the token-prefixed "t1 as Tabla", so this always runs, and
      ' Replace swaps every occurrence, so all four union branches of views 2 and 3 are narrowed
      ' too.
      If strQuery.Contains(ForAll.actLogin.Token & "t1 as Tabla") Then strQuery = strQuery.Replace(ForAll.actLogin.Token & "t1 as Tabla", String.Format("(SELECT t1.* FROM {0}t1 AS t1 INNER JOIN {0}t10 AS t10 ON t1.facturacion_id=t10.facturacion_id) AS Tabla", ForAll.actLogin.Token))

      lvResults.Invalidate()
      ' With no sorter, items keep the order of the query's ORDER BY as they are added.
      lvResults.Items.Clear() : lvResults.ListViewItemSorter = Nothing
      If dtCurrentSearch IsNot Nothing Then
        dtCurrentSearch.DataSet.Dispose()
        dtCurrentSearch.Dispose()
        dtCurrentSearch = Nothing
      End If
      GC.Collect()
      ' The last argument is True only when a real click passed a sender; calls with Nothing as
      ' sender also get no message boxes below.
      dtCurrentSearch = ForAll.DH.Conexion.GetTable(strQuery + strWhere + " ORDER BY tabla.dominio", "tabla", (sender IsNot Nothing))
      ' Comparing Rows.Count with Nothing compares it with 0, so an empty result takes this branch
      ' just as a Nothing table does.
      If dtCurrentSearch Is Nothing OrElse dtCurrentSearch.Rows.Count = Nothing Then
        If sender IsNot Nothing Then MsgBox(My.Resources.Translates.No_hay_elementos_que_mostrar, MsgBoxStyle.Exclamation)
        RestartControls() : scActions.Panel2.Enabled = False
        tsslRows.Text = String.Format(My.Resources.Translates.Numero_dominios, 0)
        Exit Try
      End If : lItemsToCheck = New List(Of Integer)
      ' bLoadingItems is True only while this loop fills lvResults, and lItemsToCheck gathers the
      ' index of each item added.
      bLoadingItems = True : If Not bwLoader.IsBusy Then bwLoader.RunWorkerAsync()
      For Each drwLine As DataRow In dtCurrentSearch.Rows
        ' A row that cannot be added is skipped silently, so lItemsToCheck holds only indexes of
        ' items really in the list.
        Try : lvResults.Items.Add(drwLine.Item(dtCurrentSearch.Columns(0).ColumnName)) : lItemsToCheck.Add(lvResults.Items.Count - 1)
        Catch ex As Exception : End Try
      Next : bLoadingItems = False

      tsslRows.Text = String.Format(My.Resources.Translates.Numero_dominios, lvResults.Items.Count)

      lvResults.Refresh()
      RestartControls() : scActions.Panel2.Enabled = False
    Catch ex As ForAll.CancelProccess
    Catch ex As Exception
      ' A search that fails is told to the user who asked for it, as a failed query is.
      If sender IsNot Nothing Then MsgBox(String.Format(My.Resources.Translates.Error_al_cargar_los_datos_, ex.Message), MsgBoxStyle.Critical)
    Finally
      Utils.ClearMemory() : Utils.SetCursorDefault()
    End Try

    GC.Collect()
  End Sub


  Private Sub lvResults_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvResults.ColumnClick
    ' The column's Tag is handed to Utils.SortListView together with the column index.
    Utils.SortListView(lvResults, lvResults.Columns(e.Column).Tag, e.Column, True)
  End Sub

  ''' <summary>
  ''' Ticks the checkbox or radio button matched to sender when sender holds text, and unticks it
  ''' when empty; ctrlParent must be given, since both branches look controls up in it, and nothing
  ''' happens while bIgnoreChanges is set.
  ''' </summary>
  Private Sub CheackParentFilter(sender As Object, Optional strStarts As String = "chk", Optional ctrlParent As Control = Nothing)
    If bIgnoreChanges Then Exit Sub
    Dim strTag As String = Nothing

    If strStarts = "rb" Then
      ' For "rb" the name loses three leading and three trailing characters: a 15-character name
      ' such as "dtpAltaentreFin" gives "Altaentre".
      strTag = sender.name.substring(3, sender.name.length - 6)
    ElseIf strStarts = "chk" Then
      Dim strTipo As String = sender.GetType.Name
      If strTipo = GetType(TextBox).Name OrElse strTipo = GetType(ComboBox).Name Then
        ' Text and combo boxes drop a two-character prefix from their own name; a radio button
        ' uses its parent's name instead.
        strTag = sender.name.substring(2)
      ElseIf strTipo = GetType(RadioButton).Name Then
        strTag = sender.parent.name.substring(2)
      End If
    End If : If strTag.StartsWith("Contacto") Then strTag = "Contacto"

    ' Tags starting with "Contacto" share one "Contacto" checkbox; with "Altaentre", radio
    ' "rbAltaentre" inside group "gbAlta" (tag minus "entre") is set, and empty text equals
    ' Nothing in VB, so it counts as no text.
    If strStarts = "rb" Then
      DirectCast(ctrlParent.Controls("gb" + strTag.Substring(0, strTag.Length - "entre".Length)).Controls(strStarts + strTag), RadioButton).Checked = sender.text <> Nothing
    ElseIf strStarts = "chk" Then
      DirectCast(ctrlParent.Controls(strStarts + strTag), CheckBox).Checked = sender.text <> Nothing
    End If
  End Sub

  Private Sub CheckEtiquetas(lDomains As List(Of String))
    ' Each label is added to lvCategorias keyed by its own name and ticked when at least one
    ' domain of lDomains is in its list; Exit For stops at the first match.
    For Each kvE As KeyValuePair(Of String, List(Of String)) In ForAll.actLogin.Etiquetas
      lvCategorias.Items.Add(kvE.Key, kvE.Key, 0)
      For Each strD As String In lDomains
        If kvE.Value.Contains(strD) Then
          lvCategorias.Items(kvE.Key).Checked = True : Exit For
        End If
      Next
    Next
  End Sub

  Private Sub buAddCategorie_Click(sender As Object, e As EventArgs) Handles buCategorieAdd.Click
    If txCategorieNew.Text = Nothing Then Exit Sub
    ' The flag is held only while the item goes into both lists and cleared before Checked is set,
    ' so the tick reaches handlers that honour bIgnoreChanges, such as CheackParentFilter.
    bIgnoreChanges = True
    lvCategorias.Items.Add(txCategorieNew.Text, txCategorieNew.Text, 0)
    lvEtiquetas.Items.Add(txCategorieNew.Text) : bIgnoreChanges = False
    lvCategorias.Items(txCategorieNew.Text).Checked = True : txCategorieNew.Text = Nothing
  End Sub

  Private Sub buDNSAdd_Click(sender As Object, e As EventArgs) Handles buDNSAdd.Click
    ' 24 controls are 12 label/textbox pairs, matching the dns1–dns12 columns of view 4.
    If flpDNSs.Controls.Count >= 24 Then Exit Sub
    Dim lblNew As New Label : lblNew.Text = Me.lblDNS.Text : lblNew.Size = Me.lblDNS.Size : lblNew.TextAlign = Me.lblDNS.TextAlign
    ' The pair takes the first number no box holds: after boxes 1 and 2 it is 3, after boxes 1
    ' and 3 (2 removed) it is 2, so no two pairs share a name.
    Dim intDNS As Integer = 1 : While flpDNSs.Controls.ContainsKey("txDNSChange" & intDNS) : intDNS += 1 : End While
    lblNew.Name = "lblDNS" & intDNS
    ' Every added box shares txDNSChange1's autocomplete list and Tag.
    Dim txNew As New TextBox : txNew.AutoCompleteMode = AutoCompleteMode.SuggestAppend : txNew.AutoCompleteSource = AutoCompleteSource.CustomSource : txNew.AutoCompleteCustomSource = Me.txDNSChange1.AutoCompleteCustomSource
    txNew.Size = Me.txDNSChange1.Size : txNew.Name = "txDNSChange" & intDNS : txNew.Tag = Me.txDNSChange1.Tag
    ' The flow break puts each pair on its own row, and focus moves only for a real click, so
    ' calls with Nothing add boxes quietly.
    flpDNSs.Controls.Add(lblNew) : flpDNSs.Controls.Add(txNew) : flpDNSs.SetFlowBreak(txNew, True) : flpDNSs.ScrollControlIntoView(txNew) : ctrlDNSLast = txNew : If sender IsNot Nothing Then txNew.Focus()
    AddHandler txNew.GotFocus, AddressOf CurrentDNSControl : AddHandler txNew.TextChanged, AddressOf txs_TextChanged : CheckDNSButtons()
  End Sub

  ''' <summary>
  ''' Whichever DNS box gets focus becomes ctrlDNSLast, the box buDNSDel removes; focusing one also
  ''' ticks chkDNSServers.
  ''' </summary>
  Private Sub CurrentDNSControl(sender As Object, e As EventArgs)
    ctrlDNSLast = sender : chkDNSServers.Checked = True
  End Sub

  Private Sub buDNSDel_Click(sender As Object, e As EventArgs) Handles buDNSDel.Click
    If ctrlDNSLast IsNot Nothing Then
      ' The label shares the box's number, so its name comes from swapping the prefix; prox, the
      ' control before that label, is taken before the label is removed.
      Dim prox As Control = Me.flpDNSs.GetNextControl(Me.flpDNSs.Controls(ctrlDNSLast.Name.Replace("txDNSChange", "lblDNS")), False)
      Me.flpDNSs.Controls.Remove(Me.flpDNSs.Controls(ctrlDNSLast.Name.Replace("txDNSChange", "lblDNS")))
      Me.flpDNSs.Controls.Remove(ctrlDNSLast) : ctrlDNSLast = Nothing : Me.flpDNSs.ScrollControlIntoView(prox) : Console.WriteLine(prox.Name) : prox.Focus()
    End If : CheckDNSButtons() : If Not buDNSDel.Enabled Then txDNSChange1.Focus()
  End Sub

  Private Sub CheckDNSButtons()
    ' Removal stays enabled only above 2 controls, so the last pair cannot be removed.
    buDNSAdd.Enabled = Me.flpDNSs.Controls.Count < 24 : buDNSDel.Enabled = Me.flpDNSs.Controls.Count > 2
  End Sub

  ''' <summary>
  ''' The role is the TipoAccion name without "Contact" (ContactAdmin gives "Admin"), so keys look
  ''' like "AdminFirstName"; a Nothing list acts as empty, text fields default to k_DeleteValue and
  ''' CloneAdminData to TriState.False.
  ''' </summary>
  Private Function GetContactFromValues(eContactType As Tasks.TipoAccion, lValues As Serializing.ListKeyValue) As Contact
    If lValues Is Nothing Then lValues = New Serializing.ListKeyValue
    Dim strContact As String = [Enum].GetName(GetType(Tasks.TipoAccion), eContactType).Replace("Contact", Nothing)
    Dim cnt As New Contact

    cnt.FirstName = lValues.GetValue(strContact + "FirstName", ForAll.k_DeleteValue)
    cnt.LastName = lValues.GetValue(strContact + "LastName", ForAll.k_DeleteValue)
    cnt.Address1 = lValues.GetValue(strContact + "Address1", ForAll.k_DeleteValue)
    cnt.City = lValues.GetValue(strContact + "City", ForAll.k_DeleteValue)
    cnt.Country = lValues.GetValue(strContact + "Country", ForAll.k_DeleteValue)
    cnt.StateProvince = lValues.GetValue(strContact + "StateProvince", ForAll.k_DeleteValue)
    cnt.PostalCode = lValues.GetValue(strContact + "PostalCode", ForAll.k_DeleteValue)
    cnt.Phone = lValues.GetValue(strContact + "Phone", ForAll.k_DeleteValue)
    cnt.Fax = lValues.GetValue(strContact + "Fax", ForAll.k_DeleteValue)
    cnt.EmailAddress = lValues.GetValue(strContact + "EmailAddress", ForAll.k_DeleteValue)
    cnt.OrganizationName = lValues.GetValue(strContact + "OrganizationName", ForAll.k_DeleteValue)
    cnt.Identificacion = lValues.GetValue(strContact + "Identificacion", ForAll.k_DeleteValue)
    cnt.CloneAdminData = lValues.GetValue(strContact + "CloneAdminData", TriState.False)

    Return cnt
  End Function

  ''' <summary>
  ''' Empty input adds nothing; otherwise GetValueForTask gets the new text and the task's stored
  ''' value for the key (Nothing if absent), and only a non-empty result is added.
  ''' </summary>
  Private Sub ValueNicHandle(lValues As Serializing.ListKeyValue, tsk As Tasks.Pending, strKey As String, strValue As String)
    If strValue = Nothing Then Exit Sub
    Dim objCurrentValue As Object = Nothing
    If tsk.Values IsNot Nothing AndAlso tsk.Values.ContainsKey(strKey) Then
      objCurrentValue = tsk.Values.GetValue(strKey, ForAll.k_DeleteValue)
    Else
      objCurrentValue = Nothing
    End If
    Dim strTempNew As String = GetValueForTask(strValue, New Serializing.KeyValue(strKey, objCurrentValue), False)

    If strTempNew = Nothing Then Exit Sub
    lValues.Add(strKey, strTempNew)
  End Sub

  Private Function ValuesNicHandles(tsk As Tasks.Pending) As Serializing.ListKeyValue
    Dim lValues As New Serializing.ListKeyValue
    ' Admin, tech and billing handles are read; there is no registrant handle here.
    ValueNicHandle(lValues, tsk, "Admin", txContactNicAdmin.Text)
    ValueNicHandle(lValues, tsk, "Tech", txContactNicTech.Text)
    ValueNicHandle(lValues, tsk, "Billing", txContactNicBilling.Text)
    Return lValues
  End Function

  Private Function ValuesForContact(eContactType As Tasks.TipoAccion, cntOld As Contact, cntNew As Contact, strDomain As String) As Serializing.ListKeyValue
    Dim lValues As New Serializing.ListKeyValue : Dim strContact As String = [Enum].GetName(GetType(Tasks.TipoAccion), eContactType).Replace("Contact", Nothing)

    ' IsSameAsNothingContact already returns True for Nothing, so an empty or missing new contact
    ' gives an empty list; cntOld is read without a check and must be set.
    If Not IsSameAsNothingContact(cntNew) AndAlso cntNew IsNot Nothing Then
      ' For domains ending in .es or .eu, first name, last name and organization pass cntOld as
      ' both old and new, so they keep the old values; the other fields follow cntNew.
      Dim bContact As Boolean = Not (strDomain.ToLower.EndsWith(".es") Or strDomain.ToLower.EndsWith(".eu"))

      If bContact Then
        AddValueForContactProperty(lValues, strContact + "FirstName", cntOld.FirstName, cntNew.FirstName) : AddValueForContactProperty(lValues, strContact + "LastName", cntOld.LastName, cntNew.LastName)
      Else
        AddValueForContactProperty(lValues, strContact + "FirstName", cntOld.FirstName, cntOld.FirstName) : AddValueForContactProperty(lValues, strContact + "LastName", cntOld.LastName, cntOld.LastName)
      End If
      AddValueForContactProperty(lValues, strContact + "Address1", cntOld.Address1, cntNew.Address1) : AddValueForContactProperty(lValues, strContact + "City", cntOld.City, cntNew.City) : AddValueForContactProperty(lValues, strContact + "Country", cntOld.Country, cntNew.Country) : AddValueForContactProperty(lValues, strContact + "StateProvince", cntOld.StateProvince, cntNew.StateProvince) : AddValueForContactProperty(lValues, strContact + "PostalCode", cntOld.PostalCode, cntNew.PostalCode)
      AddValueForContactProperty(lValues, strContact + "Phone", cntOld.Phone, cntNew.Phone) : AddValueForContactProperty(lValues, strContact + "Fax", cntOld.Fax, cntNew.Fax) : AddValueForContactProperty(lValues, strContact + "EmailAddress", cntOld.EmailAddress, cntNew.EmailAddress)
      If bContact Then
        AddValueForContactProperty(lValues, strContact + "OrganizationName", cntOld.OrganizationName, cntNew.OrganizationName)
      Else
        AddValueForContactProperty(lValues, strContact + "OrganizationName", cntOld.OrganizationName, cntOld.OrganizationName)
      End If
      AddValueForContactProperty(lValues, strContact + "Identificacion", cntOld.Identificacion, cntNew.Identificacion)
      ' lValues.Count is used as a Boolean: CloneAdminData is written when any other field
      ' produced an entry or the new value is True, so changing only Phone gives Phone plus
      ' CloneAdminData.
      If lValues.Count OrElse cntNew.CloneAdminData = TriState.True Then AddValueForContactProperty(lValues, strContact + "CloneAdminData", cntOld.CloneAdminData, cntNew.CloneAdminData)
    End If

    Return lValues
  End Function

  Private Sub AddValueForContactProperty(ByRef lValues As Serializing.ListKeyValue, strKey As String, strOld As String, strNew As String)
    ' The distinct-values marker or the text of UseDefault keeps the old value (nothing when old
    ' is empty), k_DeleteValue stores the key with Nothing, and empty text adds nothing, since ""
    ' matches Case Nothing.
    Select Case strNew
      Case My.Resources.Translates.distintValues, CStr(TriState.UseDefault)
        If strOld = Nothing Then Exit Sub
        lValues.Add(strKey, strOld)
      Case ForAll.k_DeleteValue
        lValues.Add(strKey, Nothing)
      Case Nothing
      Case Else
        lValues.Add(strKey, strNew)
    End Select
  End Sub

  Private Sub AddValueForContactProperty(ByRef lValues As Serializing.ListKeyValue, strKey As String, triOld As Microsoft.VisualBasic.TriState, triNew As Microsoft.VisualBasic.TriState)
    Dim triTempNew As Microsoft.VisualBasic.TriState = triNew
    ' UseDefault falls back to the old value, and the key is added in every case.
    If triNew = TriState.UseDefault Then triTempNew = triOld
    lValues.Add(strKey, triTempNew)
  End Sub

  Private Sub buContacts_Click(sender As Object, e As EventArgs) Handles buContactRegistrant.Click, buContactAdmin.Click, buContactTech.Click, buContactBilling.Click
    Utils.SetCursorWait(Nothing)
    Dim frmContact As New frmContact : frmContact.StartPosition = FormStartPosition.CenterParent
    Dim intTotalEES As Integer : Dim lDomains As New List(Of String)
    ' intTotalEES counts selected domains ending in .es or .eu, the same test ValuesForContact
    ' uses, and goes to frmContact.Show with the domain list.
    intTotalEES = 0 : For Each litemSel As ListViewItem In Me.lvResults.SelectedItems
      lDomains.Add(litemSel.Text) : If litemSel.Text.ToLower.EndsWith(".es") Or litemSel.Text.ToLower.EndsWith(".eu") Then intTotalEES += 1
    Next
    ' The button name gives the role (buContactTech becomes ContactTech), so button names must
    ' match TipoAccion members.
    Dim contType As Tasks.TipoAccion = CType([Enum].Parse(GetType(Tasks.TipoAccion), sender.name.replace("buContact", "Contact")), Tasks.TipoAccion)
    ' Tag holds the contact this button last got back and is passed in as starting values; a
    ' Nothing return leaves the tag and the pending tasks unchanged.
    Dim cntReturn As Contact = frmContact.Show(contType, CType(sender.tag, Contact), lDomains, intTotalEES)
    If cntReturn Is Nothing Then Exit Sub
    sender.tag = cntReturn : ColorizeContactButton(sender) : SetPendingTasks(New Object() {XmlRpc.TipoCambio.Contactos, contType}, False, cntReturn)
  End Sub

  ''' <summary>
  ''' True for Nothing, or when all text fields are empty and CloneAdminData is False; UseDefault
  ''' counts as a value.
  ''' </summary>
  Private Function IsSameAsNothingContact(cnt As Contact) As Boolean
    If cnt Is Nothing Then Return True
    If (cnt.FirstName <> Nothing OrElse cnt.LastName <> Nothing OrElse cnt.Address1 <> Nothing OrElse cnt.City <> Nothing OrElse cnt.Country <> Nothing OrElse cnt.StateProvince <> Nothing OrElse cnt.PostalCode <> Nothing OrElse cnt.Phone <> Nothing OrElse cnt.Fax <> Nothing OrElse cnt.EmailAddress <> Nothing OrElse cnt.OrganizationName <> Nothing OrElse cnt.Identificacion <> Nothing OrElse cnt.CloneAdminData <> TriState.False) Then Return False Else Return True
  End Function
End Class
