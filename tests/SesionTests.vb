Imports solviLia

''' <summary>
''' A sesión na xanela principal que abre CambiosTests: pechar a xanela de accións, conectar de
''' novo (outra conta ou cancelar), restaurar a copia e o Iniciar da barra de estado.
''' </summary>
Partial Public Class CambiosTests

#Region "Sesión"

    <Test, Order(30)>
    Public Sub PecharAccions_RemataDespoisDeGardar()
        ' The form is closed only when bwSaver is idle, so that its save has ended.
        Assert.IsTrue(Esperar(Function() Not frm.bwSaver.IsBusy))
        frm.Close()
        Assert.IsTrue(Esperar(Function() Utils.GetOpenForm("frmActions") Is Nothing, 10), "a xanela de accións non se pechou")
        frmMain.tsbActions.PerformClick()
        ' Each test in this ordered run leaves frm pointing at a visible actions window for the
        ' next one.
        frm = Accions()
    End Sub

    <Test, Order(31)>
    Public Sub LoginCancelado_AccionsSegueAbrindo()
        Dim actAntes As LoginInfo = ForAll.actLogin
        ' With no user, CosDialogos cancels the login dialog, and the same LoginInfo stays
        ' current.
        Entorno.CosDialogos(AddressOf frmMain.tsbConnect.PerformClick, Nothing)
        Assert.AreSame(actAntes, ForAll.actLogin)
        ' Closing through CosDialogos closes any message the window shows while it closes.
        Entorno.CosDialogos(AddressOf frm.Close, Nothing)
        Assert.IsTrue(Esperar(Function() Utils.GetOpenForm("frmActions") Is Nothing, 10))

        ' Reopening the actions window must raise no message at all.
        CollectionAssert.IsEmpty(Entorno.CosDialogos(AddressOf frmMain.tsbActions.PerformClick, Nothing))
        frm = Accions()
    End Sub

    <Test, Order(32)>
    Public Sub LoginDoutraConta_AXanelaDeAccionsAmosaOsSeusDominios()
        ' CosDialogos logs in as "otra", using the same text as the password.
        Entorno.CosDialogos(AddressOf frmMain.tsbConnect.PerformClick, "otra")
        Assert.AreEqual("otra", ForAll.actLogin.Login)
        Assert.IsTrue(Esperar(Function() DominiosDasAccions() = "otra-empresa.com", 30), "quedan os dominios da outra conta")

        Entorno.CosDialogos(AddressOf frmMain.tsbConnect.PerformClick, "demo")
        ' Back on "demo", the list must show its six domains. The check waits until the comma join
        ' splits into 6.
        Assert.IsTrue(Esperar(Function() DominiosDasAccions().Split(","c).Length = 6, 30))
        frm = Accions()
    End Sub

    <Test, Order(33)>
    Public Sub Restaurar_PolMenuPechaAsXanelasEConectaDeNovo()
        ForAll.actLogin.RemovePendingTasks()
        frmMain.tsmiBackup.PerformClick()
        ' The backup thread must end before the restore can use the copy.
        Assert.IsTrue(Esperar(Function() Not ForAll.thThreadingBackup.IsAlive))
        Tarefas()
        frmMain.tsmiLog.PerformClick()
        Dim actAntes As LoginInfo = ForAll.actLogin

        ' A mensaxe de fin da restauración e despois o login
        Assert.AreEqual(1, Entorno.CosDialogos(AddressOf frmMain.tsmiRestore.PerformClick, "demo").Count)
        ' The restore closes the windows and logs in again through the dialog, so a different
        ' LoginInfo becomes current.
        Assert.AreNotSame(actAntes, ForAll.actLogin)
        frm = Accions()
    End Sub

    <Test, Order(34)>
    Public Sub Iniciar_CalculaEQuedaDisponibleOutraVez()
        ' Two clicks must leave tsslStatus showing "1" and then "2". After each click Iniciar is
        ' enabled again and Cancel is disabled.
        For Each strTermo As String In {"1", "2"}
            frmMain.tsslStart.PerformClick()
            Assert.IsTrue(Esperar(Function() frmMain.tsslStart.Enabled, 10), "Iniciar quedou desactivado")
            Assert.AreEqual(strTermo, frmMain.tsslStatus.Text)
            Assert.IsFalse(frmMain.tsslCancel.Enabled)
        Next
    End Sub

#End Region

#Region "Axudas da sesión"

    ''' <summary>A xanela de accións que abre o programa, cando xa se ve.</summary>
    Private Function Accions() As frmActions
        ' The window must both exist and be visible before it is handed back.
        Assert.IsTrue(Esperar(Function() Utils.GetOpenForm("frmActions") IsNot Nothing AndAlso Utils.GetOpenForm("frmActions").Visible), "non se abriu a xanela de accións")
        Return CType(Utils.GetOpenForm("frmActions"), frmActions)
    End Function

    Private Function DominiosDasAccions() As String
        Dim f As frmActions = TryCast(Utils.GetOpenForm("frmActions"), frmActions)
        ' An empty string while the window is missing or hidden makes the Esperar checks fail and
        ' keep waiting.
        If f Is Nothing OrElse Not f.Visible Then Return ""
        ' Item texts are joined with commas, so the domain count is the number of parts after a
        ' split on ",".
        Return String.Join(",", f.lvResults.Items.Cast(Of ListViewItem).Select(Function(it) it.Text))
    End Function

#End Region

End Class
