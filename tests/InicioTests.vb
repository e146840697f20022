Imports solviLia

''' <summary>
''' Traballos do menú Archivo e Herramientas contra o servizo substituto.
''' </summary>
<NonParallelizable>
Public Class InicioTests

    <Test>
    Public Sub Login_AceptadoDeixaOLoginCoasTaboas()
        ' Clearing the current login makes Conectar build a fresh LoginInfo through the login
        ' dialog. Passing False skips UpdateTables, so t1 must already be known with its columns
        ' straight after login.
        ForAll.actLogin = Nothing
        Dim login As LoginInfo = Entorno.Conectar(False)
        Assert.IsNotNull(login)
        Assert.AreEqual("demo", login.Login)
        Assert.IsTrue(login.Tables.ContainsKey("t1"))
        Assert.IsTrue(login.Tables("t1").Columns.Count > 0)
    End Sub

    <Test>
    Public Sub Login_ContrasinalMaloRexeitado()
        ' DoLogin gives Nothing when the password does not match.
        Assert.IsNull(XmlRpc.XmlRpc.DoLogin("demo", "mala"))
    End Sub

    <Test>
    Public Sub ActualizarBD_EnchaAsTaboasLocaisEGardaAData()
        Dim login As LoginInfo = Entorno.Conectar()
        ' After Conectar's default update, the local t1 holds the 6 rows of the default data.
        Assert.AreEqual(6, Entorno.Filas("SELECT * FROM {0}t1 AS t").Rows.Count)
        ' Pedida outra vez mentres a primeira agarda polo servizo, non se arranca outra.
        Dim cli As Net.Sockets.TcpClient = CambiosTests.Reter()
        Dim th As Threading.Thread
        Try
            ' This first call starts the update thread, which then stays waiting on the service
            ' while the client from Reter is held.
            login.UpdateTables()
            th = ForAll.thThreadingUpdate
            ' The one-second pause lets the first update be running before the second request.
            Threading.Thread.Sleep(1000)
            login.UpdateTables()
            ' Both calls leave the same thread object in thThreadingUpdate, so the second call did
            ' not start another update.
            Assert.AreSame(th, ForAll.thThreadingUpdate)
        Finally
            ' Soltar runs in Finally so the client from Reter is handed back even when AreSame
            ' fails.
            CambiosTests.Soltar(cli)
        End Try
        ' The join happens after Soltar because the held service would keep the update thread from
        ' finishing.
        Entorno.EsperarFio(th)
        Assert.AreEqual(5, Entorno.Filas("SELECT * FROM {0}t4 AS t").Rows.Count)
        ' A new LoginInfo reads LastUpdate back, so the date was stored and not only kept in the
        ' object.
        Assert.AreNotEqual(Date.MinValue, New LoginInfo("demo", "demo").LastUpdate)
    End Sub

    <Test>
    Public Sub CopiaERestauracion_DevolvenAFilaBorrada()
        Dim login As LoginInfo = Entorno.Conectar()
        login.BackupTables()
        ' The backup runs on thThreadingBackup and has to finish before the DELETE, or the copy
        ' might already lack the row.
        Entorno.EsperarFio(ForAll.thThreadingBackup)
        ForAll.DH.Conexion.ExecuteNonQuery(String.Format("DELETE FROM {0}t1 WHERE dominio='marca-demo.eu'", login.Token))
        ' One of the six t1 rows is gone, leaving 5.
        Assert.AreEqual(5, Entorno.Filas("SELECT * FROM {0}t1 AS t").Rows.Count)
        login.RestoreTables()
        Assert.AreEqual(1, Entorno.Filas("SELECT * FROM {0}t1 AS t WHERE dominio='marca-demo.eu'").Rows.Count)
        ' Unha táboa sen copia queda como estaba.
        ForAll.DH.Conexion.ExecuteNonQuery(String.Format("DROP TABLE bck_{0}t3", login.Token))
        ' bck_ plus token plus t3 was dropped just before, so this restore has no copy of t3 to
        ' apply.
        login.RestoreTables()
        Assert.AreEqual(6, Entorno.Filas("SELECT * FROM {0}t3 AS t").Rows.Count)
    End Sub

    <Test>
    Public Sub Opcions_GardadasELidasPorUnNovoLogin()
        Dim login As LoginInfo = Entorno.Conectar(False)
        login.Update = LoginInfo.UpdateType.Login
        login.HoursBackup = 5
        ' Each new LoginInfo for the same account reads the settings that the first one wrote.
        Dim novo As New LoginInfo("demo", "demo")
        Assert.AreEqual(LoginInfo.UpdateType.Login, novo.Update)
        Assert.AreEqual(LoginInfo.BackupType.Auto, novo.Backup)
        Assert.AreEqual(5, novo.HoursBackup)
        login.HoursUpdate = 3
        Assert.AreEqual(3, New LoginInfo("demo", "demo").HoursUpdate)
        ' The last lines leave Update as AtEnd and Backup as None, and check that None is read
        ' back.
        login.Update = LoginInfo.UpdateType.AtEnd
        login.Backup = LoginInfo.BackupType.None
        Assert.AreEqual(LoginInfo.BackupType.None, New LoginInfo("demo", "demo").Backup)
    End Sub

    <Test>
    Public Sub Datas_LenseComoSeEscribironEnCalqueraIdioma()
        Dim login As LoginInfo = Entorno.Conectar(False)
        Dim ciAntes As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Day 13 cannot be a month. If the text written under gl-ES, which is day first, were read
        ' back under en-US, which is month first, with the current culture, it would not give the
        ' same value.
        Dim dtCopia As New Date(2026, 12, 13, 10, 11, 12)
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("gl-ES")
            login.LastBackup = dtCopia
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Assert.AreEqual(dtCopia, New LoginInfo("demo", "demo").LastBackup)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciAntes
        End Try
    End Sub

    <Test>
    Public Sub CopiaAntesDeActualizar_FaiseCadaActualizarBD()
        Dim login As LoginInfo = Entorno.Conectar(False)
        ' With Before, each UpdateTables should make a copy first. Finally sets Exit so later
        ' updates in other tests do not back up each time.
        login.Backup = LoginInfo.BackupType.Before
        Try
            Dim dtAntes As Date = login.LastBackup
            login.UpdateTables()
            Entorno.EsperarFio(ForAll.thThreadingUpdate)
            ' A later LastBackup shows that the update made a new copy.
            Assert.Greater(login.LastBackup, dtAntes)
        Finally
            login.Backup = LoginInfo.BackupType.Exit
        End Try
    End Sub

    <Test>
    Public Sub TarefasPendentes_CarganseNoLogin()
        Dim login As LoginInfo = Entorno.Conectar(False)
        ' The task is inserted straight into the local table with one value row, Lock = True.
        Dim iId As Integer = ForAll.DH.Conexion.ExecuteInsert(String.Format("INSERT INTO {0}Tasks (Domain, TipoOrden, TipoAccion) VALUES('tienda-demo.es', 3, {1})", login.Token, CInt(Tasks.TipoAccion.Lock)))
        ForAll.DH.Conexion.ExecuteNonQuery(String.Format("INSERT INTO {0}TasksValues SELECT {1},'Lock','True'", login.Token, iId))
        ' A second task for another domain gets no value rows.
        Dim iBaleira As Integer = ForAll.DH.Conexion.ExecuteInsert(String.Format("INSERT INTO {0}Tasks (Domain, TipoOrden, TipoAccion) VALUES('marca-demo.eu', 3, {1})", login.Token, CInt(Tasks.TipoAccion.Lock)))
        ' Connecting again makes the login load the pending tasks just inserted.
        login = Entorno.Conectar(False)
        Dim tsk As Tasks.Pending = Nothing
        ' The lookup is polled up to 100 times, 100 ms apart, which is about 10 seconds, until the
        ' task is found.
        For i As Integer = 1 To 100
            tsk = login.GetPendingTask("tienda-demo.es", XmlRpc.TipoCambio.Bloqueos, Tasks.TipoAccion.Lock, True)
            If tsk IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.IsNotNull(tsk)
        Assert.AreEqual("True", tsk.Values.GetValue("Lock", Nothing))
        ' A gardada sen valores tamén garda os que se lle poñen despois
        Dim lValores As New Serializing.ListKeyValue
        lValores.Add("Lock", True)
        ' Values are set on the task that was stored with no values. SavePendingTasks must then
        ' write them for that task's id.
        login.GetPendingTask("marca-demo.eu", XmlRpc.TipoCambio.Bloqueos, Tasks.TipoAccion.Lock, True).Values = lValores
        login.SavePendingTasks(False)
        Assert.AreEqual("True", Entorno.Filas("SELECT value FROM {0}TasksValues AS t WHERE TaskId=" & iBaleira).Rows(0)(0))
        login.RemovePendingTasks()
        ' After RemovePendingTasks no row is left with pendiente=1.
        Assert.AreEqual(0, Entorno.Filas("SELECT * FROM {0}Tasks AS t WHERE pendiente=1").Rows.Count)
    End Sub

    <Test>
    Public Sub GetData_LotesDe500ValoresNoFiltro()
        Dim login As LoginInfo = Entorno.Conectar(False)
        Dim lFiltro As New List(Of String)
        For i As Integer = 1 To 1200
            lFiltro.Add("nada" & i & ".com")
        Next
        ' The filter has 1202 values, with the two real domains at index 3 and at the very end.
        ' Both are found only if every part of the list is sent.
        lFiltro.Insert(3, "tienda-demo.es")
        lFiltro.Add("marca-demo.eu")
        Dim lFilas As New List(Of String)
        Assert.IsTrue(XmlRpc.XmlRpc.GetData(login, "t3", lFiltro, lFilas))
        Assert.AreEqual(2, lFilas.Count)
    End Sub

    <Test>
    Public Sub GetData_PaxinasDe1000FilasEOCeroNonENulo()
        Dim strDatos As String = IO.Path.Combine(IO.Path.GetTempPath(), "datos-paxinas.xml")
        Dim xDatos = XDocument.Load(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "datos.xml"))
        Dim xT5 = xDatos.Descendants("tabla").First(Function(t) t.Attribute("nombre").Value = "t5")
        For i As Integer = 1 To 1500
            xT5.Add(New XElement("fila", New XAttribute("id", 1000 + i), New XAttribute("usuario", "demo"), New XAttribute("idtipo", "1"), New XAttribute("alias", "alias " & i)))
        Next
        xDatos.Descendants("fila").First(Function(f) CStr(f.Attribute("dominio")) = "tienda-demo.es").SetAttributeValue("autorenovacion_periodo", "0")
        xDatos.Save(strDatos)
        ' The running service is stopped so it can be started again with the changed data file.
        Entorno.Parar()
        Try
            Entorno.ArrancarServidor(strDatos)
            Dim login As LoginInfo = Entorno.Conectar(False)
            Dim lFilas As New List(Of String)
            Assert.IsTrue(XmlRpc.XmlRpc.GetData(login, "t5", "demo", lFilas))
            ' The 1500 added t5 rows plus the default data's own t5 rows for demo must total 1504,
            ' across more than one page.
            Assert.AreEqual(1504, lFilas.Count)
            Dim lT1 As New List(Of String)
            Assert.IsTrue(XmlRpc.XmlRpc.GetData(login, "t1", login.UserId, lT1))
            StringAssert.EndsWith("'N', 0, 501", lT1.First(Function(f) f.Contains("'tienda-demo.es'")))
        Finally
            ' Finally restarts the service with its own datos.xml so later tests see the default
            ' data.
            Entorno.Parar()
            Entorno.ArrancarServidor(Nothing)
        End Try
    End Sub

End Class
