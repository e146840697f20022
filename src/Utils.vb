Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Events declared in this module can only be raised from inside it, which is why other code goes
''' through the Raise subs near the end.
''' </summary>
Module Utils
  <DllImport("kernel32.dll", SetLastError:=True, CharSet:=CharSet.Auto)>
  Private Function SetProcessWorkingSetSize(ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) As Boolean
  End Function
  ''' <summary>
  ''' While True, every MutexLock and MutexUnlock writes a line to the log file.
  ''' </summary>
  Public bLogMutex As Boolean = False
  ''' <summary>
  ''' The encryption key table is built from the current user's name, so a different name produces a
  ''' different table.
  ''' </summary>
  Private strCryptKey As String = My.User.Name
  Public Sub ClearMemory()
    Try
      Dim objProcess As Process = Process.GetCurrentProcess()
      ' Passing -1 for both sizes asks Windows to trim the process working set as far as it can.
      ' Any failure is ignored.
      SetProcessWorkingSetSize(objProcess.Handle, -1, -1)
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Items are matched by their ToString text, and the first match wins. If nothing matches, the
  ''' current selection is left unchanged; passing Nothing clears the selection.
  ''' </summary>
  Public Sub SelectItemCb(ByVal cb As ComboBox, it As Object)
    Dim i As Object
    If it Is Nothing Then
      cb.SelectedIndex = -1
    Else
      For Each i In cb.Items
        If i.ToString = it.ToString Then
          cb.SelectedItem = i
          Return
        End If
      Next
    End If

  End Sub

  Public Function GetSelectedIdCb(ByVal cb As ComboBox) As Integer
    If cb.SelectedItem Is Nothing Then Return 0
    ' Id is late-bound, so the selected item must expose an Id member. An empty selection gives 0.
    Return cb.SelectedItem.Id

  End Function

#Region "Update ListViews"
  ''' <summary>
  ''' Each column ends at the wider of its header and its content. For example, content needing 80
  ''' px under a 120 px header stays at 120, while content needing 150 px is resized back to 150.
  ''' </summary>
  Public Sub AutoResizeListView(ByVal lv As ListView)
    Dim iaux As Integer
    For Each cfCol As ColumnHeader In lv.Columns
      If lv.Items.Count = 0 Then
        cfCol.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
      Else
        ' Columns with empty header text get zero width, which hides them whenever the list has
        ' rows.
        If cfCol.Text <> Nothing Then
          cfCol.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
          iaux = cfCol.Width

          cfCol.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
          If iaux > cfCol.Width Then
            cfCol.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
          End If

        Else
          cfCol.Width = 0
        End If
      End If

    Next
  End Sub

  ''' <summary>
  ''' ord is ByRef, so toggling it with bChangeSort lets the caller keep the new direction for the
  ''' next click.
  ''' </summary>
  Public Sub SortListView(ByVal lv As ListView, ByRef ord As SortOrder, ByVal iColumn As Integer, Optional bChangeSort As Boolean = False)
    If Not IsNothing(lv) Then
      If IsNothing(lv.Columns) Then Exit Sub
      If lv.Columns.Count = 0 Then Exit Sub
      If IsNothing(lv.Items) Then Exit Sub
      If lv.Items.Count = 0 Then Exit Sub

      ' Only the first row's text in the column picks the comparer. IsDate is tested before
      ' IsNumeric, so text that parses as both gets a date comparer.
      Dim oVal As Object = lv.Items.Item(0).SubItems(iColumn).Text
      If bChangeSort Then
        If ord = SortOrder.Ascending Then
          ord = SortOrder.Descending
        Else
          ord = SortOrder.Ascending
        End If
      End If
      If IsDate(oVal) Then
        lv.ListViewItemSorter = New Comparers.DateComparer(iColumn, ord)
      ElseIf IsNumeric(oVal) Then
        lv.ListViewItemSorter = New Comparers.NumericComparer(iColumn, ord)
      Else
        lv.ListViewItemSorter = New Comparers.StringComparer(iColumn, ord)
      End If
    End If
  End Sub
#End Region

#Region "Funciones de control"
  Public Function SafeCDate(oVal As Object) As Date
    Try
      Dim dateAux As Date = Nothing
      ' When parsing fails, TryParse leaves Date.MinValue. A Nothing argument throws inside the
      ' Try and also returns Date.MinValue.
      Date.TryParse(oVal.ToString, dateAux)
      Return dateAux
    Catch ex As Exception
      Return Date.MinValue
    End Try

  End Function


  Public Function SafeCInt(oVal As Object, Optional bReturnZero As Boolean = False) As Integer
    Dim iReturn As Integer
    iReturn = 0
    Try
      ' CInt rounds half to even, so 2.5 gives 2 and 3.5 gives 4. Text that does not convert
      ' leaves 0.
      iReturn = CInt(oVal)
    Catch ex As Exception

    End Try
    If iReturn = 0 Then If bReturnZero Then Return 0
    Return iReturn
  End Function

  Public Function SafeCDec(ByVal param As Object) As Decimal
    Try
      If IsNumeric(param) Then
        Return CDec(param)
      Else
        Return 0
      End If

    Catch ex As Exception
      Return 0
    End Try
  End Function

  Public Function SafeCDouble(oVal As Object) As Double
    Try
      Return CDbl(oVal)
    Catch ex As Exception
      Return 0
    End Try

  End Function

  Public Function SafeCString(oVal As Object, Optional bReturnComillas As Boolean = False) As String
    Dim strReturn As String = Nothing
    Try
      strReturn = CStr(oVal)
    Catch ex As Exception

    End Try
    ' Both Nothing and an empty string compare equal to Nothing here. The flag only turns a
    ' Nothing result into "".
    If strReturn = Nothing Then If bReturnComillas Then Return ""
    Return strReturn
  End Function

  Public Function SafeCBoolean(ByVal param As Object) As Boolean
    Dim bReturn As Boolean
    Try
      bReturn = CBool(param)
    Catch ex As Exception
      bReturn = False
    End Try
    Return bReturn
  End Function

  Public Function ValToGenderMale(oVal As Object) As Boolean
    ' Nothing and "m" give True and "f" gives False. Any other value falls through to the Boolean
    ' default, False.
    If oVal = Nothing Or oVal = "m" Then
      Return True
    ElseIf oVal = "f" Then
      Return False
    End If
  End Function

  Public Function ValToBoolean(oVal As Object) As Boolean
    ' The tests are case-sensitive, so "N" or "No" give True. Numeric text that rounds to 0, such
    ' as "0.4", gives False.
    If oVal = Nothing Or SafeCString(oVal) = "n" Or SafeCString(oVal) = "f" Or (IsNumeric(oVal) AndAlso SafeCInt(oVal) = 0) Or SafeCString(oVal) = "no" Or SafeCString(oVal) = "non" Then
      Return False
    End If
    Return True
  End Function

  Public Function BoolToVal(oVal As Object, Optional oTrue As Object = 1, Optional oFalse As Object = 0) As Object
    ' oVal is converted to Boolean late-bound, so 0 or "False" pick oFalse.
    If oVal Then Return oTrue
    Return oFalse
  End Function

  ''' <summary>
  ''' Without a second argument, the color is compared against ForAll.k_ColorSelected.
  ''' </summary>
  Public Function ColorToBool(cValue As Color, Optional oTrueColor As Object = Nothing) As Boolean
    If oTrueColor = Nothing Then
      Return cValue = ForAll.k_ColorSelected
    Else
      Return cValue = CType(oTrueColor, Color)
    End If

  End Function

  Public Function StrToDate(oVal As Object) As Date
    If Not IsDate(oVal) Then
      ' Text that is not already a date is read positionally: four year digits, then two month
      ' digits, then two day digits.
      Return New Date(oVal.Substring(0, 4), oVal.Substring(4, 2), oVal.Substring(6, 2))
    Else
      Return SafeCDate(oVal)
    End If
  End Function

  Public Function InvalidDateTo(o As Object, dDefaultDate As Date) As Date
    Try
      ' SafeCDate returns Date.MinValue, which equals Nothing, for unparseable input, so that
      ' input is replaced by the default before CDate.
      If SafeCDate(o) = Nothing Then o = dDefaultDate

      Return CDate(o)
    Catch ex As Exception
      Return dDefaultDate
    End Try
  End Function

  Public Function IfMinDateTimeToNothing(o As Object) As Object
    Try
      ' A value equal to the DateTimePicker minimum is treated as an empty date and becomes
      ' Nothing, as does anything CDate rejects.
      If CDate(o) = DateTimePicker.MinDateTime Then Return Nothing
      Return o
    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  Public Function UnixDateToDate(lSeconds As Long) As Date
    Dim dStartPoint As Date = New Date(1970, 1, 1, 0, 0, 0)
    ' The start point is UTC: ToLocalTime applies the offset that the zone had on that date.
    Return dStartPoint.AddSeconds(lSeconds).ToLocalTime
  End Function

  Public Function DateToUnixDate(dt As Date) As Long
    Dim dStartPoint As Date = New Date(1970, 1, 1, 0, 0, 0)
    ' The local time is converted to UTC before the epoch is subtracted. Converting the Double
    ' seconds to Long rounds to the nearest whole second.
    Return (dt.ToUniversalTime - dStartPoint).TotalSeconds
  End Function


#End Region

#Region "Strings"
  ''' <summary>
  ''' An empty string also returns Nothing. Only the first character is uppercased and the rest is
  ''' kept as is.
  ''' </summary>
  Function UFirst(str As String) As String
    If str = Nothing Then
      Return Nothing
    ElseIf str.Length = 1 Then
      Return UCase(str)
    Else
      Return UCase(str.Substring(0, 1)) & str.Substring(1)
    End If
  End Function

  Public Function GetTextForPendingTasks(iTotalTasks As Integer) As String
    ' The text depends on the pending-task count read from ForAll.actLogin, with separate
    ' resources for none, one and many.
    Select Case ForAll.actLogin.GetPendingTasks.Count
      Case 0
        Return My.Resources.Translates.No_hay_acciones_pendientes
      Case 1
        Return My.Resources.Translates.Hay_1_accion_pendiente
      Case Else
        Return String.Format(My.Resources.Translates.Hay_n_acciones_pendientes, ForAll.actLogin.GetPendingTasks.Count)
    End Select

  End Function
#End Region

#Region "Mensajes de usuario"

  ''' <summary>
  ''' Release builds only change the cursor. Other builds also lay a half-transparent white overlay
  ''' over the client area of the target form.
  ''' </summary>
  Friend Sub SetCursorWait(Optional frmMainParent As Form = Nothing)
    Cursor.Current = Cursors.WaitCursor
    If ForAll.ReleaseVersion Then Exit Sub
    Dim bMDIChild As Boolean = False
    If frmMainParent Is Nothing Then frmMainParent = Form.ActiveForm
    If frmMainParent Is Nothing Then Exit Sub
    ' When the target is the MDI parent, the overlay covers its active child instead. If there is
    ' no active child, no overlay is shown.
    If frmMainParent Is My.Application.MDIForm Then
      bMDIChild = True
      frmMainParent = My.Application.MDIForm.ActiveMdiChild
    End If
    If frmMainParent Is Nothing Then Exit Sub
    Dim overlayForm As Form = New Form
    With overlayForm
      .Name = "overlay"
      .Opacity = 0.5
      .FormBorderStyle = Windows.Forms.FormBorderStyle.None
      .ShowInTaskbar = False
      .BackColor = Color.White
      .StartPosition = FormStartPosition.Manual
      .TopLevel = True
      .TopMost = True
      .Location = getLocationForOverlay(frmMainParent, True)
      .Size = frmMainParent.ClientRectangle.Size
    End With
    ' The overlay is named "overlay" so that SetCursorDefault can find and close it. Each
    ' SetCursorWait should be paired with one SetCursorDefault.
    overlayForm.Show(My.Application.MDIForm)
  End Sub
  Friend Sub SetCursorDefault()
    Cursor.Current = Cursors.Default
    If ForAll.ReleaseVersion Then Exit Sub
    ' Only the first open form named "overlay" is closed per call.
    For Each ofFrm As Form In My.Application.OpenForms
      If ofFrm.Name = "overlay" Then
        ofFrm.Close()
        Exit For
      End If
    Next
  End Sub
  Private Function getLocationForOverlay(frmMainParent As Form, bMDIChild As Boolean) As Drawing.Point
    ' The client area's origin is converted to screen coordinates because the overlay is a
    ' separate top-level form.
    Return frmMainParent.PointToScreen(frmMainParent.ClientRectangle.Location)
  End Function
  Public Sub ShowError(ByVal str As String)
    MsgBox(str, MsgBoxStyle.Critical)
  End Sub

#End Region

#Region "Functiones de forms"
  ''' <summary>
  ''' Recorre todos los controles de un contenedor (Panel, groupbox, tabpage o form) y 
  ''' los vacía/elimina
  ''' </summary>
  ''' <param name="ctrlPai"></param>
  Friend Sub ClearContainer(ctrlPai As Control, Optional bClearTag As Boolean = True)
    For Each ctrl As Control In ctrlPai.Controls
      ' Controls whose names end in "_NC" are kept as they are.
      If ctrl.Name.EndsWith("_NC") Then Continue For
      ' Matching uses the exact type name, so a subclass of TextBox or ComboBox falls into Case
      ' Else and is only written to the console.
      Select Case ctrl.GetType.ToString
        Case GetType(Label).ToString, GetType(Button).ToString
          Continue For
        Case GetType(TextBox).ToString
          ctrl.Text = Nothing
          If bClearTag Then ctrl.Tag = Nothing
        Case GetType(DateTimePicker).ToString
          CType(ctrl, DateTimePicker).Value = DateTime.Now
        Case GetType(ListView).ToString
          CType(ctrl, ListView).Items.Clear()
        Case GetType(GroupBox).ToString, GetType(Panel).ToString, GetType(FlowLayoutPanel).ToString, GetType(TabPage).ToString
          ' Containers are cleared recursively with the same Tag rule. Only TextBoxes have their
          ' Tag cleared.
          ClearContainer(ctrl, bClearTag)
        Case GetType(ComboBox).ToString
          CType(ctrl, ComboBox).SelectedIndex = -1
          CType(ctrl, ComboBox).Text = Nothing
        Case GetType(RadioButton).ToString
          CType(ctrl, RadioButton).Checked = False
        Case GetType(CheckBox).ToString
          CType(ctrl, CheckBox).Checked = False
        Case GetType(NumericUpDown).ToString
          CType(ctrl, NumericUpDown).Value = CType(ctrl, NumericUpDown).Minimum
        Case Else
          Console.WriteLine(ctrl.GetType.ToString)
      End Select
    Next


  End Sub

  ''' <summary>
  ''' Returns the first open form whose Name matches, or Nothing if none does.
  ''' </summary>
  Friend Function GetOpenForm(strName As String) As Form
    For Each frmAux As Form In My.Application.OpenForms
      If frmAux.Name = strName Then Return frmAux
    Next
    Return Nothing
  End Function

  Public Sub SetUICulture(culture As String, ByVal frm As Form)
    Dim rso As New System.ComponentModel.ComponentResourceManager(frm.GetType)
    Try
      ' Both the culture and the UI culture change, and the thread defaults are set so that
      ' threads started later use them too.
      My.Application.ChangeCulture(culture)
      My.Application.ChangeUICulture(culture)

      Globalization.CultureInfo.DefaultThreadCurrentCulture = My.Application.Culture
      Globalization.CultureInfo.DefaultThreadCurrentUICulture = My.Application.UICulture

      ' ForAll.ChangeCulture runs before the resources are reapplied for these two form types.
      If TypeOf frm Is frmActions Then
        ForAll.ChangeCulture()
        CType(frm, frmActions).HidePanel()
      ElseIf TypeOf frm Is frmActionsWithInfo Then
        ForAll.ChangeCulture()
        CType(frm, frmActionsWithInfo).HidePanel()
      End If

      ApplyResources(rso, frm)
      ' "$this" holds the form's own properties, including Text, so anything the form computes at
      ' run time is rebuilt afterwards. Any exception stops the remaining steps silently.
      rso.ApplyResources(frm, "$this")

      If TypeOf frm Is MDIMain Then
        ApplyResources(rso, (CType(frm, MDIMain)).frmShowLog)
        ' The title is rebuilt from the login and the application version, because the resources
        ' have just reset it.
        frm.Text = "solviLia! - " & ForAll.actLogin.Login & " [" & My.Application.Info.Version.ToString & "]"
        ' The resources reset the pending tasks' text and the dates: they are shown again.
        CType(frm, MDIMain).tsbPendingTasks.Tag = Nothing
        CType(frm, MDIMain).UpdateToolStripTasks(ForAll.actLogin.GetPendingTasks.Count)
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Update, ForAll.actLogin.LastUpdate.ToString)
        RaiseChangeStatusLabels(My.UpdateToolStripLabel.Backup, ForAll.actLogin.LastBackup.ToString)
      ElseIf TypeOf frm Is frmTasks Then
        CType(frm, frmTasks).ApplyResources()
      ElseIf TypeOf frm Is frmActions Then
        CType(frm, frmActions).LoadItemsCbs()
      ElseIf TypeOf frm Is frmActionsWithInfo Then
        CType(frm, frmActionsWithInfo).LoadItemsCbMostrar()
      End If
    Catch ex As Exception

    End Try


    rso = Nothing

  End Sub

  Private Sub ApplyResourcesToItems(rso As System.ComponentModel.ComponentResourceManager, ctrlPai As Control)
    ' MenuStrip and StatusStrip both derive from ToolStrip, so this cast handles all three. Only
    ' menu items and split buttons have their drop-downs visited.
    For Each tsItem In CType(ctrlPai, ToolStrip).Items
      rso.ApplyResources(tsItem, tsItem.Name)
      If TypeOf tsItem Is ToolStripMenuItem OrElse TypeOf tsItem Is ToolStripSplitButton Then ApplyResourcesToItems(rso, CType(tsItem, ToolStripDropDownItem))
    Next
  End Sub

  ''' <summary>
  ''' Only the direct drop-down items get resources; deeper submenus are not visited.
  ''' </summary>
  Private Sub ApplyResourcesToItems(rso As System.ComponentModel.ComponentResourceManager, ctrlPai As ToolStripDropDownItem)
    For Each tsItem In ctrlPai.DropDownItems
      rso.ApplyResources(tsItem, tsItem.Name)
    Next
  End Sub

  Private Sub ApplyResources(rso As System.ComponentModel.ComponentResourceManager, ctrlPai As Control)
    For Each ctrl As Control In ctrlPai.Controls
      rso.ApplyResources(ctrl, ctrl.Name)
      ' A status strip holds its progress bar's control, yet its items are what get the texts.
      If ctrl.Controls IsNot Nothing AndAlso ctrl.Controls.Count > 0 AndAlso Not TypeOf ctrl Is ToolStrip Then
        ApplyResources(rso, ctrl)
      Else
        If TypeOf ctrl Is ToolStrip OrElse TypeOf ctrl Is MenuStrip OrElse TypeOf ctrl Is StatusStrip Then
          ApplyResourcesToItems(rso, ctrl)
        Else
          ' Only exact ListView instances get their column headers translated.
          If ctrl.GetType Is GetType(ListView) Then
            ChangeColumnsLvText(CType(ctrl, ListView))
          End If
        End If
      End If
    Next
  End Sub

  Private Sub ChangeColumnsLvText(lv As ListView)
    Dim str As String
    For Each col As ColumnHeader In lv.Columns
      ' The column Tag holds the key into the Translates resources. A missing translation keeps
      ' the current header text and is written to the console.
      If CType(col.Tag, String) <> Nothing Then
        str = My.Resources.Translates.ResourceManager.GetString(col.Tag, Globalization.CultureInfo.CurrentUICulture)
        If str <> Nothing Then
          col.Text = str
        Else
          Console.WriteLine("NON HAI TRADUCCIÓN PARA " & col.Tag)
        End If
      End If
    Next
    AutoResizeListView(lv)
  End Sub

#End Region

#Region "Encriptar / Desencriptar passwords"
  ''' <summary>
  ''' Each character's ASCII byte, plus an offset of its 1-based position Mod (key length − 1),
  ''' indexes the key table, and that table byte becomes the output character. For example, with a
  ''' 5-character key, the first character uses offset 1 and the fourth uses offset 0.
  ''' </summary>
  Public Function Encripta(ByVal strValue As String) As String
    Dim lngCont As Integer
    Dim strRetorno As String = ""
    Dim Llave() As Byte = Nothing

    If strValue <> Nothing AndAlso strCryptKey <> Nothing AndAlso GeneraLlave(strCryptKey, Llave) Then
      ' ASCII encoding turns any non-ASCII character into "?" before it is encrypted.
      Dim bValor() As Byte = System.Text.Encoding.ASCII.GetBytes(strValue)
      For lngCont = 1 To bValor.Length
        strRetorno = strRetorno & Chr(Llave(lngCont Mod (strCryptKey.Length - 1) + bValor(lngCont - 1)))
      Next
    End If

    Encripta = strRetorno
  End Function

  Public Function Desencripta(ByVal strValue As String) As String
    Dim lngCont As Integer
    Dim strRetorno As String = ""
    Dim lngAux As Integer
    Dim Llave() As Byte = Nothing

    If strValue <> Nothing AndAlso GeneraLlave(strCryptKey, Llave) Then
      For lngCont = 1 To strValue.Length
        ' Decryption subtracts the table byte at the same position offset from each character
        ' code.
        lngAux = Asc(strValue.Chars(lngCont - 1)) - Llave(lngCont Mod (strCryptKey.Length - 1))
        ' Results of 0 or below are wrapped by adding 255.
        If lngAux > 0 Then
          strRetorno = strRetorno & Chr(lngAux)
        Else
          strRetorno = strRetorno & Chr(lngAux + 255)
        End If
      Next
    End If

    Desencripta = strRetorno
  End Function

  ''' <summary>
  ''' The table is always built from strCryptKey. With one character or fewer, the function returns
  ''' False, and both Encripta and Desencripta then return "".
  ''' </summary>
  Private Function GeneraLlave(ByVal strKey As String, ByRef Llave() As Byte) As Boolean
    Dim lngNumber As Integer
    If Len(strCryptKey) > 1 Then
      Llave = System.Text.Encoding.ASCII.GetBytes(strCryptKey)
      ' The table holds the key bytes plus 254 further slots.
      ReDim Preserve Llave(0 To strCryptKey.Length - 1 + 254)

      ' After these loops, each slot holds the previous slot plus 1. For example, a first byte of
      ' 65 gives 66, 67, … up to 255, and the next value wraps to 1 rather than 0.
      For lngI As Integer = 0 To strCryptKey.Length - 1
        For lngA As Integer = 1 To 254
          lngNumber = Llave(lngI + lngA - 1) + 1
          If lngNumber = 256 Then lngNumber = 1
          Llave(lngI + lngA) = lngNumber
        Next
      Next
      Return True
    Else
      GeneraLlave = False
    End If
  End Function

  Public Function GetDomain(ByVal strUrl As String) As String
    If strUrl = Nothing Then Return Nothing
    strUrl = strUrl.Replace("www.", Nothing)
    If strUrl.Contains("://") Then strUrl = strUrl.Substring(strUrl.IndexOf("://") + 3)
    Dim itmp As Integer = strUrl.IndexOf("/")
    If itmp > -1 Then
      Return Left(strUrl, itmp)
    Else
      Return strUrl
    End If
  End Function
#End Region

#Region "Excel"
  Public Function Excel() As Object
    Dim oApp As Object = Nothing
    Try
      ' GetObject attaches to a running Excel instance. Failing that, a new one is created; if
      ' that also fails, a message is shown and Nothing is returned.
      oApp = GetObject("Excel.Application")
    Catch ex As Exception
      Try
        oApp = CreateObject("Excel.Application")
      Catch ex1 As Exception
        MsgBox(My.Resources.Translates.No_hay_excel, MsgBoxStyle.Critical)
      End Try

    End Try
    Return oApp
  End Function
  Friend Function TranslateDate(dDate As Date, Optional bDayWithCaps As Boolean = False, Optional bMonthWithCaps As Boolean = False) As String

    ' The result uses the current culture's long date pattern.
    Return dDate.ToLongDateString

  End Function

#End Region

#Region "Strings"

  ''' <summary>
  ''' Trailing empty lines are removed. For example, "a" &amp; vbCrLf &amp; vbCrLf becomes "a",
  ''' because each pass drops the last LF and the CR before it.
  ''' </summary>
  Public Function ClearLastEnters(ByVal strContent As String) As String
    Dim strReturn As String = strContent
    Dim iPosLastEnter As Integer

    If strReturn = Nothing Then Return strReturn
    iPosLastEnter = strReturn.LastIndexOf(vbLf)
    If iPosLastEnter = -1 Then Return strReturn
    Dim strNew As String = strReturn.Substring(iPosLastEnter)

    ' The loop stops as soon as anything other than LF follows the last LF, so a trailing space or
    ' a lone CR keeps that line.
    Do While strNew.Replace(vbLf, "") = Nothing
      ' Drops the last LF and any CR before it.
      strReturn = strReturn.Substring(0, iPosLastEnter).TrimEnd(ControlChars.Cr)
      If strReturn = Nothing Then Exit Do
      iPosLastEnter = strReturn.LastIndexOf(vbLf)
      If iPosLastEnter = -1 Then Exit Do
      strNew = strReturn.Substring(iPosLastEnter)
    Loop

    Return strReturn
  End Function
#End Region

#Region "Events"
  Private oLogFileLock As New Object
  Public Event WriteToLog(ByVal strText As String, ByVal info As MsgBoxStyle)
  Public Sub WriteLog(ByVal strMsg As String, Optional bAllwaysWrite As Boolean = False, Optional info As MsgBoxStyle = MsgBoxStyle.Information)
    ' The log file sits one directory above the user application-data folder.
    Dim strLogFile As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData.Substring(0, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\Log.inf"
    ' The lock serializes appends from threads in this process.
    SyncLock oLogFileLock
      File.AppendAllText(strLogFile, Now.ToShortDateString & " " & Now.ToShortTimeString & vbTab & System.Enum.GetName(GetType(MsgBoxStyle), info) & vbTab & strMsg & vbNewLine)
    End SyncLock
    ' The file line is always written. The event and the console line follow only when ForAll.Log
    ' or bAllwaysWrite is set.
    If ForAll.Log OrElse bAllwaysWrite Then
      RaiseEvent WriteToLog(strMsg, info)
      Console.WriteLine(vbTab & strMsg)
    End If
  End Sub

  Public Event ChangeStatusLabel(what As My.UpdateToolStripLabel, strContent As String)
  ''' <summary>
  ''' Other code raises ChangeStatusLabel through this sub, since RaiseEvent only works inside the
  ''' module.
  ''' </summary>
  Public Sub RaiseChangeStatusLabels(what As My.UpdateToolStripLabel, strContent As String)
    RaiseEvent ChangeStatusLabel(what, strContent)
  End Sub

  Public Event LoadedPendingTasks()
  Public Sub RaiseLoadedPendingTasks()
    RaiseEvent LoadedPendingTasks()
  End Sub

#End Region

#Region "Horas - Function"

  Public Function GetHorasMinutosSegundos(iSeconds As Integer) As TimeSpan
    ' TicksPerSecond is a Long, so the multiplication does not overflow an Integer. For example,
    ' 3725 seconds gives 1:02:05.
    GetHorasMinutosSegundos = New TimeSpan(iSeconds * TimeSpan.TicksPerSecond)
  End Function

#End Region

#Region "Mutexes"

  Public Sub MutexLock(mu As Threading.Mutex, strWhere As String)
    ToggleLock(mu, True, strWhere)
  End Sub


  Public Sub MutexUnlock(mu As Threading.Mutex, strWhere As String)
    ToggleLock(mu, False, strWhere)
  End Sub

  Private Sub ToggleLock(mu As Threading.Mutex, bLock As Boolean, strWhere As String)
    If bLock Then
      If bLogMutex Then WriteLog("BLOQUEA " & vbTab & strWhere)
      ' WaitOne blocks until the mutex is free. The matching ReleaseMutex must run on the same
      ' thread, or it throws.
      mu.WaitOne()
    Else
      If bLogMutex Then WriteLog("DESBLOQUEA " & vbTab & strWhere)
      mu.ReleaseMutex()
    End If
  End Sub
#End Region
  Public Function IsValidColumn(oTables As Object, strColName As String) As Boolean
    ' "id" and any name ending in "_id" are rejected before any table is checked.
    If strColName = "id" OrElse strColName.EndsWith("_id") Then Return False
    Dim strTable As String
    If Not IsArray(oTables) Then oTables = New Object() {oTables}
    ' Tables are checked in order, and the first one with a rule decides. Tables without a rule
    ' move on to the next, and True is returned if none decides. For example, ("t2", "t3") with
    ' "admin" passes t2 and is rejected by t3.
    For Each strTable In oTables
      Select Case strTable
        Case "t1" 'CUSTOMERS

        Case "t2" 'DOMAINS
        Case "t3" 'CONTACTS
          Return (strColName <> "registrant" AndAlso strColName <> "admin" AndAlso strColName <> "tech" AndAlso strColName <> "billing")
        Case "t4" 'PROVIDERS
        Case "t5" 'SERVICES
          ' Under t5, any name starting with "id", such as "idx", is rejected.
          Return Not strColName.StartsWith("id")
        Case "t6" 'ORDERS
          Return strColName <> "id"
        Case "t7", "t8", "t9" 'ORDER_ITEMS
          Return strColName <> "facturacion_detalles_id"
        Case Else
      End Select
    Next
    Return True
  End Function
End Module
