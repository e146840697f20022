''' <summary>
''' Amosa cada mensaxe de Utils.WriteToLog, a máis nova ao final.
''' </summary>
Public Class frmLog

    Delegate Sub dlgToWriteLog(strText As String, info As MsgBoxStyle)

    Public Sub New()
        InitializeComponent()
        AddHandler Utils.WriteToLog, AddressOf AddLog
    End Sub

    Private Sub AddLog(strText As String, info As MsgBoxStyle)
        If Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New dlgToWriteLog(AddressOf AddLog), New Object() {strText, info})
            Exit Sub
        End If
        txLog.AppendText(Now.ToLongTimeString & vbTab & strText & vbCrLf)
    End Sub

    ''' <summary>
    ''' Pechar polo usuario só a agocha, coma frmTasks.
    ''' </summary>
    Private Sub frmLog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        Else
            RemoveHandler Utils.WriteToLog, AddressOf AddLog
        End If
    End Sub
End Class
