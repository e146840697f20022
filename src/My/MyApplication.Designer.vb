Option Strict On
Option Explicit On


Namespace My
    
    Partial Friend Class MyApplication
        
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub
        
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.solviLia.MDIMain
        End Sub
       

        Public ReadOnly Property MDIForm As solviLia.MDIMain
            Get
                For Each iForm As Form In My.Application.OpenForms
                    If TypeOf iForm Is solviLia.MDIMain Then
                        Return DirectCast(iForm, solviLia.MDIMain)
                    End If
                Next iForm
                Return Nothing
            End Get
        End Property
    End Class
End Namespace
