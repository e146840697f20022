Imports solviLia
Imports solviLia.Tasks
Imports solviLia.XmlRpc

''' <summary>
''' Cambios na xanela de accións, a súa execución polo servizo substituto e a xanela de tarefas,
''' coa xanela principal aberta como a abre o programa (login e xanela de accións).
''' </summary>
<NonParallelizable>
Public Class CambiosTests
    ''' <summary>
    ''' The main window opened once for the whole fixture; its bwExecutor, pending-tasks button and
    ''' menus are driven by the tests, and Desligar detaches handlers bound to this exact instance.
    ''' </summary>
    Private frmMain As MDIMain
    ''' <summary>
    ''' The actions window every test shares. Its selection and editor state carry from one test to
    ''' the next, so the Order values decide what each test finds.
    ''' </summary>
    Private frm As frmActions

    <OneTimeSetUp>
    Public Sub Abrir()
        ' The connection comes first, before any window exists.
        Entorno.Conectar()
        ' Called directly because OneTimeSetUp runs before the first per-test SetUp, and the main
        ' window's workers already need the context while it is being shown.
        ContextoDasXanelas()
        ' Ao abrir, a xanela principal pide o login co seu diálogo: o usuario escribe e acepta.
        frmMain = New MDIMain
        ' Show runs through CosDialogos so that the login dialog it raises gets "demo" as its
        ' answer.
        Entorno.CosDialogos(AddressOf frmMain.Show, "demo")
        ' Every Seleccionar call without a list works on this window's lvResults.
        frm = Accions()
    End Sub

    ''' <summary>
    ''' Os avisos dos BackgroundWorker van ao fío das xanelas, como baixo Application.Run (NUnit
    ''' repón o contexto en cada proba).
    ''' </summary>
    <SetUp>
    Public Sub ContextoDasXanelas()
        ' A fresh WindowsFormsSynchronizationContext posts BackgroundWorker progress and
        ' completion events to this thread's message queue. They only run while Esperar pumps
        ' messages with Application.DoEvents.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    <OneTimeTearDown>
    Public Sub Pechar()
        ' The exit test may already have closed and disposed the window, so this skips a second
        ' Close. Any dialog raised while closing gets no typed answer.
        If Not frmMain.IsDisposed Then Entorno.CosDialogos(AddressOf frmMain.Close, Nothing)
        ' Removing a handler that is no longer attached does nothing in VB, so this is harmless
        ' after the exit test has already detached them.
        Desligar()
        ' Passes when no backup thread was ever started, and otherwise waits for it to end, so the
        ' fixture does not finish while the copy is still writing.
        Esperar(Function() ForAll.thThreadingBackup Is Nothing OrElse Not ForAll.thThreadingBackup.IsAlive)
    End Sub

    ''' <summary>
    ''' Pechada a xanela principal, os avisos dos logins seguintes (noutras probas) xa non van a ela.
    ''' </summary>
    Private Sub Desligar()
        ' AddressOf on the same frmMain builds a delegate equal to the one that was added, which
        ' is what lets RemoveHandler find it.
        RemoveHandler Utils.LoadedPendingTasks, AddressOf frmMain.LoadedPendingTasks
        RemoveHandler Utils.ChangeStatusLabel, AddressOf frmMain.UpdateStatusStrip
        RemoveHandler ForAll.ExecutorAgent.CanceledTask, AddressOf frmMain.CanceledTask
    End Sub

#Region "Traballos"

    ''' <summary>
    ''' Leaves two pending DNS replaces that the next test deletes.
    ''' </summary>
    <Test, Order(1)>
    Public Sub Cola_ReemprazoDNSEnDousDominiosGardaseEVolveAosEditores()
        Seleccionar("ejemplo-demo.com", "nuevo-demo.net")
        frm.cbDNSOld.Text = "ns2.demo-dns.example"
        frm.cbDNSNew.Text = "ns9.demo-dns.example"
        ' Writes the in-memory pending tasks to the database, so the query below can see them.
        ForAll.actLogin.SavePendingTasks(False)

        ' The replace is stored as one key/value row per domain: the old server is the key and the
        ' new one is the value, giving two rows for the two selected domains.
        Dim t As DataTable = Entorno.Filas("SELECT t.Domain, v.[key], v.value FROM {0}Tasks AS t INNER JOIN {0}TasksValues AS v ON v.TaskId=t.Id WHERE t.pendiente=1 AND t.TipoOrden=0 AND t.TipoAccion=0 ORDER BY t.Domain")
        Assert.AreEqual(2, t.Rows.Count)
        For Each r As DataRow In t.Rows
            Assert.AreEqual("ns2.demo-dns.example", r("key"))
            Assert.AreEqual("ns9.demo-dns.example", r("value"))
        Next
        ' A domain with pending tasks is painted k_ColorSelected in the results list.
        Assert.AreEqual(ForAll.k_ColorSelected, Fila("nuevo-demo.net").BackColor)
        ' The toolbar counts one pending task per domain, so the count is 2.
        Assert.AreEqual(String.Format(solviLia.My.Resources.Translates.Hay_n_acciones_pendientes, 2), frmMain.tsbPendingTasks.Text)

        ' Moving the selection away and back reloads the editors from the pending tasks, which
        ' proves the values come back from the queue.
        Seleccionar("tienda-demo.es")
        Seleccionar("ejemplo-demo.com", "nuevo-demo.net")
        Assert.AreEqual("ns2.demo-dns.example", frm.cbDNSOld.Text)
        Assert.AreEqual("ns9.demo-dns.example", frm.cbDNSNew.Text)
    End Sub

    <Test, Order(2)>
    Public Sub BorrarPendentes_QuitaAsTarefasEAsCores()
        ' Deletes only the pending tasks of the selected domains.
        Seleccionar("ejemplo-demo.com", "nuevo-demo.net")
        frm.buDelTasks.PerformClick()

        Assert.AreEqual(0, Entorno.Filas("SELECT * FROM {0}Tasks AS t WHERE pendiente=1 AND Domain IN ('ejemplo-demo.com','nuevo-demo.net')").Rows.Count)
        Assert.IsFalse(ForAll.actLogin.HasTasks("ejemplo-demo.com"))
        ' Without pending tasks, the row goes back to the list's own background colour.
        Assert.AreEqual(frm.lvResults.BackColor, Fila("ejemplo-demo.com").BackColor)
    End Sub

    ''' <summary>
    ''' Two DNS replaces and one lock are queued. The service accepts the replaces and rejects the
    ''' lock on the disabled domain with a message.
    ''' </summary>
    <Test, Order(3)>
    Public Sub Executar_CambiaOServizoDeixaAsTarefasFeitasEORexeitadoNosErros()
        Seleccionar("ejemplo-demo.com", "nuevo-demo.net")
        frm.cbDNSOld.Text = "ns2.demo-dns.example"
        frm.cbDNSNew.Text = "ns9.demo-dns.example"
        Seleccionar("antiguo-demo.info")
        frm.rbLockAct.Checked = True
        ForAll.actLogin.SavePendingTasks(False)

        ' Executes every pending task while the service is held, then waits for the local database
        ' to update.
        Executar()

        ' The replace ns2→ns9 changed the second server slot of nuevo-demo.net.
        Assert.AreEqual("ns9.demo-dns.example", Entorno.Filas("SELECT dns2 FROM {0}t3 AS t WHERE dominio='nuevo-demo.net'").Rows(0)(0))
        Dim t As DataTable = Entorno.Filas("SELECT Domain, pendiente, errores FROM {0}Tasks AS t WHERE Domain IN ('ejemplo-demo.com','nuevo-demo.net','antiguo-demo.info') ORDER BY Id DESC")
        ' Tasks that finished and tasks that failed both leave pendiente at 0.
        Assert.AreEqual(0, t.Select("pendiente=1").Length)
        ' A text reply from the service is stored as Error_simple followed by a space and the
        ' service's message.
        Dim strErro As String = solviLia.My.Resources.Translates.Error_simple & " El dominio antiguo-demo.info está desactivado y no admite cambios."
        Assert.AreEqual(strErro, t.Select("Domain='antiguo-demo.info'")(0)("errores"))
        Assert.AreEqual(strErro, UltimoErro())
        Assert.AreEqual(0, ForAll.actLogin.GetPendingTasks.Count)

        ' Volve deixar os servidores coa lista de servidores; a fila que se quita non conta
        Seleccionar("ejemplo-demo.com", "nuevo-demo.net")
        ' Add creates the boxes txDNSChange2 and txDNSChange3 one after another.
        frm.tcActions.SelectedTab = frm.tpDNS
        frm.txDNSChange1.Text = "ns1.demo-dns.example"
        frm.buDNSAdd.PerformClick()
        frm.flpDNSs.Controls("txDNSChange2").Text = "ns2.demo-dns.example"
        frm.buDNSAdd.PerformClick()
        frm.flpDNSs.Controls("txDNSChange3").Text = "ns3.demo-dns.example"
        ' Del drops the third box, even though it was filled, so the stored list keeps only Dns1
        ' and Dns2.
        frm.buDNSDel.PerformClick()
        Dim lServidores As Serializing.ListKeyValue = ForAll.actLogin.GetPendingTask("nuevo-demo.net", TipoCambio.DNSs, TipoAccion.DNSServers, True).Values
        Assert.AreEqual({"Dns1", "Dns2"}, lServidores.Select(Function(kv) kv.Key).ToArray)
        Executar()
        ' ejemplo-demo.com now has ns1 and ns2, the state the DNS rules test builds on.
        Assert.AreEqual("ns2.demo-dns.example", Entorno.Filas("SELECT dns2 FROM {0}t3 AS t WHERE dominio='ejemplo-demo.com'").Rows(0)(0))
        ' Un segundo clic mentres se executan as pendentes non volve arrancar o executor.
        frmMain.tsbPendingTasks.PerformClick()
        frmMain.tsbPendingTasks.PerformClick()
        ' Waits for the worker, so the next test does not start while it is still running.
        Assert.IsTrue(Esperar(Function() Not frmMain.bwExecutor.IsBusy), "ExecuteAll non rematou")
    End Sub

    ''' <summary>
    ''' Three lock tasks go straight to the executor. The service hold keeps the first one running
    ''' and the other two pending, so they can be cancelled one at a time from the tasks window.
    ''' </summary>
    <Test, Order(4)>
    Public Sub XanelaDeTarefas_CancelarUnhaETodasReintentarELimpar()
        Dim ft As frmTasks = Tarefas()
        ' EsperarExecutor treats a replaced update thread that has finished as the sign that the
        ' run is complete, so the current thread is kept first.
        Dim thAntes As Threading.Thread = ForAll.thThreadingUpdate
        Dim tAntiguo As New ToExecute("antiguo-demo.info", TipoCambio.Bloqueos, Lkv("Lock", True), New List(Of Integer))
        Dim tNuevo As New ToExecute("nuevo-demo.net", TipoCambio.Bloqueos, Lkv("Lock", True), New List(Of Integer))
        Dim tEjemplo As New ToExecute("ejemplo-demo.com", TipoCambio.Bloqueos, Lkv("Lock", True), New List(Of Integer))
        Dim cli As Net.Sockets.TcpClient = Reter()
        Try
            ForAll.ExecutorAgent.AddTask(tAntiguo)
            ForAll.ExecutorAgent.AddTask(tNuevo)
            ForAll.ExecutorAgent.AddTask(tEjemplo)
            ' Ten seconds instead of the default 60: the first task must start quickly once it is
            ' queued.
            Assert.IsTrue(Esperar(Function() tAntiguo.Estado = TipoEstado.Ejecutando, 10))
            ' Clearing the selection first leaves tEjemplo as the only selected item, so the
            ' cancel button touches only it and tNuevo stays pending.
            ft.lvPending.SelectedItems.Clear()
            tEjemplo.ItemInListView.Selected = True
            ft.buCancelTask.PerformClick()
            Assert.AreEqual(TipoEstado.Cancelada, tEjemplo.Estado)
            Assert.AreEqual(TipoEstado.Pendiente, tNuevo.Estado)
            ' The cancel-all button cancels the one still pending.
            ft.buCancelTasks.PerformClick()
            Assert.AreEqual(TipoEstado.Cancelada, tNuevo.Estado)
        Finally
            ' Releasing the service in Finally keeps a failed assertion from leaving it blocked
            ' for later tests.
            Soltar(cli)
            EsperarExecutor(thAntes)
        End Try
        ' The running lock on the disabled domain still reaches the service and is rejected.
        Assert.AreEqual(TipoEstado.Error, tAntiguo.Estado)
        ' The cancelled lock never changed nuevo-demo.net's estado.
        Assert.AreEqual("ok", Entorno.Filas("SELECT estado FROM {0}t3 AS t WHERE dominio='nuevo-demo.net'").Rows(0)(0))

        ' O menú da lista reintenta a que fallou
        Dim iErros As Integer = ft.lvErrores.Items.Count
        ' The last run replaced the update thread, so it is captured again.
        thAntes = ForAll.thThreadingUpdate
        ft.lvPending.SelectedItems.Clear()
        tAntiguo.ItemInListView.Selected = True
        ' The context menu is shown over lvPending, as a user would see it, before its item is
        ' clicked.
        ft.cmLv.Show(ft.lvPending, 5, 5)
        ft.tsmiRetry.PerformClick()
        ft.cmLv.Close()
        EsperarExecutor(thAntes)
        Assert.AreEqual(iErros + 1, ft.lvErrores.Items.Count)

        ft.tsmiClean.PerformClick()
        ' Clean empties the whole pending view, not just the selection.
        Assert.AreEqual(0, ft.lvPending.Items.Count)
    End Sub

    <Test, Order(5)>
    Public Sub CancelarTodasAsPendentes_CompletaasComoCanceladas()
        Seleccionar("nuevo-demo.net", "marca-demo.eu")
        frm.rbLockAct.Checked = True
        ForAll.actLogin.SavePendingTasks(False)
        Assert.AreEqual(2, ForAll.actLogin.GetPendingTasks.Count)

        ' Each pending task is completed as cancelled: TipoOrden 3, pendiente 0 and the fixed
        ' user-cancel text, as the query below checks.
        frmMain.tsmiCancelAll.PerformClick()

        Assert.AreEqual(0, ForAll.actLogin.GetPendingTasks.Count)
        Assert.AreEqual(2, Entorno.Filas("SELECT * FROM {0}Tasks AS t WHERE TipoOrden=3 AND pendiente=0 AND errores='Cancelado por el usuario' AND Domain IN ('nuevo-demo.net','marca-demo.eu')").Rows.Count)
        Assert.AreEqual(solviLia.My.Resources.Translates.No_hay_acciones_pendientes, frmMain.tsbPendingTasks.Text)
    End Sub

    <Test, Order(6)>
    Public Sub MetodoDePago_DominiosQuePaganDistintoAbrenCoMarcadorEQuedanNaCola()
        Seleccionar("marca-demo.eu", "nuevo-demo.net")
        frm.tcActions.SelectedTab = frm.tpOtras
        Dim strTipo As String = Nothing
        ' NoDialogo clicks the button and works on the frmPayMethod it opens. The type text is
        ' read before anything is changed.
        Entorno.NoDialogo(Of frmPayMethod)(AddressOf frm.buAutoPayMethod.PerformClick, Sub(fp)
                                                                                          strTipo = fp.cbTipoFormaPago.Text
                                                                                          fp.cbTipoFormaPago.SelectByKey(2)
                                                                                          fp.cbMetodoPago.SelectByKey(11)
                                                                                          fp.buOK.PerformClick()
                                                                                      End Sub)
        ' The two domains pay with different types, so the type combo shows the distintValues
        ' marker.
        Assert.AreEqual(solviLia.My.Resources.Translates.distintValues, strTipo)
        For Each strDominio As String In {"marca-demo.eu", "nuevo-demo.net"}
            ' Accepting the dialog queues metodoId 11 for each selected domain.
            Assert.AreEqual(11, ForAll.actLogin.GetPendingTask(strDominio, TipoCambio.Autos, TipoAccion.Autos, True).Values.GetValue("metodoId", Nothing))
        Next
        ' Clears those tasks, so the second part starts with none pending.
        frm.buDelTasks.PerformClick()

        ' Dúas tarxetas distintas: o tipo que comparten queda, o método leva o marcador
        Dim strMetodo As String = Nothing
        ' Changes the payment detail of one row for this part only; the Finally puts back 12, so
        ' later tests see the original data.
        ForAll.DH.Conexion.ExecuteNonQuery(String.Format("UPDATE {0}t10 SET facturacion_detalles_pago_id=14 WHERE facturacion_id=502", ForAll.actLogin.Token))
        Try
            Seleccionar("ejemplo-demo.com", "asociacion-demo.org")
            Entorno.NoDialogo(Of frmPayMethod)(AddressOf frm.buAutoPayMethod.PerformClick, Sub(fp)
                                                                                              strTipo = fp.cbTipoFormaPago.Text
                                                                                              strMetodo = fp.cbMetodoPago.Text
                                                                                              ' Cancel is used, so this part queues nothing.
                                                                                              fp.buCancel.PerformClick()
                                                                                          End Sub)
        Finally
            ForAll.DH.Conexion.ExecuteNonQuery(String.Format("UPDATE {0}t10 SET facturacion_detalles_pago_id=12 WHERE facturacion_id=502", ForAll.actLogin.Token))
        End Try
        ' Both cards share the type "Tarjeta", so it is shown, while the differing method gets the
        ' marker.
        Assert.AreEqual("Tarjeta", strTipo)
        Assert.AreEqual(solviLia.My.Resources.Translates.distintValues, strMetodo)
    End Sub

    <Test, Order(7)>
    Public Sub Executor_CancelarAQueCorreDeixaCorrerAsSeguintes()
        Dim thAntes As Threading.Thread = ForAll.thThreadingUpdate
        Tarefas()
        ' Three lock tasks in the same domain order as the tasks-window test.
        Dim t() As ToExecute = {"antiguo-demo.info", "nuevo-demo.net", "ejemplo-demo.com"}.Select(Function(d) New ToExecute(d, TipoCambio.Bloqueos, Lkv("Lock", True), New List(Of Integer))).ToArray
        Dim cli As Net.Sockets.TcpClient = Reter()
        Try
            Array.ForEach(t, AddressOf ForAll.ExecutorAgent.AddTask)
            Assert.IsTrue(Esperar(Function() t(0).Estado = TipoEstado.Ejecutando, 10))
            ' Cancels the task that is already running, while the other two wait behind the held
            ' service.
            ForAll.ExecutorAgent.CancelTask(t(0))
        Finally
            Soltar(cli)
            EsperarExecutor(thAntes)
        End Try
        ' Cancelling the running task does not stop the queue; the next two finish after Soltar.
        Assert.AreEqual({TipoEstado.Finalizada, TipoEstado.Finalizada}, {t(1).Estado, t(2).Estado})
    End Sub

    <Test, Order(8)>
    Public Sub Bloqueo_TresDominiosQueNonCoincidenNonAmosanValorComun()
        ' Two activations and one deactivation, so no single lock value is shared by all three.
        Dim asTres() As String = {"ejemplo-demo.com", "marca-demo.eu", "tienda-demo.es"}
        Seleccionar(asTres(0))
        frm.rbLockAct.Checked = True
        Seleccionar(asTres(1))
        frm.rbLockDes.Checked = True
        Seleccionar(asTres(2))
        frm.rbLockAct.Checked = True
        Seleccionar(asTres)
        ' With no common value, neither radio button is checked.
        Assert.IsFalse(frm.rbLockAct.Checked OrElse frm.rbLockDes.Checked)
        ' A xanela de accións con información carga igual as mesmas pendentes
        Using fi As New frmActionsWithInfo
            fi.Show()
            ' The filter dialog is accepted with its defaults, then Mostrar fills the list.
            Entorno.NoDialogo(Of frmFiltros)(AddressOf fi.ToolStripButton1.PerformClick, Sub(f) f.buOk.PerformClick())
            fi.buMostrar.PerformClick()
            Seleccionar(fi.lvResults, asTres)
            Assert.IsFalse(fi.rbLockAct.Checked OrElse fi.rbLockDes.Checked)
        End Using
        ' Removes the three pending locks set above.
        frm.buDelTasks.PerformClick()
    End Sub

    ''' <summary>
    ''' Despois das regras, que contan cos servidores de ejemplo-demo.com e nuevo-demo.net.
    ''' </summary>
    <Test, Order(20)>
    Public Sub Taboas_ExecutarDNSChegaAoServizoPorCadaDominioMarcado()
        ' Three domains are checked in view 4, with the first server already written by TaboasDNS.
        Dim ft As frmTables = TaboasDNS(4, "ejemplo-demo.com", "nuevo-demo.net", "tienda-demo.es")
        ft.buDNSAdd.PerformClick()
        ft.flpDNSs.Controls("txDNSChange2").Text = "ns2.nuevo-dns.example"
        ' A terceira caixa é o terceiro servidor (tienda-demo.es xa ten un dns3)
        ft.buDNSAdd.PerformClick()
        ' The third box is reached as the last control rather than by name.
        ft.flpDNSs.Controls(ft.flpDNSs.Controls.Count - 1).Text = "ns3.nuevo-dns.example"
        ' The button's own action replaces ExecuteAll inside Executar, which still holds and
        ' releases the service.
        Executar(AddressOf ft.buExecuteDNS.PerformClick)
        ft.Close()
        ' One row per checked domain must now carry all three new servers.
        Assert.AreEqual(3, Entorno.Filas("SELECT * FROM {0}t3 AS t WHERE dns1='ns1.nuevo-dns.example' AND dns2='ns2.nuevo-dns.example' AND dns3='ns3.nuevo-dns.example' AND dominio IN ('ejemplo-demo.com','nuevo-demo.net','tienda-demo.es')").Rows.Count)
    End Sub

    <Test, Order(21)>
    Public Sub Taboas_ExecutarDNSDendeOutraVistaNonEncolaAsSuasColumnas()
        ' View 0 with one domain, for comparison with the previous test.
        Dim ft As frmTables = TaboasDNS(0, "marca-demo.eu")
        Dim lv As ListView = Tarefas().lvPending
        Dim iTarefas As Integer = lv.Items.Count
        Dim thAntes As Threading.Thread = ForAll.thThreadingUpdate
        ft.buExecuteDNS.PerformClick()
        ft.Close()
        ' Unha tarefa encolada agárdase, para que non corra na proba seguinte
        If lv.Items.Count > iTarefas Then EsperarExecutor(thAntes)
        Assert.AreEqual(iTarefas, lv.Items.Count)
    End Sub

#End Region

#Region "Regras"

    <Test, Order(10)>
    Public Sub ValoresDNS_ReemprazoServidoresBorradoEBaleiro()
        Dim p As New Pendings
        ' ejemplo-demo.com holds ns1 and ns2 from the execution test, so replacing ns2 with ns9
        ' sends Dns1=ns1 and Dns2=ns9.
        p.Add("ejemplo-demo.com", TipoCambio.DNSs, TipoAccion.DNSReplace, 0, Lkv("ns2.demo-dns.example", "ns9.demo-dns.example"))
        ' Only Dns1 and Dns3 are given, so the current Dns2, ns2, is kept between them.
        p.Add("nuevo-demo.net", TipoCambio.DNSs, TipoAccion.DNSServers, 0, Lkv("Dns1", "a.demo-dns.example", "Dns3", "c.demo-dns.example"))
        p.Add("marca-demo.eu", TipoCambio.DNSs, TipoAccion.DNSDelete, 0, Lkv("Delete", True))
        ' With delete and replace together, the expected result is Dns1=z and an empty Dns2.
        p.Add("marca-demo.eu", TipoCambio.DNSs, TipoAccion.DNSReplace, 0, Lkv("ns1.demo-dns.example", "z.demo-dns.example"))
        ' A delete alone leaves every value empty.
        p.Add("tienda-demo.es", TipoCambio.DNSs, TipoAccion.DNSDelete, 0, Lkv("Delete", True))
        Dim enviados As Dictionary(Of String, Object) = Envios(p)

        Assert.AreEqual({"Dns1=ns1.demo-dns.example", "Dns2=ns9.demo-dns.example"}, Servidores(enviados("ejemplo-demo.com")))
        Assert.AreEqual({"Dns1=a.demo-dns.example", "Dns2=ns2.demo-dns.example", "Dns3=c.demo-dns.example"}, Servidores(enviados("nuevo-demo.net")))
        Assert.AreEqual({"Dns1=z.demo-dns.example", "Dns2="}, Servidores(enviados("marca-demo.eu")))
        ' Todo baleiro: ExecuteAll non o manda e complétao co motivo
        Assert.IsFalse(enviados.ContainsKey("tienda-demo.es"))
        StringAssert.StartsWith("No se ha añadido al ejecutor por carecer de valores", Entorno.Filas("SELECT errores FROM {0}Tasks AS t WHERE Domain='tienda-demo.es' AND TipoAccion=2 ORDER BY Id DESC").Rows(0)(0))
    End Sub

    <Test, Order(11)>
    Public Sub ValoresContactos_OTecnicoClonaOAdministradorConOsSeusCambios()
        Dim p As New Pendings
        ' k_DeleteValue for AdminFax is sent as an empty string.
        p.Add("asociacion-demo.org", TipoCambio.Contactos, TipoAccion.ContactAdmin, 0, Lkv("AdminPhone", "+34.982999999", "AdminFax", ForAll.k_DeleteValue))
        ' Cloning copies the admin data, including the pending phone and fax changes, into the
        ' Tech keys.
        p.Add("asociacion-demo.org", TipoCambio.Contactos, TipoAccion.ContactTech, 0, Lkv("TechCloneAdminData", TriState.True))
        Dim valores As Serializing.ListKeyValue = Envios(p)("asociacion-demo.org")

        Assert.AreEqual(24, valores.Count)
        Assert.AreEqual("Xoán", valores.GetValue("AdminFirstName", Nothing))
        Assert.AreEqual("+34.982999999", valores.GetValue("AdminPhone", Nothing))
        Assert.AreEqual("", valores.GetValue("AdminFax", Nothing))
        Assert.AreEqual("Xoán", valores.GetValue("TechFirstName", Nothing))
        Assert.AreEqual("+34.982999999", valores.GetValue("TechPhone", Nothing))
        Assert.AreEqual("", valores.GetValue("TechFax", Nothing))
        ' Registrant keys are not sent.
        Assert.IsFalse(valores.ContainsKey("RegistrantFirstName"))
    End Sub

    ''' <summary>
    ''' One Whois task per kind of service reply: true, false and a text message.
    ''' </summary>
    <Test, Order(12)>
    Public Sub Executor_ResultadoVerdadeiroFalsoETexto()
        Dim tVerdade As ToExecute = Executar1(New ToExecute("ejemplo-demo.com", TipoCambio.Whois, Lkv("Whois", True), New List(Of Integer)))
        Assert.AreEqual(TipoEstado.Finalizada, tVerdade.Estado)

        Dim strPassword As String = ForAll.actLogin.Password
        Dim tFalso As ToExecute
        ' A wrong password makes the service answer false. The password is restored in Finally so
        ' later calls log in.
        ForAll.actLogin.Password = "mala"
        Try
            tFalso = Executar1(New ToExecute("ejemplo-demo.com", TipoCambio.Whois, Lkv("Whois", True), New List(Of Integer)))
        Finally
            ForAll.actLogin.Password = strPassword
        End Try
        Assert.AreEqual(TipoEstado.Error, tFalso.Estado)
        ' A false reply records Error_simple alone, without any message after it.
        Assert.AreEqual(solviLia.My.Resources.Translates.Error_simple, UltimoErro())

        Dim tTexto As ToExecute = Executar1(New ToExecute("antiguo-demo.info", TipoCambio.NicHandles, Lkv("Admin", "ABC1-ESNIC"), New List(Of Integer)))
        Assert.AreEqual(TipoEstado.Error, tTexto.Estado)
        Assert.AreEqual(solviLia.My.Resources.Translates.Error_simple & " El dominio antiguo-demo.info está desactivado y no admite cambios.", UltimoErro())
    End Sub

#End Region

    ''' <summary>
    ''' Runs last because it closes the main window that every other test uses.
    ''' </summary>
    <Test, Order(99)>
    Public Sub Sair_GardaAsPendentesQueSeCarganNoSeguinteLoginEFaiACopia()
        Seleccionar("nuevo-demo.net")
        frm.rbLockDes.Checked = True
        ' The deactivation is still in memory only, so nothing is in the table before closing.
        Assert.AreEqual(0, Entorno.Filas("SELECT * FROM {0}Tasks AS t WHERE pendiente=1 AND Domain='nuevo-demo.net'").Rows.Count)

        Entorno.CosDialogos(AddressOf frmMain.Close, Nothing)
        Desligar()
        ' Gardada ao pechar, coa xanela de accións aberta, e xa na copia de seguridade
        Assert.AreEqual(1, Entorno.Filas("SELECT * FROM {0}Tasks AS t WHERE pendiente=1 AND Domain='nuevo-demo.net'").Rows.Count)
        ' The copy is checked only after the backup thread ends.
        Entorno.EsperarFio(ForAll.thThreadingBackup)
        Assert.AreEqual(1, Entorno.Filas("SELECT * FROM bck_{0}Tasks AS t WHERE pendiente=1 AND Domain='nuevo-demo.net'").Rows.Count)

        ' A new login must load the saved task back.
        Reconectar()
        Assert.IsTrue(ForAll.actLogin.HasTasks("nuevo-demo.net"))
        ' Clears the task, so the fixture leaves nothing pending.
        ForAll.actLogin.RemovePendingTasks()
    End Sub

#Region "Axudas"

    ''' <summary>
    ''' Agarda a que se cumpra a condición deixando que as xanelas atendan as chamadas doutros fíos.
    ''' </summary>
    Private Shared Function Esperar(cond As Func(Of Boolean), Optional iSegundos As Integer = 60) As Boolean
        ' The deadline is fixed once. Each 20 ms poll pumps messages, so with the default 60
        ' seconds there are about 3000 checks before it returns False.
        Dim fin As Date = Now.AddSeconds(iSegundos)
        Do Until cond()
            If Now > fin Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Private Shared Function Lkv(ParamArray ao() As Object) As Serializing.ListKeyValue
        Dim l As New Serializing.ListKeyValue
        ' Reads the arguments in pairs: Lkv("Dns1", "a", "Dns3", "c") gives Dns1=a and Dns3=c. An
        ' odd count fails when reading ao(i + 1).
        For i As Integer = 0 To ao.Length - 1 Step 2
            l.Add(CStr(ao(i)), ao(i + 1))
        Next
        Return l
    End Function

    Private Function Fila(strDominio As String) As ListViewItem
        ' First throws when the domain is not in the list.
        Return frm.lvResults.Items.Cast(Of ListViewItem).First(Function(it) it.Text = strDominio)
    End Function

    ''' <summary>
    ''' Selecciona os dominios na lista e solta o rato sobre ela, como o usuario.
    ''' </summary>
    Private Sub Seleccionar(ParamArray asDominios() As String)
        Seleccionar(frm.lvResults, asDominios)
    End Sub

    Private Shared Sub Seleccionar(lv As ListView, ParamArray asDominios() As String)
        For Each it As ListViewItem In lv.Items
            ' Every item is set, so anything selected earlier is cleared.
            it.Selected = asDominios.Contains(it.Text)
        Next
        ' Setting Selected raises no mouse event, so the protected Control.OnMouseUp is called by
        ' reflection with a left click at (5,5), running the list's MouseUp handlers as a real
        ' click would.
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lv, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>
    ''' Novo login co diálogo; agarda a que remate a carga das tarefas pendentes, que avisa á xanela.
    ''' </summary>
    Private Shared Sub Reconectar()
        Dim bCargadas As Boolean = False
        ' The flag is set by the event that reports the pending tasks have finished loading.
        Dim h As Utils.LoadedPendingTasksEventHandler = Sub() bCargadas = True
        AddHandler Utils.LoadedPendingTasks, h
        Try
            Entorno.Conectar(False)
            Assert.IsTrue(Esperar(Function() bCargadas), "non rematou a carga das pendentes")
        Finally
            ' Removed in Finally, so later logins do not keep setting a local that is no longer
            ' used.
            RemoveHandler Utils.LoadedPendingTasks, h
        End Try
    End Sub

    Private Function Tarefas() As frmTasks
        ForAll.ExecutorAgent.ShowForm()
        ' Looked up by name after ShowForm; the cast throws if that form is not open.
        Return CType(Utils.GetOpenForm("frmTasks"), frmTasks)
    End Function

    Private Function UltimoErro() As String
        Dim lv As ListView = Tarefas().lvErrores
        ' The newest error is the last item, and its fourth column holds the message. An empty
        ' list throws here.
        Return lv.Items(lv.Items.Count - 1).SubItems(3).Text
    End Function

    ''' <summary>
    ''' Retén o servizo cunha petición sen rematar: as chamadas seguintes agardan ata Soltar, como
    ''' cun servizo lento.
    ''' </summary>
    Friend Shared Function Reter() As Net.Sockets.TcpClient
        Dim cli As New Net.Sockets.TcpClient("127.0.0.1", Entorno.k_Porto)
        ' The headers promise 10 body bytes but none are sent, so the server keeps waiting on this
        ' request.
        Dim b() As Byte = Text.Encoding.ASCII.GetBytes("POST / HTTP/1.1" & vbCrLf & "Host: 127.0.0.1" & vbCrLf & "Content-Length: 10" & vbCrLf & vbCrLf)
        cli.GetStream.Write(b, 0, b.Length)
        ' Gives the server time to take the held request before the caller queues tasks.
        Threading.Thread.Sleep(300)
        Return cli
    End Function

    Friend Shared Sub Soltar(cli As Net.Sockets.TcpClient)
        ' Exactly the 10 bytes announced by Content-Length, which completes the held request.
        Dim b() As Byte = Text.Encoding.ASCII.GetBytes("0123456789")
        cli.GetStream.Write(b, 0, b.Length)
        ' Blocks until the server starts answering, so the request has been served before the
        ' socket closes.
        cli.GetStream.ReadByte()
        cli.Close()
    End Sub

    ''' <summary>
    ''' Executar pendentes como o menú (sen a pregunta), ou facer a acción dada, e agardar ata que a
    ''' base local se actualiza. Mentres o servizo está retido ningunha tarefa remata antes de que
    ''' ExecuteAll (ou a acción) as entregue.
    ''' </summary>
    Private Sub Executar(Optional accion As Action = Nothing)
        Dim thAntes As Threading.Thread = ForAll.thThreadingUpdate
        Tarefas()
        Dim cli As Net.Sockets.TcpClient = Reter()
        Try
            ' The worker runs the pending tasks as the menu would; a given action replaces it.
            If accion Is Nothing Then frmMain.bwExecutor.RunWorkerAsync(True) Else accion()
            Assert.IsTrue(Esperar(Function() Not frmMain.bwExecutor.IsBusy), "ExecuteAll non rematou")
        Finally
            Soltar(cli)
        End Try
        ' The wait comes after Soltar, because no task can finish while the service is held.
        EsperarExecutor(thAntes)
    End Sub

    ''' <summary>
    ''' A xanela de táboas na vista dada, cos dominios marcados e o primeiro servidor DNS escrito.
    ''' </summary>
    Private Function TaboasDNS(iVista As Integer, ParamArray asDominios() As String) As frmTables
        frmMain.tsbTables.PerformClick()
        Dim ft As frmTables = CType(Utils.GetOpenForm("frmTables"), frmTables)
        ft.cbMostrar.SelectedIndex = iVista
        ft.buMostrar.PerformClick()
        For Each it As ListViewItem In ft.lvResults.Items
            ' Domains are marked by Checked, not by Selected.
            it.Checked = asDominios.Contains(it.Text)
        Next
        ft.chkDNSServers.Checked = True
        ft.txDNSChange1.Text = "ns1.nuevo-dns.example"
        Return ft
    End Function

    Private Function Executar1(t As ToExecute) As ToExecute
        Dim thAntes As Threading.Thread = ForAll.thThreadingUpdate
        Tarefas()
        ' The service is not held here, so the task runs as soon as it is added.
        ForAll.ExecutorAgent.AddTask(t)
        EsperarExecutor(thAntes)
        Return t
    End Function

    ''' <summary>
    ''' Remata cando o executor baleirou a lista e a actualización da base local "ao final" acabou.
    ''' </summary>
    Private Sub EsperarExecutor(thAntes As Threading.Thread)
        ' All three must hold: a new update thread, that thread finished, and the worker idle.
        Assert.IsTrue(Esperar(Function() ForAll.thThreadingUpdate IsNot thAntes AndAlso Not ForAll.thThreadingUpdate.IsAlive AndAlso Not frmMain.bwExecutor.IsBusy), "o executor non rematou")
    End Sub

    ''' <summary>
    ''' O que ExecuteAll lle entrega ao executor para cada dominio, sen executalo: queda detrás
    ''' dunha tarefa que agarda polo servizo retido e cancélase. As pendentes quedan completadas.
    ''' </summary>
    Private Function Envios(p As Pendings) As Dictionary(Of String, Object)
        Dim ret As New Dictionary(Of String, Object)
        Dim thAntes As Threading.Thread = ForAll.thThreadingUpdate
        Dim ft As frmTasks = Tarefas()
        ' This lock on the disabled domain blocks on the held service. Tasks added by ExecuteAll
        ' queue behind it still Pendiente, with their values readable.
        Dim tAntiguo As New ToExecute("antiguo-demo.info", TipoCambio.Bloqueos, Lkv("Lock", True), New List(Of Integer))
        Dim cli As Net.Sockets.TcpClient = Reter()
        Try
            ForAll.ExecutorAgent.AddTask(tAntiguo)
            Assert.IsTrue(Esperar(Function() tAntiguo.Estado = TipoEstado.Ejecutando, 10))
            p.ExecuteAll()
            For Each it As ListViewItem In ft.lvPending.Items
                Dim t As ToExecute = it.Tag
                ' Only Pendiente tasks are kept, which leaves out the running blocker and older
                ' finished items.
                If t.Estado = TipoEstado.Pendiente Then ret(t.Domain) = t.Values
            Next
        Finally
            ' Cancels everything queued before releasing the service, so none of the captured
            ' values is sent. RemoveAll then clears the pendings.
            ForAll.ExecutorAgent.CancelTasks()
            Soltar(cli)
            EsperarExecutor(thAntes)
            p.RemoveAll()
        End Try
        Return ret
    End Function

    Private Shared Function Servidores(o As Object) As String()
        ' Each server is turned into "Dns=Server", for example "Dns2=ns9.demo-dns.example". Values
        ' of any other type make the cast throw.
        Return CType(o, List(Of DNSChange)).Select(Function(d) d.DNS & "=" & d.Server).ToArray
    End Function

#End Region

End Class
