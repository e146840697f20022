' Lets the user pick a payment type and then a payment method for a set of domains. It returns
' both as a KeyValue: the key is the type id and the value is the method key. Show fills the type
' combo from the t6 table and preselects either the method passed in or the one
' GetCurrentPayMethod reads for the domains. Each change of type reloads the method combo from
' that type's table. While bLoading is True, that reload also restores the original method; Show
' clears the flag after its first selection so later type changes do not reapply it.
Option Explicit On

Imports <xmlns:ns="s2">
Imports System.Data.SqlServerCe
Imports solviLia.ModelSAT


Public Class frmPayMethod

    Private lOriDomains As List(Of String)
    Private kvOriSelectedMethod As KeyValue
    Private bLoading As Boolean = True

    ''' <summary>
    ''' Returns Nothing when there are no payment types or when the dialog is not closed with OK.
    ''' </summary>
    Friend Function Show(ByVal lDomains As List(Of String), ByVal kvSelectedMethod As KeyValue) As KeyValue
        lOriDomains = lDomains
        Dim dtPayMethod As DataTable = DH.Conexion.GetTable("SELECT * FROM " & actLogin.Token & "t6 AS t6", "t6", False)
        If dtPayMethod Is Nothing OrElse dtPayMethod.Rows.Count = 0 Then
            MsgBox(My.Resources.Translates.No_tiene_informacion_de_metodos_de_pago, MsgBoxStyle.Exclamation)
            Return Nothing
        End If
        If kvSelectedMethod Is Nothing Then kvOriSelectedMethod = GetCurrentPayMethod() Else kvOriSelectedMethod = kvSelectedMethod
        ' The marker entry is added only when the domains have mixed types, so that SelectByKey
        ' below can select it.
        If kvOriSelectedMethod.Key = My.Resources.Translates.distintValues Then cbTipoFormaPago.AddItem(My.Resources.Translates.distintValues, My.Resources.Translates.distintValues)
        For Each dr As DataRow In dtPayMethod.Rows
            cbTipoFormaPago.AddItem(CStr(dr("tipo")), dr("id"))
        Next
        ' If this changes the selected index, the handler runs while bLoading is still True, so it
        ' fills the method combo and restores the original method.
        cbTipoFormaPago.SelectByKey(kvOriSelectedMethod.Key)
        bLoading = False
        cbTipoFormaPago.Select()
        If ShowDialog() = Windows.Forms.DialogResult.OK Then Return New KeyValue(CStr(cbTipoFormaPago.SelectedValue), cbMetodoPago.SelectedValue) Else Return Nothing

    End Function


    Private Sub cbTipoFormaPago_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoFormaPago.SelectedIndexChanged
        If sender.text = Nothing Then Exit Sub
        Dim sOriMethod As Object = Nothing
        If bLoading Then sOriMethod = kvOriSelectedMethod.Value
        Dim sTable As String = Nothing
        Dim sSelect As String = "metodo.*"
        Select Case CStr(cbTipoFormaPago.SelectedValue)
            ' The mixed-types marker has no table to load, so the method combo is left as it is.
            Case My.Resources.Translates.distintValues : Exit Sub
            Case CStr(PAYMETHODS.Contado) : sTable = "t7"
            ' Card rows list their columns explicitly so that column 0 is facturacion_detalles_id,
            ' which becomes each item's key below.
            Case CStr(PAYMETHODS.Tarjeta) : sTable = "t9" : sSelect = "metodo.facturacion_detalles_id, metodo.numero, metodo.ccv, metodo.titular, metodo.caducidad, metodo.comprobada"
            Case CStr(PAYMETHODS.eMonedero) : sTable = "t12"
            Case Else : sTable = "t7"
        End Select
        cbMetodoPago.ClearItems()
        ' Keeps a marker entry that the restore step at the end can select when the domains use
        ' different methods.
        If CStr(kvOriSelectedMethod.Value) = My.Resources.Translates.distintValues Then cbMetodoPago.AddItem(My.Resources.Translates.distintValues, My.Resources.Translates.distintValues)
        Dim dt As DataTable = DH.Conexion.GetTable(String.Format("SELECT DISTINCT {2} FROM {0}{1} AS metodo", actLogin.Token, sTable, sSelect), "metodo", True)
        For Each dr As DataRow In dt.Rows
            Dim lValues As New List(Of String)
            For i As Integer = 0 To dt.Columns.Count - 1
                If IsValidColumn(sTable, dt.Columns(i).ColumnName) Then lValues.Add(CStr(dr(i)))
            Next
            ' The text joins the columns IsValidColumn accepts, so values "A" and "B" give "A -
            ' B". The key is always column 0.
            cbMetodoPago.AddItem(String.Join(" - ", lValues.ToArray), dr(0))
        Next
        'Si es eMonedero y solo hay una opcion seleccionamos la unica opcion existente.
        If cbTipoFormaPago.SelectedValue = CInt(PAYMETHODS.eMonedero) AndAlso cbMetodoPago.Items.Count = 1 Then cbMetodoPago.SelectedIndex = 0
        ' Uses the value captured on entry, because kvOriSelectedMethod only applies to the first
        ' load.
        If bLoading Then cbMetodoPago.SelectByKey(CStr(sOriMethod))


    End Sub

    Private Function GetCurrentPayMethod() As KeyValue
        ' Quotes in domain names are doubled and null domains become empty strings before the
        ' names are joined into the IN list. The inner query keeps only domain rows that have a
        ' t10 row, and the joins then yield each distinct (t5.id, t5.idtipo) pair.
        Dim dt As DataTable = DH.Conexion.GetTable(String.Format("SELECT DISTINCT t5.id, t5.idtipo FROM (SELECT t1.* FROM {0}t1 AS t1 INNER JOIN {0}t10 AS t10 ON t1.facturacion_id=t10.facturacion_id WHERE t1.dominio IN ('{1}')) AS t1 LEFT JOIN {0}t10 AS t10 ON t1.facturacion_id=t10.facturacion_id LEFT JOIN {0}t5 AS t5 ON t10.facturacion_detalles_pago_id=t5.id", actLogin.Token, String.Join("','", lOriDomains.Select(Function(d) If(d, "").Replace("'", "''")).ToArray)), "t5", False)
        ' With no rows, an empty KeyValue is returned, and Show selects by its Key.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return New KeyValue
        ' Several distinct rows mean the domains do not share one method, which is shown with the
        ' distintValues marker; a type they all share is kept.
        If dt.Rows.Count > 1 Then
            Dim sValue As String = Nothing
            Dim sType As String = Nothing
            For Each dr As DataRow In dt.Rows
                If CStr(dr(0)) <> sValue Then
                    ' For example, rows (5,1) and (7,1) give the method value distintValues and
                    ' the type "1".
                    If sValue = Nothing Then sValue = CStr(dr(0)) Else sValue = My.Resources.Translates.distintValues
                End If
                If CStr(dr(1)) <> sType Then
                    ' A differing type makes the key the marker and stops the scan, since the
                    ' method then cannot be shared either.
                    If sType = Nothing Then sType = CStr(dr(1)) Else sType = My.Resources.Translates.distintValues : Exit For
                End If
            Next
            ' As for one row: the type (column 1) is the key and the method (column 0) the value.
            Return New KeyValue(sType, sValue)
        Else
            Return New KeyValue(CStr(dt.Rows(0)(1)), dt.Rows(0)(0))
        End If
    End Function

End Class
