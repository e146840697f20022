Imports solviLia
Imports solviLia.My.Resources

''' <summary>
''' Busca e consulta: a xanela de accións (Mostrar, filtros, etiquetas), a información dun dominio
''' e a xanela de táboas, contra os datos do servizo substituto.
''' </summary>
<NonParallelizable>
Public Class BuscaTests

    ''' <summary>
    ''' The six domains of the service data in alphabetical order. Mode 0 is expected to list them
    ''' in exactly this order, and its row count of 6 is checked against the status bar.
    ''' </summary>
    Private Shared ReadOnly k_Todos As String() = {"antiguo-demo.info", "asociacion-demo.org", "ejemplo-demo.com", "marca-demo.eu", "nuevo-demo.net", "tienda-demo.es"}

    <OneTimeSetUp>
    Public Sub Conectar()
        ' NUnit runs this once, before the first test of the class, so every test shares whatever
        ' Entorno.Conectar sets up. NonParallelizable keeps the tests from touching that shared
        ' state and actLogin at the same time.
        Entorno.Conectar()
    End Sub

    ''' <summary>A xanela de accións tal como a abre o programa (Load enche combos e lista).</summary>
    Private Shared Function AbrirAcciones() As frmActions
        Dim frm As New frmActions
        frm.Show()
        ' DoEvents drains the message queue after Show, so the window messages the form posts
        ' while opening are handled before a test reads or sets its controls.
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Sub Mostrar(frm As frmActions, iModo As Integer)
        ' The mode is chosen by index before the click. The click goes through SenMensaxes, so a
        ' MsgBox raised by the query fails the test instead of blocking it.
        frm.cbMostrar.SelectedIndex = iModo
        SenMensaxes(AddressOf frm.buMostrar.PerformClick)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fai a acción pechando calquera mensaxe modal (MsgBox) que abra, e falla se houbo algunha:
    ''' así un erro da consulta ou unha lista baleira fan fallar a proba en vez de deixala parada.
    ''' </summary>
    Private Shared Sub SenMensaxes(accion As Action, Optional fDialogo As Form = Nothing)
        CollectionAssert.IsEmpty(Entorno.CosDialogos(accion, Nothing, fDialogo), "mensaxes abertas")
    End Sub

    ''' <summary>Selecciona as filas deses dominios e solta o rato, como na lista de resultados.</summary>
    Private Shared Sub Seleccionar(frm As frmActions, ParamArray dominios As String())
        For Each it As ListViewItem In frm.lvResults.Items
            ' Every row is assigned, so rows not named are deselected; with no domains given, the
            ' selection is cleared.
            it.Selected = dominios.Contains(it.Text)
        Next
        ' OnMouseUp is protected on Control, so it is reached by reflection on lvResults. This
        ' raises the list's MouseUp as a left-button release would, which changing Selected alone
        ' does not do.
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.lvResults, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Application.DoEvents()
    End Sub

    Private Shared Function Dominios(lv As ListView) As String()
        ' In modes with one row per contact, a domain can fill several rows. Distinct keeps the
        ' first-seen order and collapses the repeats, so the result compares with a plain domain
        ' list.
        Return lv.Items.Cast(Of ListViewItem).Select(Function(it) it.Text).Distinct().ToArray()
    End Function

    ''' <summary>GetFiltro(True): o SQL dos filtros marcados, sen mensaxes.</summary>
    Private Shared Function Filtro(frm As frmActions) As String
        ' If GetFiltro is renamed or its parameters change, GetMethod returns Nothing and the
        ' Invoke line throws NullReferenceException rather than failing an assertion.
        Return CStr(GetType(frmActions).GetMethod("GetFiltro", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {True}))
    End Function

    ''' <summary>Le un diálogo modal (Show remata en ShowDialog) cando se amosa, e péchao.</summary>
    Private Shared Sub LerDialogo(frm As Form, ler As Action, abrir As Action)
        ' The handler is attached before abrir because Show blocks in ShowDialog until the form
        ' closes. Reading and then closing inside Shown is what lets abrir return.
        AddHandler frm.Shown, Sub()
                                  ler()
                                  frm.Close()
                              End Sub
        SenMensaxes(abrir, frm)
    End Sub

    <Test>
    Public Sub Acciones_MostrarPorTerminacion_ListaOsDominiosDaConta()
        Using frm = AbrirAcciones()
            Mostrar(frm, 0)
            ' AreEqual also compares order, so this checks the sort of the result list as well as
            ' its contents.
            CollectionAssert.AreEqual(k_Todos, Dominios(frm.lvResults))
            CollectionAssert.AreEqual({"Dominio", "Tipo de producto"}, frm.lvResults.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray())
            Assert.AreEqual(String.Format(Translates.Numero_dominios, 6), frm.tsslRows.Text)
        End Using
    End Sub

    <TestCase(1, "ejemplo-demo.com", "Tipo de contratación", "Renovación")>
    <TestCase(2, "ejemplo-demo.com", "Tipo de contacto", "registrante,administrativo")>
    <TestCase(4, "tienda-demo.es", "dns3", "ns3.demo-dns.example")>
    <TestCase(5, "marca-demo.eu", "Autorrenovación", "Sí")>
    <TestCase(6, "antiguo-demo.info", "Fecha de fin", Nothing)>
    Public Sub Acciones_CadaModoTraduceCabeceirasEValores(iModo As Integer, strDominio As String, strCabeceira As String, strValor As String)
        ' Attribute arguments cannot be Date values, so the mode 6 case passes Nothing. The
        ' expected text is built here with CStr, which formats by the current culture, as the
        ' list's date cell is expected to.
        If strValor Is Nothing Then strValor = CStr(New Date(2026, 6, 30))
        Using frm = AbrirAcciones()
            Mostrar(frm, iModo)
            ' First throws if no column carries that header text, so a missing or untranslated
            ' header fails the test here. Has.Member then accepts the value in any of the domain's
            ' rows.
            Dim iCol As Integer = frm.lvResults.Columns.Cast(Of ColumnHeader).First(Function(c) c.Text = strCabeceira).Index
            Dim valores = frm.lvResults.Items.Cast(Of ListViewItem).Where(Function(it) it.Text = strDominio).Select(Function(it) it.SubItems(iCol).Text)
            Assert.That(valores, Has.Member(strValor))
        End Using
    End Sub

    <Test>
    Public Sub Filtro_DominioContiene_DeixaSoOsQueCoinciden()
        Using frm = AbrirAcciones()
            frm.cbDominio.SelectedItem = Translates.contiene
            ' Only the combo and the text are set. The assertion that follows shows the filter's
            ' check box gets ticked by the form itself. "demo.e" matches marca-demo.eu and
            ' tienda-demo.es but not ejemplo-demo.com, whose text continues "demo.c".
            frm.txDominio.Text = "demo.e"
            Mostrar(frm, 0)
            Assert.IsTrue(frm.chkDominio.Checked)
            CollectionAssert.AreEqual({"marca-demo.eu", "tienda-demo.es"}, Dominios(frm.lvResults))
        End Using
    End Sub

    ''' <summary>
    ''' Nos modos de contactos o filtro vai dentro de cada parte da unión, antes do GROUP BY, onde
    ''' están o estado e as datas do dominio.
    ''' </summary>
    <Test>
    Public Sub Filtro_EstadoEExpiracionNoModoDeContactos()
        Using frm = AbrirAcciones()
            frm.cbEstado.SelectedItem = Translates.Activo
            frm.chkEstado.Checked = True
            frm.dtpFechaExpiracionEntreIni.Value = New Date(2027, 1, 1)
            frm.dtpFechaExpiracionEntreFin.Value = New Date(2027, 12, 31)
            frm.rbFechaExpiracionEntre.Checked = True
            frm.chkFechaExpiracion.Checked = True
            ' Mode 2 is the one whose rows carry the "Tipo de contacto" column. This case checks
            ' that the status and expiry filters still apply there, in the grouped query the
            ' summary describes.
            Mostrar(frm, 2)
            CollectionAssert.AreEqual({"asociacion-demo.org", "marca-demo.eu", "tienda-demo.es"}, Dominios(frm.lvResults))
        End Using
    End Sub

    <Test>
    Public Sub Filtro_ContactoPorNomeDoRegistrante()
        Using frm = AbrirAcciones()
            frm.cbContactoTipo.SelectedItem = Translates.registrante
            frm.cbContactoFiltro.SelectedItem = Translates.comienza_con
            frm.txContacto.Text = "Ana"
            frm.chkContacto.Checked = True
            ' Mode 0 is used, so this checks that the registrant-name filter also reaches the
            ' plain domain list, not only the contact modes.
            Mostrar(frm, 0)
            CollectionAssert.AreEqual({"marca-demo.eu"}, Dominios(frm.lvResults))
        End Using
    End Sub

    <Test>
    Public Sub GetFiltro_DatasEntreEProximaSemana()
        Using frm = AbrirAcciones()
            frm.dtpFechaDominioEntreIni.Value = New Date(2026, 1, 1)
            frm.dtpFechaDominioEntreFin.Value = New Date(2026, 3, 31)
            frm.rbFechaDominioEntre.Checked = True
            frm.chkFechaDominio.Checked = True
            frm.rbFechaExpiracionSemana.Checked = True
            frm.chkFechaExpiracion.Checked = True
            ' Now is read after the form is set up; the "next week" range is expected to run from
            ' that day to seven days later. Each range spans from 00:00:00.000 on the first day to
            ' 23:59:59.999 on the last, and the filters are joined by AND after a leading "
            ' WHERE".
            Dim hoxe As Date = Now
            Assert.AreEqual(String.Format(" WHERE inicio BETWEEN '2026-01-01 00:00:00.000' AND '2026-03-31 23:59:59.999' AND fin BETWEEN '{0:yyyy-MM-dd} 00:00:00.000' AND '{1:yyyy-MM-dd} 23:59:59.999'", hoxe, hoxe.AddDays(7)), Filtro(frm))
        End Using
    End Sub

    ''' <summary>
    ''' With t_a = {a.com, b.com} and t_b = {b.com, c.com}: "any" (0) joins both lists in order,
    ''' keeping the repeated b.com; "all" (1) keeps only b.com, which is in both; "none" (2) negates
    ''' the joined list with NOT IN.
    ''' </summary>
    <TestCase(0, " WHERE tabla.dominio IN ('a.com','b.com','b.com','c.com')")>
    <TestCase(1, " WHERE tabla.dominio IN ('b.com')")>
    <TestCase(2, " WHERE tabla.dominio NOT IN ('a.com','b.com','b.com','c.com')")>
    Public Sub GetFiltro_EtiquetasAlgunhaTodasNingunha(iModo As Integer, strEsperado As String)
        Try
            Using frm = AbrirAcciones()
                ' This changes the shared label table of actLogin. The Finally block reloads it,
                ' so other tests do not see t_a and t_b.
                actLogin.Etiquetas("t_a") = New List(Of String)({"a.com", "b.com"})
                actLogin.Etiquetas("t_b") = New List(Of String)({"b.com", "c.com"})
                frm.lvEtiquetas.Items.Add("t_a").Checked = True
                frm.lvEtiquetas.Items.Add("t_b").Checked = True
                frm.cbEtiquetas.SelectedIndex = iModo
                ' Ticking the label items and choosing the mode is expected to tick chkEtiquetas
                ' by itself, without the test setting it.
                Assert.IsTrue(frm.chkEtiquetas.Checked)
                Assert.AreEqual(strEsperado, Filtro(frm))
            End Using
        Finally
            actLogin.ReloadEtiquetas()
        End Try
    End Sub

    <Test>
    Public Sub Etiquetas_MarcadaEDesmarcadaQuedanNoRexistro()
        Try
            Using frm = AbrirAcciones()
                Mostrar(frm, 0)
                Seleccionar(frm, "ejemplo-demo.com", "tienda-demo.es")
                frm.tcActions.SelectedTab = frm.tpEtiquetas
                frm.txCategorieNew.Text = "proba"
                frm.buCategorieAdd.PerformClick()
                ' A new LoginInfo for the same user reads the labels back from storage, so this
                ' shows the label was saved and not only held in the open form.
                CollectionAssert.AreEquivalent({"ejemplo-demo.com", "tienda-demo.es"}, New LoginInfo("demo", "demo").Etiquetas("proba"))
                Assert.IsTrue(frm.lvEtiquetas.Items.Cast(Of ListViewItem).Any(Function(it) it.Text = "proba"))

                Seleccionar(frm, "tienda-demo.es")
                ' lvCategorias items are looked up by their key, the label name. Unticking while
                ' only tienda-demo.es is selected is expected to remove just that domain from the
                ' label.
                frm.lvCategorias.Items("proba").Checked = False
                CollectionAssert.AreEqual({"ejemplo-demo.com"}, New LoginInfo("demo", "demo").Etiquetas("proba"))
            End Using
        Finally
            ' The label is stored as the option label_proba of user demo. Deleting it and
            ' reloading actLogin leaves later tests with the original labels, even when an
            ' assertion above fails.
            Utils2.DelOptionRegistry("demo", "label_proba", Nothing)
            actLogin.ReloadEtiquetas()
        End Try
    End Sub

    <Test>
    Public Sub InfoCurta_AmosaDNSContactoEOPagoDoDominio()
        Dim dns As String = Nothing, nome As String = Nothing, auto As String = Nothing
        Using frm As New frmInfoDominioShort
            LerDialogo(frm, Sub()
                                dns = frm.txDNS1.Text & " " & frm.txDNS2.Text
                                nome = frm.txFirstName.Text
                                auto = frm.lblAutoDom.Text
                            End Sub, Sub() frm.Show("ejemplo-demo.com"))
        End Using
        Assert.AreEqual("ns1.demo-dns.example ns2.demo-dns.example", dns)
        Assert.AreEqual("Lucía", nome)
        ' The payment label must show 4242 and never 5100, so the short info takes the payment
        ' tied to this domain and not another payment in the data.
        StringAssert.Contains("4242", auto)
        StringAssert.DoesNotContain("5100", auto)
    End Sub

    <Test>
    Public Sub InfoCompleta_AmosaOPagoDoDominio()
        Dim datos As New Dictionary(Of String, String)
        Using frm As New frmInfoDominio
            LerDialogo(frm, Sub()
                                For Each it As ListViewItem In frm.lvMore.Items
                                    ' Only the first row with a given name is kept; Dictionary.Add
                                    ' would throw if lvMore held a name twice.
                                    If Not datos.ContainsKey(it.Text) Then datos.Add(it.Text, it.SubItems(1).Text)
                                Next
                            End Sub, Sub() frm.Show("marca-demo.eu"))
        End Using
        Assert.AreEqual("Monedero de Demo", datos("alias"))
        Assert.AreEqual("eMonedero", datos("tipo"))
        Assert.AreEqual(".eu", datos("tipo_producto"))
    End Sub

    <Test>
    Public Sub Taboas_ListaAsFilasDunhaTaboa()
        Using frm As New frmTables
            frm.Show()
            frm.cbTablas.SelectedItem = "t4"
            SenMensaxes(AddressOf frm.buMostrarTabla.PerformClick)
            ' Table t4 is expected to hold five rows. The label text and the second column header
            ' ("nombre") are compared exactly.
            Assert.AreEqual(5, frm.lvResults.Items.Count)
            Assert.AreEqual("5 filas", frm.lblRows.Text)
            Assert.AreEqual("nombre", frm.lvResults.Columns(1).Text)
        End Using
    End Sub

    <Test>
    Public Sub Taboas_FiltroDeContactoPorEmail()
        Using frm As New frmTables
            frm.Show()
            frm.cbMostrar.SelectedIndex = 0
            ' The contact filter combos here are set with literal Spanish texts rather than
            ' Translates entries, so these texts must match the items of frmTables exactly.
            frm.cbContactoTipo.SelectedItem = "email del admin"
            frm.cbContactoFiltro.SelectedItem = "contiene"
            frm.txContacto.Text = "xoan@"
            frm.chkContacto.Checked = True
            SenMensaxes(AddressOf frm.buMostrar.PerformClick)
            CollectionAssert.AreEqual({"asociacion-demo.org"}, Dominios(frm.lvResults))
        End Using
    End Sub

    <Test>
    Public Sub Taboas_FiltroDeDNSPorTerminacion()
        Using frm As New frmTables
            frm.Show()
            frm.cbMostrar.SelectedIndex = 0
            frm.txDNS.Text = "dns1.hospedaxe.example"
            SenMensaxes(AddressOf frm.buMostrar.PerformClick)
            ' Only txDNS is set, so this checks that typing a DNS value ticks chkDNS by itself
            ' before the query runs.
            Assert.IsTrue(frm.chkDNS.Checked)
            CollectionAssert.AreEqual({"asociacion-demo.org"}, Dominios(frm.lvResults))
        End Using
    End Sub

    <Test>
    Public Sub Taboas_BotonDoTecnicoAbreOContactoTecnico()
        Dim nome As String = Nothing
        Using frm As New frmTables
            frm.Show()
            frm.cbMostrar.SelectedIndex = 0
            SenMensaxes(AddressOf frm.buMostrar.PerformClick)
            frm.lvResults.Items(0).Checked = True
            frm.tcActions.SelectedTab = frm.tpContacts
            ' NoDialogo gets the click that opens frmContact and a callback for the form. The
            ' callback reads the name and closes the form, and the expected name is the technical
            ' contact of the first row checked above.
            Entorno.NoDialogo(Of frmContact)(AddressOf frm.buContactTech.PerformClick, Sub(fc)
                                                                                          nome = fc.txFirstName.Text
                                                                                          fc.Close()
                                                                                      End Sub)
        End Using
        Assert.AreEqual("Martín", nome)
    End Sub

    <Test>
    Public Sub Taboas_AsignarDuasEtiquetasGardaOsDominiosEnAmbas()
        Try
            Using frm As New frmTables
                frm.Show()
                frm.cbMostrar.SelectedIndex = 0
                SenMensaxes(AddressOf frm.buMostrar.PerformClick)
                For Each it As ListViewItem In frm.lvResults.Items
                    it.Checked = {"ejemplo-demo.com", "tienda-demo.es"}.Contains(it.Text)
                Next
                frm.tcActions.SelectedTab = frm.tpEtiquetas
                For Each strEtiqueta As String In {"proba_a", "proba_b"}
                    frm.txCategorieNew.Text = strEtiqueta
                    frm.buCategorieAdd.PerformClick()
                Next
                ' Both labels are created first, while the two rows stay checked; the Execute
                ' click is expected to give both domains to every label added.
                frm.buExecuteEtiquetas.PerformClick()
            End Using
            ' Read through a fresh LoginInfo, so the assertions check the stored labels. The
            ' Finally block deletes both registry options and reloads actLogin even when an
            ' assertion fails.
            Dim l As New LoginInfo("demo", "demo")
            CollectionAssert.AreEquivalent({"ejemplo-demo.com", "tienda-demo.es"}, l.Etiquetas("proba_a"))
            CollectionAssert.AreEquivalent({"ejemplo-demo.com", "tienda-demo.es"}, l.Etiquetas("proba_b"))
        Finally
            Utils2.DelOptionRegistry("demo", "label_proba_a", Nothing)
            Utils2.DelOptionRegistry("demo", "label_proba_b", Nothing)
            actLogin.ReloadEtiquetas()
        End Try
    End Sub

    ''' <summary>Con 20 dominios ou máis os campos saen da fila do único que ten ese contacto.</summary>
    <Test>
    Public Sub Contacto_VinteDominiosCunSoContactoAmosanOSeu()
        Dim lDominios As New List(Of String)({"ejemplo-demo.com"})
        ' The 19 generated names make 1 + 19 = 20 domains, the threshold in the summary. Only
        ' ejemplo-demo.com has a billing contact, so its name, Carmen, must fill the form.
        For i As Integer = 1 To 19
            lDominios.Add("nada" & i & ".com")
        Next
        Dim nome As String = Nothing
        Using frm As New frmContact
            LerDialogo(frm, Sub() nome = frm.txFirstName.Text, Sub() frm.Show(Tasks.TipoAccion.ContactBilling, Nothing, lDominios))
        End Using
        Assert.AreEqual("Carmen", nome)
    End Sub

    ''' <summary>
    ''' 1011L is passed as a Long, so the numeric path of tipo_contacto is exercised. An estado code
    ''' with no translation is expected to come back as "(E)" followed by the raw code.
    ''' </summary>
    <TestCase("tipo_contacto", 1011L, "registrante,administrativo,facturación")>
    <TestCase("estado", "ACT", "Activo")>
    <TestCase("estado", "XYZ", "(E)XYZ")>
    <TestCase("autorenovacion", "N", "No")>
    Public Sub GetTranslatedValue_Casos(strColumna As String, oValor As Object, strEsperado As String)
        Assert.AreEqual(strEsperado, GetTranslatedValue(strColumna, oValor))
    End Sub

    <TestCase("2026-12-28", GetType(Comparers.DateComparer))>
    <TestCase("42", GetType(Comparers.NumericComparer))>
    <TestCase(".com", GetType(Comparers.StringComparer))>
    Public Sub SortListView_EscolleOComparadorPolaPrimeiraFila(strValor As String, tipo As Type)
        Using lv As New ListView
            lv.Columns.Add("a")
            lv.Columns.Add("b")
            lv.Items.Add("x").SubItems.Add(strValor)
            Dim ord As SortOrder = SortOrder.Ascending
            ' ord is passed by reference: the comparer is chosen from the first row's value in
            ' column 1, and ord flips from Ascending to Descending, as the last assertion checks.
            Utils.SortListView(lv, ord, 1, True)
            Assert.IsInstanceOf(tipo, lv.ListViewItemSorter)
            Assert.AreEqual(SortOrder.Descending, ord)
        End Using
    End Sub

    ''' <summary>Pechada a xanela de etiquetas mentres carga, a carga do fío remata sen erro.</summary>
    <Test>
    Public Sub Clasificacion_PecharMentresCargaNonFallaNoFio()
        Dim frm As New frmClasificacion
        frm.Show()
        frm.Close()
        Dim exFio As Exception = Nothing
        ' The method is called on a worker thread and any exception is kept in exFio. An exception
        ' left to escape a worker thread would not fail the NUnit test, and would end the test
        ' process instead. Exceptions from Invoke arrive wrapped in TargetInvocationException, but
        ' any failure still leaves exFio set.
        Dim th As New Threading.Thread(Sub()
                                           Try
                                               GetType(frmClasificacion).GetMethod("RefreshDomains", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
                                           Catch ex As Exception
                                               exFio = ex
                                           End Try
                                       End Sub)
        th.Start()
        Entorno.EsperarFio(th)
        Assert.IsNull(exFio)
    End Sub

End Class
