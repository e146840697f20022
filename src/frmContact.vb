' Edits one contact role (admin, billing, registrant or tech) for a list of domains in a modal
' dialog. Show records the inputs, fills the text boxes through SetValuesFromDB and, on OK, builds
' the result through GetData and GetNewValue. SetValuesFromDB merges the database values of all
' the domains and shows a "distinct values" marker where they differ. TextChanged marks each
' edited box through its Tag, but only while bLoading is False, and GetNewValue relies on those
' marks. The admin-values check box swaps the boxes to the admin contact, which is taken from an
' open frmActions form.
Imports solviLia.Serializing

Public Class frmContact

#Region "Fields"

    ''' <summary>
    ''' Maps each role to a KeyValue: Key is the column used in the SQL join, and Value is the
    ''' translated label used in the title and in error messages. It is filled in Show with Add, so
    ''' a second Show on the same instance would throw on the duplicate keys.
    ''' </summary>
    Private dictContacts As New Dictionary(Of Tasks.TipoAccion, KeyValue)

    ''' <summary>
    ''' Stays True while the boxes are filled by code, so TextChanged does not mark them as edited;
    ''' SetValuesFromDB sets it to False when it finishes.
    ''' </summary>
    Private bLoading As Boolean = True
    ''' <summary>
    ''' With the default 0 and an empty domain list, the counts match (0 = 0), so the name and
    ''' organization boxes are locked.
    ''' </summary>
    Private iTotalEuEs As Integer = 0

    ''' <summary>
    ''' Serves as the base object for the result and as the source of unedited field values; buUndo
    ''' replaces it with a blank Contact.
    ''' </summary>
    Private cntOri As Contact

    ''' <summary>
    ''' Must not be Nothing, since SetValuesFromDB reads its Count.
    ''' </summary>
    Private lOriDomains As List(Of String)

    ''' <summary>
    ''' Kept so that unchecking the box or undoing reloads the edited role rather than admin.
    ''' </summary>
    Private eTipoAccion As solviLia.Tasks.TipoAccion

#End Region

#Region "Constructor"

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#End Region

    ''' <summary>
    ''' Returns the edited contact on OK, or Nothing on cancel or load failure. The fields must be
    ''' set before SetValuesFromDB runs, because it reads lOriDomains, dictContacts and iTotalEuEs.
    ''' </summary>
    Friend Shadows Function Show(ByVal eType As Tasks.TipoAccion, ByVal cnt As Contact, _
                                 ByVal lDomains As List(Of String), Optional iCountEuEs As Integer = 0) As Contact

        iTotalEuEs = iCountEuEs
        eTipoAccion = eType
        lOriDomains = lDomains
        cntOri = cnt

        dictContacts.Add(solviLia.Tasks.TipoAccion.ContactAdmin, New KeyValue("admin", My.Resources.Translates.Administrativo))
        dictContacts.Add(solviLia.Tasks.TipoAccion.ContactBilling, New KeyValue("billing", UFirst(My.Resources.Translates.facturacion)))
        dictContacts.Add(solviLia.Tasks.TipoAccion.ContactRegistrant, New KeyValue("registrant", UFirst(My.Resources.Translates.registrante)))
        dictContacts.Add(solviLia.Tasks.TipoAccion.ContactTech, New KeyValue("tech", My.Resources.Translates.Tecnico))

        lblData.Text &= dictContacts(eType).Value
        Me.Text = lblData.Text

        ' Reusing admin values is offered only when the role being edited is not admin itself.
        chkAdminValues.Visible = (eType <> Tasks.TipoAccion.ContactAdmin)

        Try
            ' True maps to Checked and UseDefault to Indeterminate, and both load the admin
            ' contact. Setting CheckState raises CheckedChanged, but bLoading is still True, so
            ' that handler only disables pnData.
            If Not cnt Is Nothing AndAlso cnt.CloneAdminData <> TriState.False Then
                If cnt.CloneAdminData = TriState.UseDefault Then
                    chkAdminValues.CheckState = CheckState.Indeterminate
                Else
                    chkAdminValues.CheckState = CheckState.Checked
                End If
                ' GetContactAdmin can return Nothing; every field is then read from the database
                ' with the admin key.
                Call SetValuesFromDB(solviLia.Tasks.TipoAccion.ContactAdmin, GetContactAdmin())
            Else
                Call SetValuesFromDB(eType, cnt)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' On a load failure the dialog is never shown.
            Return Nothing
        End Try

        Call SetCursorDefault()
        If Me.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return GetData()
        Else
            Return Nothing
        End If
    End Function

    Private Function GetData() As Contact
        Dim cntRet As Contact = cntOri

        If cntRet Is Nothing Then cntRet = New Contact

        ' Indeterminate matches neither branch, so the contact comes back with its fields
        ' unchanged.
        If chkAdminValues.CheckState = CheckState.Checked Then
            cntRet.CloneAdminData = TriState.True
        ElseIf chkAdminValues.CheckState = CheckState.Unchecked Then
            cntRet.FirstName = GetNewValue("FirstName")
            cntRet.LastName = GetNewValue("LastName")
            cntRet.Address1 = GetNewValue("Address1")
            cntRet.City = GetNewValue("City")
            cntRet.Country = GetNewValue("Country")
            cntRet.StateProvince = GetNewValue("StateProvince")
            cntRet.PostalCode = GetNewValue("PostalCode")
            cntRet.Phone = GetNewValue("Phone")
            cntRet.Fax = GetNewValue("Fax")
            cntRet.EmailAddress = GetNewValue("EmailAddress")
            cntRet.OrganizationName = GetNewValue("OrganizationName")
            cntRet.Identificacion = GetNewValue("Identificacion")

            cntRet.CloneAdminData = TriState.False
        End If

        Return cntRet
    End Function

    ''' <summary>
    ''' Called only from the Unchecked branch, so chkAdminValues.Checked is False here, and stRet
    ''' holds the original contact's value. Example: a box is edited to the marker text, so the
    ''' original value is kept.
    ''' </summary>
    Private Function GetNewValue(ByVal strKey As String) As String
        Dim stRet As String
        ' The box is found by the name "tx" plus the key, so each key must match both a control
        ' name and a Contact property.
        Dim tx As TextBox = CType(pnData.Controls("tx" & strKey), TextBox)

        ' Tag is Nothing until TextChanged sets it, and late binding turns Nothing into False.
        If tx.Tag Then
            ' El campo ha sido modificado
            stRet = Nothing
            If Not chkAdminValues.Checked Then
                ' Se ha eliminado, hay que ponerle a secas el valor que hay en la base de datos
                stRet = GetValueFromCnt(cntOri, strKey)
            End If

            ' In VB an empty string equals Nothing, so a cleared box returns the delete marker.
            If tx.Text = Nothing Then
                ' Se ha puesto vacío, hay que eliminar el valor que haya en la base de datos, y enviar esto
                Return ForAll.k_DeleteValue
            ElseIf tx.Text = My.Resources.Translates.distintValues Then
                ' Han dejado "Valores distintos", la seleccion se ha mantenido, se returna lo mismo que antes
                Return stRet
            ElseIf tx.Text = stRet Then
                Return stRet
            Else
                ' Han introducido un nuevo valor, se guarda y se returna.
                Return tx.Text
            End If
        Else
            ' No han modificado nada, se mantiene lo que hubiese antes en ese campo
            If cntOri Is Nothing Then
                Return Nothing
            Else
                Return cntOri.GetReflectionValue(strKey)
            End If
        End If
    End Function

    ''' <summary>
    ''' Oem1, Oem5 and Oem7 are blocked in every field; the characters they produce depend on the
    ''' keyboard layout.
    ''' </summary>
    Private Sub txs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txPostalCode.KeyDown, txPhone.KeyDown, _
                                                                                                                            txOrganizationName.KeyDown, txFirstName.KeyDown, _
                                                                                                                            txLastName.KeyDown, txFax.KeyDown, _
                                                                                                                            txEmailAddress.KeyDown, txCountry.KeyDown, _
                                                                                                                            txCity.KeyDown, txAddress1.KeyDown, _
                                                                                                                            txStateProvince.KeyDown, txIdentificacion.KeyDown
        If e.KeyValue = Keys.Oem1 OrElse _
           e.KeyValue = Keys.Oem5 OrElse _
           e.KeyValue = Keys.Oem7 Then
            e.SuppressKeyPress = True
        End If
        Console.WriteLine(e.KeyValue & vbTab & CInt(e.KeyCode))
    End Sub

    Private Sub txs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txPostalCode.TextChanged, txPhone.TextChanged, _
                                                                                             txOrganizationName.TextChanged, txFirstName.TextChanged, _
                                                                                             txLastName.TextChanged, txFax.TextChanged, _
                                                                                             txEmailAddress.TextChanged, txCountry.TextChanged, _
                                                                                             txCity.TextChanged, txAddress1.TextChanged, _
                                                                                             txStateProvince.TextChanged, txIdentificacion.TextChanged
        If bLoading Then Exit Sub
        ' Late-bound: marks the edited box so that GetNewValue takes its text.
        sender.tag = True
    End Sub

    Private Sub buGetData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buGetData.Click
        Try
            ' Fills the boxes with the admin contact's values without changing the check box.
            Call SetValuesFromDB(solviLia.Tasks.TipoAccion.ContactAdmin, GetContactAdmin())
        Catch ex As Exception
            ' A failed load is shown and ends the loading state, so later edits are still tracked.
            bLoading = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Function GetValueFromCnt(ByVal cnt As Contact, ByVal strField As String) As String
        If cnt Is Nothing Then Return Nothing

        Return cnt.GetReflectionValue(strField)
    End Function

    ''' <summary>
    ''' Builds cntData field by field from ColFieldsContacts, where Key is the column and Value is
    ''' the property. A non-empty value from cnt wins; Nothing falls back to the database; the
    ''' delete marker leaves the field Nothing. Read errors are thrown to the callers, which catch
    ''' them.
    ''' </summary>
    Private Sub SetValuesFromDB(ByVal eType As solviLia.Tasks.TipoAccion, ByVal cnt As Contact)
        ' Hay que montarse un GetData y setearlo
        bLoading = True

        Dim cntData As New Contact
        ' Under 20 domains it runs one DISTINCT query per field. From 20 up it runs one query and
        ' filters the rows in memory. An empty list adds no WHERE clause, so every row of the
        ' account is read.
        If lOriDomains.Count < 20 Then
            For Each kvFields As KeyValue In ColFieldsContacts
                Dim strData As String = GetValueFromCnt(cnt, kvFields.Value)
                Dim strValue As String = Nothing

                Select Case strData
                    Case Nothing
                        ' Quotes in domain names are doubled. Example: cities A, A and B give two
                        ' distinct rows, so the box shows the marker; zero rows leave the value
                        ' Nothing.
                        Dim dt As DataTable = ForAll.DH.Conexion.GetTable(String.Format("SELECT DISTINCT {0} FROM {1}t3 AS t3 INNER JOIN {1}t4 AS t4 ON t3.{2}=t4.id{3}", kvFields.Key, ForAll.actLogin.Token, dictContacts(eType).Key, IIf(lOriDomains.Count > 0, " WHERE t3.dominio IN ('" & String.Join("','", lOriDomains.Select(Function(d) Replace(d, "'", "''")).ToArray) & "')", Nothing)), "t3", True)
                        If dt.Rows.Count > 1 Then
                            strValue = My.Resources.Translates.distintValues
                        ElseIf dt.Rows.Count = 1 Then
                            Try
                                strValue = DB.ConnectionUtils.GetValue(dt.Rows(0).Item(0))
                            Catch ex As Exception
                                Throw New Exception(String.Format(My.Resources.Translates.No_se_pueden_modificar_los_datos_del_contacto_tal, dictContacts(eType).Value))
                            End Try
                        End If
                    Case ForAll.k_DeleteValue ' Dejaría en blanco, ¡Cuidado!
                    Case Else
                        strValue = strData
                End Select

                cntData.SetReflectionValue(kvFields.Value, strValue)
            Next
        Else
            Dim dt As DataTable = ForAll.DH.Conexion.GetTable(String.Format("SELECT DISTINCT dominio, t4.* FROM {0}t3 AS t3 INNER JOIN {0}t4 AS t4 ON t3.{1}=t4.id", ForAll.actLogin.Token, dictContacts(eType).Key), "t3", True)
            ' DataTable.Select filters on the domain column with the same quote doubling.
            Dim drsDomains As DataRow() = dt.Select("Dominio in ('" & String.Join("','", lOriDomains.Select(Function(d) Replace(d, "'", "''")).ToArray) & "')")

            For Each kvFields As KeyValue In ColFieldsContacts
                Dim strData As String = GetValueFromCnt(cnt, kvFields.Value)
                Dim strValue As String = Nothing

                Select Case strData
                    Case Nothing
                        If drsDomains.Count > 1 Then
                            Dim strAux As String = Nothing
                            ' Example: values "", "X", "X" give "X", because an empty value is
                            ' replaced while strAux is still empty. The values "X", "" do differ,
                            ' so they give the marker.
                            For i As Integer = 0 To drsDomains.Length - 1
                                strData = DB.ConnectionUtils.GetValue(drsDomains(i).Item(kvFields.Key))
                                If strAux = Nothing Then
                                    strAux = strData
                                ElseIf strAux <> strData Then
                                    strAux = My.Resources.Translates.distintValues
                                    Exit For
                                End If
                            Next
                            strValue = strAux
                        ElseIf drsDomains.Count = 1 Then
                            ' The one matching row gives the field; no rows leave it Nothing, as above.
                            Try
                                strValue = DB.ConnectionUtils.GetValue(drsDomains(0).Item(kvFields.Key))
                            Catch ex As Exception
                                MsgBox(String.Format(My.Resources.Translates.No_se_pueden_modificar_los_datos_del_contacto_tal, dictContacts(eType).Value), MsgBoxStyle.Exclamation)
                                ' Unlike the other branch, the message box comes first, and the
                                ' exception carries only the default message.
                                Throw New Exception
                            End Try
                        End If
                    Case ForAll.k_DeleteValue ' Dejaría en blanco, ¡Cuidado!
                    Case Else
                        strValue = strData
                End Select

                cntData.SetReflectionValue(kvFields.Value, strValue)
            Next
        End If

        ' Cargo los datos
        txFirstName.Text = cntData.FirstName
        txLastName.Text = cntData.LastName
        txAddress1.Text = cntData.Address1
        txCity.Text = cntData.City
        txCountry.Text = cntData.Country
        txStateProvince.Text = cntData.StateProvince
        txPostalCode.Text = cntData.PostalCode
        txPhone.Text = cntData.Phone
        txFax.Text = cntData.Fax
        txEmailAddress.Text = cntData.EmailAddress
        txOrganizationName.Text = cntData.OrganizationName
        txIdentificacion.Text = cntData.Identificacion

        ' When the count passed as iCountEuEs equals the number of domains, the name and
        ' organization fields are locked.
        If iTotalEuEs = lOriDomains.Count Then
            ' No code in the form makes these boxes editable again.
            txFirstName.ReadOnly = True
            txLastName.ReadOnly = True
            txOrganizationName.ReadOnly = True
        End If

        bLoading = False
    End Sub

    Private Sub buUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buUndo.Click
        ' Set before unchecking, so CheckedChanged only re-enables pnData and does not reload
        ' admin data.
        bLoading = True
        chkAdminValues.Checked = False
        ' With a blank base object, unedited fields in GetData come from an empty contact.
        cntOri = New Contact

        Try
            Call SetValuesFromDB(eTipoAccion, Nothing)
        Catch ex As Exception
            ' As in buGetData_Click; nothing was undone, so the dialog does not return OK.
            bLoading = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End Try
    End Sub

    Private Sub chkAdminValues_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAdminValues.CheckedChanged
        ' Indeterminate also counts as Checked here, so the panel is disabled for both states.
        pnData.Enabled = Not sender.checked
        If bLoading Then Exit Sub

        Try
            ' IIf evaluates both arguments, so GetContactAdmin runs even when the box is
            ' unchecked.
            Call SetValuesFromDB(IIf(sender.checked, solviLia.Tasks.TipoAccion.ContactAdmin, eTipoAccion), IIf(sender.checked, GetContactAdmin, cntOri))

        Catch ex As Exception
            ' As in buGetData_Click.
            bLoading = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the AdminContact of the first open frmActions form, or Nothing when no such form is
    ''' open.
    ''' </summary>
    Private Function GetContactAdmin() As Contact
        Dim cntRet As Contact = Nothing
        Dim frmCurr As Form

        For Each frmCurr In My.Application.OpenForms
            If TypeOf frmCurr Is frmActions Then
                cntRet = DirectCast(frmCurr, frmActions).AdminContact
                Exit For
            End If
        Next

        Return cntRet
    End Function
End Class
