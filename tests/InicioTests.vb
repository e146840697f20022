Imports solviLia

''' <summary>
''' Traballos do menú Archivo e Herramientas contra o servizo substituto.
''' </summary>
<NonParallelizable>
Public Class InicioTests

    <Test>
    Public Sub Login_AceptadoDeixaOLoginCoasTaboas()
        Dim login As LoginInfo = Entorno.Conectar(False)
        Assert.IsNotNull(login)
        Assert.AreEqual("demo", login.Login)
        Assert.IsTrue(login.Tables.ContainsKey("t1"))
        Assert.IsTrue(login.Tables("t1").Columns.Count > 0)
    End Sub

    <Test>
    Public Sub Login_ContrasinalMaloRexeitado()
        Assert.IsNull(XmlRpc.XmlRpc.DoLogin("demo", "mala"))
    End Sub

    <Test>
    Public Sub ActualizarBD_EnchaAsTaboasLocaisEGardaAData()
        Entorno.Conectar()
        Assert.AreEqual(6, Entorno.Filas("SELECT * FROM {0}t1 AS t").Rows.Count)
        Assert.AreEqual(5, Entorno.Filas("SELECT * FROM {0}t4 AS t").Rows.Count)
        Assert.AreNotEqual(Date.MinValue, New LoginInfo("demo", "demo").LastUpdate)
    End Sub

End Class
