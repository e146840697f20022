Imports System.Net.Sockets

''' <summary>
''' Arranca o servizo substituto (tests/App.config apunta a el) e conecta co login de proba
''' tal como o fai a xanela de login do programa.
''' </summary>
<SetUpFixture>
Public Class Entorno
    ''' <summary>
    ''' O porto sae do enderezo de tests/App.config (o mesmo que le o programa).
    ''' </summary>
    Public Shared ReadOnly k_Porto As Integer = New Uri(System.Configuration.ConfigurationManager.AppSettings("XmlRpcUrl")).Port
    Private Shared prServidor As Process

    <OneTimeSetUp>
    Public Sub Arrancar()
        ArrancarServidor(Nothing)
        solviLia.Utils2.CheckNewInstallation()
    End Sub

    <OneTimeTearDown>
    Public Sub Deter()
        Parar()
    End Sub

    ''' <summary>
    ''' Arranca o servizo co ficheiro de datos dado (Nothing: o datos.xml de seu).
    ''' </summary>
    Public Shared Sub ArrancarServidor(strDatos As String)
        Dim strArgs As String = String.Format("""{0}"" {1}", IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "RegistrarService.exe"), k_Porto)
        If strDatos IsNot Nothing Then strArgs &= String.Format(" ""{0}""", strDatos)
        prServidor = Process.Start(New ProcessStartInfo("mono", strArgs) With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            Try
                Using cli As New TcpClient("127.0.0.1", k_Porto)
                    Exit For
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Shared Sub Parar()
        If prServidor IsNot Nothing AndAlso Not prServidor.HasExited Then
            prServidor.Kill()
            prServidor.WaitForExit()
        End If
    End Sub

    ''' <summary>
    ''' Login polo diálogo do programa (frmLoginExt, botón Aceptar), con táboas actualizadas se se pide.
    ''' </summary>
    Public Shared Function Conectar(Optional bActualizar As Boolean = True) As solviLia.LoginInfo
        Dim evCargadas As New Threading.ManualResetEvent(False)
        Dim dlgCargadas As solviLia.Utils.LoadedPendingTasksEventHandler = Sub() evCargadas.Set()
        AddHandler solviLia.Utils.LoadedPendingTasks, dlgCargadas
        Using frm As New solviLia.frmLoginExt
            frm.txLogin.Text = "demo"
            frm.txPassword.Text = "demo"
            frm.Show()
            frm.buAccept.PerformClick()
        End Using
        ' As tarefas pendentes cárganse nun fío: espérase a que remate, coma o programa.
        Dim bCargadas As Boolean = evCargadas.WaitOne(30000)
        RemoveHandler solviLia.Utils.LoadedPendingTasks, dlgCargadas
        Assert.IsTrue(bCargadas, "o login non cargou as tarefas pendentes")
        If bActualizar Then
            solviLia.ForAll.actLogin.UpdateTables()
            EsperarFio(solviLia.ForAll.thThreadingUpdate)
        End If
        Return solviLia.ForAll.actLogin
    End Function

    Public Shared Sub EsperarFio(th As Threading.Thread)
        If th IsNot Nothing Then Assert.IsTrue(th.Join(60000), "o fío non rematou")
    End Sub

    ''' <summary>
    ''' Fai a acción, que abre un diálogo modal do tipo dado, e pásalle o diálogo a ler cando se
    ''' amosa; ler debe pechalo ou aceptalo.
    ''' </summary>
    Public Shared Sub NoDialogo(Of T As Form)(abrir As Action, ler As Action(Of T))
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                If f Is Nothing OrElse Not f.Visible Then Return
                                tm.Stop()
                                ler(f)
                            End Sub
        tm.Start()
        Try
            abrir()
        Finally
            tm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fai a acción atendendo os diálogos modais que abra (agás fDialogo): no de login conecta co
    ''' usuario dado (contrasinal igual ao usuario) ou, sen usuario, cancela; as mensaxes péchanse e
    ''' devólvense.
    ''' </summary>
    Public Shared Function CosDialogos(accion As Action, strUsuario As String, Optional fDialogo As Form = Nothing) As List(Of String)
        Dim lMensaxes As New List(Of String)
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso x IsNot fDialogo).ToArray()
                                    Dim frmLogin As solviLia.frmLoginExt = TryCast(f, solviLia.frmLoginExt)
                                    If frmLogin Is Nothing Then
                                        lMensaxes.Add(f.GetType().Name & ": " & f.Text)
                                        f.Close()
                                    ElseIf strUsuario Is Nothing Then
                                        frmLogin.buCancel.PerformClick()
                                    Else
                                        frmLogin.txLogin.Text = strUsuario
                                        frmLogin.txPassword.Text = strUsuario
                                        frmLogin.buAccept.PerformClick()
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            accion()
        Finally
            tm.Dispose()
        End Try
        Return lMensaxes
    End Function

    Public Shared Function Filas(strSql As String) As DataTable
        Return solviLia.ForAll.DH.Conexion.GetTable(String.Format(strSql, solviLia.ForAll.actLogin.Token), "t", False)
    End Function
End Class
