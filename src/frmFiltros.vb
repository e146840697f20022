' Builds a modal search dialog whose checkbox-enabled sections turn into an SQL WHERE clause and a
' readable summary. Load fills every combo once per form instance, and bIgnoreChanges stops that
' filling from ticking checkboxes. After that, editing any input goes through CheackParentFilter,
' which works out the matching checkbox or radio button from control names and ticks it. When the
' dialog closes without Cancel, FormClosing calls GetFiltro. A failed check there throws
' ForAll.CancelProccess, which keeps the form open. Show then returns {summary, filter}, or
' Nothing if the user cancelled.
Option Explicit On

Public Class frmFiltros
    ''' <summary>
    ''' Maps each translated match label to a template whose {0} takes the quote-doubled search
    ''' text; the labels double as combo items, so a combo's Text is the lookup key.
    ''' </summary>
    Private dictTipoBusqueda As Dictionary(Of String, String)
    ''' <summary>
    ''' Sorted so cbContactoTipo lists labels alphabetically; each value is the t3 column joined to
    ''' t4.id, so two labels can share one column and differ only in the searched field.
    ''' </summary>
    Private dictTipoContacto As SortedDictionary(Of String, String)
    ''' <summary>
    ''' Starts True so the SelectedIndex assignments made during Load do not tick any checkbox
    ''' through the change handlers.
    ''' </summary>
    Private bIgnoreChanges As Boolean = True
    Private strAvailableDNS As New AutoCompleteStringCollection
    Private strFiltroToReturn As String
    Private lResumenToReturn As List(Of String)
    ''' <summary>
    ''' Set after the first Load; a later ShowDialog on the same instance keeps the combos and the
    ''' user's previous selections.
    ''' </summary>
    Private bAllLoaded As Boolean = False
    Public Sub New(strColOfAvailableDNS As AutoCompleteStringCollection)
        InitializeComponent()
        strAvailableDNS = strColOfAvailableDNS
    End Sub
    Private Sub frmFiltros_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Results are reset on every display, even when the controls are already filled.
        strFiltroToReturn = Nothing
        lResumenToReturn = New List(Of String)
        If bAllLoaded Then Exit Sub
        bIgnoreChanges = True
        cbDominio.Items.Clear() 'Refederar dinamicamente.
        cbContactoFiltro.Items.Clear()
        dictTipoBusqueda = New Dictionary(Of String, String)
        dictTipoBusqueda.Add(My.Resources.Translates.igual_a, "='{0}'")
        dictTipoBusqueda.Add(My.Resources.Translates.comienza_con, "LIKE '{0}%'")
        dictTipoBusqueda.Add(My.Resources.Translates.contiene, "LIKE '%{0}%'")
        dictTipoBusqueda.Add(My.Resources.Translates.no_contiene, "NOT LIKE '%{0}%'")
        dictTipoBusqueda.Add(My.Resources.Translates.termina_en, "LIKE '%{0}'")
        For Each strBusqueda In dictTipoBusqueda.Keys
            cbDominio.Items.Add(strBusqueda)
            cbContactoFiltro.Items.Add(strBusqueda)
        Next
        ' Both combos list the same labels, so their Text always resolves in dictTipoBusqueda.
        cbDominio.SelectedIndex = 0
        cbContactoFiltro.SelectedIndex = 0
        cbContactoTipo.Items.Clear()
        dictTipoContacto = New SortedDictionary(Of String, String)
        dictTipoContacto.Add(My.Resources.Translates.registrante, "registrant")
        dictTipoContacto.Add(My.Resources.Translates.admin, "admin")
        dictTipoContacto.Add(My.Resources.Translates.facturacion, "billing")
        dictTipoContacto.Add(My.Resources.Translates.soporte, "tech")
        dictTipoContacto.Add(My.Resources.Translates.email_registrante, "registrant")
        dictTipoContacto.Add(My.Resources.Translates.email_del_admin, "admin")
        For Each strBusqueda In dictTipoContacto.Keys
            cbContactoTipo.Items.Add(strBusqueda)
        Next
        cbContactoTipo.SelectedIndex = 0

        ' Sorted translated estado names; GetFiltro maps the chosen name back to its key by
        ' searching the values.
        Dim sOrderdEstado As New List(Of String)
        For Each strEstado In ForAll.TranslateEstado.Values
            sOrderdEstado.Add(strEstado)
        Next
        sOrderdEstado.Sort()
        cbEstado.Items.Clear()
        For Each strEstado In sOrderdEstado
            cbEstado.Items.Add(strEstado)
        Next
        ' Needs at least one entry, otherwise setting SelectedIndex to 0 throws.
        cbEstado.SelectedIndex = 0
        sOrderdEstado.Clear()
        ' Several product keys can share one translated name; the name is listed once here, and
        ' GetFiltro collects every key that carries it into an IN list.
        For Each strProducto In ForAll.TranslateTipoProducto.Values
            If Not sOrderdEstado.Contains(strProducto) Then
                sOrderdEstado.Add(strProducto)
            End If
        Next
        sOrderdEstado.Sort()
        cbExtension.Items.Clear()
        For Each strProducto In sOrderdEstado
            cbExtension.Items.Add(strProducto)
        Next
        cbExtension.SelectedIndex = 0

        For Each strDNS As String In strAvailableDNS
            Me.cbDNS.Items.Add(strDNS)
        Next
        ' The same collection backs both the drop-down items and the autocomplete suggestions.
        cbDNS.AutoCompleteCustomSource = strAvailableDNS
        bIgnoreChanges = False
        bAllLoaded = True
    End Sub
    ''' <summary>
    ''' Derives the target control's name from the sender's name. In "rb" mode,
    ''' dtpFechaDominioEntreIni (23 characters) gives Substring(3, 17) = FechaDominioEntre. That
    ''' selects rbFechaDominioEntre inside gbFechaDominio, whose name is the result minus five
    ''' characters. In "chk" mode, txDominio gives chkDominio, cbContactoFiltro is folded into
    ''' chkContacto, and a radio button uses its group box, so gbFechaExpiracion gives
    ''' chkFechaExpiracion. Controls(key) only searches direct children of ctrlParent.
    ''' </summary>
    Private Sub CheackParentFilter(sender As Object, Optional strStarts As String = "chk", Optional ctrlParent As Control = Nothing)
        If bIgnoreChanges Then Exit Sub
        Dim StrNameModified As String = Nothing
        Select Case strStarts
            Case "rb"
                StrNameModified = sender.name.substring(3, sender.name.length - 6)
            Case "chk" ' Add textbox or combo boxes.
                Select Case sender.GetType.Name
                    Case GetType(TextBox).Name, GetType(ComboBox).Name
                        StrNameModified = sender.name.substring(2)
                    Case GetType(RadioButton).Name
                        StrNameModified = sender.parent.name.substring(2)
                End Select
        End Select
        If StrNameModified.StartsWith("Contacto") Then StrNameModified = "Contacto"
        If ctrlParent Is Nothing Then ctrlParent = Me
        If strStarts = "rb" Then
            ' In VB, comparing a string with Nothing treats Nothing as empty, so clearing the text
            ' unticks the control and any text ticks it.
            CType(ctrlParent.Controls("gb" & StrNameModified.Substring(0, StrNameModified.Length - "entre".Length)).Controls(strStarts & StrNameModified), RadioButton).Checked = (sender.text <> Nothing)
        ElseIf strStarts = "chk" Then
            CType(ctrlParent.Controls(strStarts & StrNameModified), CheckBox).Checked = (sender.text <> Nothing)
        End If
    End Sub
    Private Sub dtps_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpFechaDominioEntreIni.ValueChanged, dtpFechaDominioEntreFin.ValueChanged, dtpFechaExpiracionEntreIni.ValueChanged, dtpFechaExpiracionEntreFin.ValueChanged
        ' Picking an "entre" date selects that group's range radio button.
        CheackParentFilter(sender, "rb")
    End Sub
    Private Sub rbForParents_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbFechaDominioMes.CheckedChanged, rbFechaDominioSemana.CheckedChanged, rbFechaDominioMeses.CheckedChanged, rbFechaDominioEntre.CheckedChanged, rbFechaDominioAno.CheckedChanged, rbFechaExpiracionMes.CheckedChanged, rbFechaExpiracionSemana.CheckedChanged, rbFechaExpiracionMeses.CheckedChanged, rbFechaExpiracionEntre.CheckedChanged, rbFechaExpiracionAno.CheckedChanged
        ' A radio button's Text is its label, so both the newly checked and the unchecked button
        ' tick the group's checkbox.
        CheackParentFilter(sender)
    End Sub
    ' Textboxes y comboBox & listbox
    Private Sub txForParents_TextChanged(sender As Object, e As System.EventArgs) Handles txDominio.TextChanged, txContacto.TextChanged, cbDNS.TextChanged
        CheackParentFilter(sender)
    End Sub
    Private Sub cbs_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbDominio.SelectedIndexChanged, cbContactoFiltro.SelectedIndexChanged, cbContactoTipo.SelectedIndexChanged, cbExtension.SelectedIndexChanged, cbEstado.SelectedIndexChanged
        CheackParentFilter(sender)
    End Sub
    ''' <summary>
    ''' Show dialog to user and return values.
    ''' </summary>
    ''' <returns>Array (Summary, Filter) OR Nothing</returns>
    ''' <remarks></remarks>
    Public Function Show() As String()
        'Si el usuario cancela, return nothing.
        If Me.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return Nothing
        Dim resumen As String = String.Join(", ", lResumenToReturn.ToArray)
        ' An empty list joins to "", which equals Nothing in VB, so the summary falls back to the
        ' no-filter text.
        If resumen = Nothing Then resumen = My.Resources.Translates.No_hay_filtros_busqueda
        Return New String() {resumen, strFiltroToReturn}
    End Function
    Private Sub frmFiltros_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not Me.DialogResult = DialogResult.Cancel Then
                strFiltroToReturn = GetFiltro() 'Filtro de resultado
            End If
        Catch ex As ForAll.CancelProccess
            ' Keeps the dialog open after a validation message so the user can correct the input
            ' and press OK again.
            e.Cancel = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each ticked section adds one condition, and the conditions are joined with AND. An empty
    ''' required input shows a message, focuses the control and throws CancelProccess. With
    ''' bForceToEnd True, that section is left out silently instead.
    ''' </summary>
    Private Function GetFiltro(Optional bForceToEnd As Boolean = False) As String
        Dim oFiltros As New List(Of String)
        ' A new attempt (OK pressed again after a failed check) starts the summary afresh.
        lResumenToReturn.Clear()
        'chkDominio - .Checked Dominio.
        If chkDominio.Checked Then
            If txDominio.Text = Nothing Then
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Introduzca_el_dominio_que_desea_buscar, MsgBoxStyle.Exclamation)
                    txDominio.Focus()
                    Throw New ForAll.CancelProccess
                End If
            Else
                ' Example: label for "contains" with text o'k gives tabla.dominio LIKE '%o''k%';
                ' the doubled quote keeps the text inside the SQL literal.
                oFiltros.Add("tabla.dominio " & String.Format(dictTipoBusqueda(cbDominio.Text), txDominio.Text.Replace("'", "''")))
                lResumenToReturn.Add("Dominio: " & cbDominio.Text & " '" & txDominio.Text & "'")
            End If
        End If
        'chkExtension - .Checked Extension.
        If chkExtension.Checked Then
            Dim extension As New List(Of String)
            For Each kvp In ForAll.TranslateTipoProducto
                If kvp.Value = cbExtension.Text Then extension.Add(kvp.Key)
            Next
            ' Example: two product keys A and B that share the selected name give
            ' tabla.tipo_producto IN ('A','B').
            oFiltros.Add("tabla.tipo_producto IN ('" & String.Join("','", extension.ToArray) & "')")
            lResumenToReturn.Add("Extensión: " & cbExtension.Text)
        End If
        'chkEstado - .Checked Estado.
        If chkEstado.Checked Then
            Dim strEstado As String = Nothing
            For Each kvp In ForAll.TranslateEstado
                If kvp.Value = cbEstado.Text Then
                    ' The first key whose translation matches wins.
                    strEstado = kvp.Key : Exit For
                End If
            Next
            oFiltros.Add("tabla.estado ='" & strEstado & "'")
            lResumenToReturn.Add("Estado del dominio: " & ForAll.TranslateEstado(strEstado))
        End If
        'chkDNS.Checked && cbDNS.Text
        If chkDNS.Checked Then
            If cbDNS.Text = Nothing Then
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Introduzca_el_nombre_del_servidor_DNS_que_desea_buscar, MsgBoxStyle.Exclamation)
                    cbDNS.Focus()
                    Throw New ForAll.CancelProccess
                End If
            Else
                Dim filtro As New List(Of String)
                ' A domain matches if the server appears in any of its twelve dns columns.
                For i As Integer = 1 To 12
                    filtro.Add("t3.dns" & i & "='" & cbDNS.Text.Replace("'", "''") & "'")
                Next
                ' The subquery table name is the login token followed by t3.
                oFiltros.Add("tabla.dominio IN (SELECT dominio FROM " & ForAll.actLogin.Token & "t3 AS t3 WHERE (" & String.Join(" OR ", filtro.ToArray) & ") GROUP BY dominio)")
                lResumenToReturn.Add("Servidor DNS: " & cbDNS.Text)
            End If
        End If
        'chkContacto.Checked && txContacto.Text
        If chkContacto.Checked Then
            If txContacto.Text = Nothing Then
                If Not bForceToEnd Then
                    MsgBox(My.Resources.Translates.Introduzca_el_nombre_del_contacto_que_desea_buscar, MsgBoxStyle.Exclamation)
                    txContacto.Focus()
                    Throw New ForAll.CancelProccess
                End If
            Else 'Todo ok.
                Dim CamposBusquedaDef As String = "email_contacto"
                ' Labels that start with "email" search email_contacto. Every other label searches
                ' "nombre apellidos (empresa)", with nulls read as empty strings and the ends
                ' trimmed.
                If Not cbContactoTipo.Text.StartsWith("email") Then
                    CamposBusquedaDef = "rtrim(ltrim(case when nombre is null then '' else nombre end+' '+case when apellidos is null then '' else apellidos end+' ('+case when empresa is null then '' else empresa end+')'))"
                End If
                ' Example: the label mapped to tech, a "contains" filter and the text Ana join
                ' t3.tech to t4.id and test the composed name LIKE '%Ana%'.
                oFiltros.Add(String.Format("tabla.dominio IN (SELECT dominio FROM {0}t3 AS t3 INNER JOIN {0}t4 AS t4 ON {1}=t4.id WHERE {2} {3} GROUP BY dominio)", ForAll.actLogin.Token, dictTipoContacto(cbContactoTipo.Text), CamposBusquedaDef, String.Format(dictTipoBusqueda(cbContactoFiltro.Text), txContacto.Text.Replace("'", "''"))))
                lResumenToReturn.Add("Contacto: " & cbContactoTipo.Text & " " & cbContactoFiltro.Text & " '" & txContacto.Text & "'")
            End If
        End If
        'chkFechaDominio.Checked && gbFechaDominio.checked
        If chkFechaDominio.Checked Then
            Dim strFDSInfo As String = Nothing
            ' Preset ranges end now and reach backwards. With bForceToEnd and no option chosen,
            ' both ends stay at now, so the filter covers only today and the summary label is
            ' empty.
            Dim fecIni As Date = Now()
            Dim fecFin As Date = Now()
            If rbFechaDominioSemana.Checked Then
                fecIni = Now.AddDays(-7) : strFDSInfo = rbFechaDominioSemana.Text
            ElseIf rbFechaDominioMes.Checked Then
                fecIni = Now.AddMonths(-1) : strFDSInfo = rbFechaDominioMes.Text
            ElseIf rbFechaDominioMeses.Checked Then
                fecIni = Now.AddMonths(-3) : strFDSInfo = rbFechaDominioMeses.Text
            ElseIf rbFechaDominioAno.Checked Then
                fecIni = Now.AddYears(-1) : strFDSInfo = rbFechaDominioAno.Text
            ElseIf rbFechaDominioEntre.Checked Then
                fecIni = dtpFechaDominioEntreIni.Value
                fecFin = dtpFechaDominioEntreFin.Value
                strFDSInfo = String.Format(My.Resources.Translates.entre_fechas, fecIni.ToShortDateString, fecFin.ToShortDateString)
            ElseIf Not bForceToEnd Then
                MsgBox(My.Resources.Translates.Introduzca_la_fecha_del_dominio_que_desea_buscar, MsgBoxStyle.Exclamation)
                Throw New ForAll.CancelProccess
            End If
            'where inicio between @from and @to
            oFiltros.Add("inicio" & String.Format(" BETWEEN '{0}' AND '{1}'", FormatDateSQL(fecIni, True), FormatDateSQL(fecFin, False)))
            lResumenToReturn.Add("Fecha del dominio: " & strFDSInfo)
        End If
        'chkFechaExpiracion.Checked && gbFechaExpiracion.Checked
        If chkFechaExpiracion.Checked Then
            ' Expiration presets start today and reach forwards, the mirror image of the
            ' creation-date block.
            Dim fecIni As Date = Now()
            Dim fecFin As Date = Now()
            Dim strFDSInfo As String = Nothing
            If rbFechaExpiracionSemana.Checked Then
                fecFin = Now.AddDays(7) : strFDSInfo = rbFechaExpiracionSemana.Text
            ElseIf rbFechaExpiracionMes.Checked Then
                fecFin = Now.AddMonths(1) : strFDSInfo = rbFechaExpiracionMes.Text
            ElseIf rbFechaExpiracionMeses.Checked Then
                fecFin = Now.AddMonths(3) : strFDSInfo = rbFechaExpiracionMeses.Text
            ElseIf rbFechaExpiracionAno.Checked Then
                fecFin = Now.AddYears(1) : strFDSInfo = rbFechaExpiracionAno.Text
            ElseIf rbFechaExpiracionEntre.Checked Then
                fecIni = dtpFechaExpiracionEntreIni.Value
                fecFin = dtpFechaExpiracionEntreFin.Value
                strFDSInfo = String.Format(My.Resources.Translates.entre_fechas, fecIni.ToShortDateString, fecFin.ToShortDateString)
            ElseIf Not bForceToEnd Then
                MsgBox(My.Resources.Translates.Introduzca_la_fecha_de_expiración_que_desea_buscar, MsgBoxStyle.Exclamation)
                Throw New ForAll.CancelProccess
            End If
            oFiltros.Add("fin" & String.Format(" BETWEEN '{0}' AND '{1}'", FormatDateSQL(fecIni, True), FormatDateSQL(fecFin, False)))
            lResumenToReturn.Add("Fecha de expiración: " & strFDSInfo)
        End If
        'Yah, finish it.
        If oFiltros.Count = 0 Then Return " WHERE 1=1"
        Return " WHERE " & String.Join(" AND ", oFiltros.ToArray)
    End Function
    Private Function FormatDateSQL(dt As DateTime, bMin As Boolean) As String
        ' bMin True gives the first instant of the day and False the last millisecond; CStr is
        ' needed because IIf returns Object.
        Return dt.ToString("yyyy-MM-dd " & CStr(IIf(bMin = True, "00:00:00.000", "23:59:59.999")))
    End Function
End Class
