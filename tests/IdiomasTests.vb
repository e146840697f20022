Imports solviLia
Imports solviLia.My.Resources

''' <summary>
''' Idiomas de Opciones: os textos saen dos recursos da cultura de interface elixida.
''' </summary>
<NonParallelizable>
Public Class IdiomasTests

    ''' <summary>
    ''' English pon en-US e Castellano es-ES (frmOptions.cbIdioma); as mensaxes (Translates) e os
    ''' menús de MDIMain (os recursos que volve aplicar Utils.SetUICulture) seguen esa cultura.
    ''' </summary>
    <Test>
    Public Sub Ingles_MensaxesEMenusEnInglesEVoltaAoCastelan()
        Dim ciAntes As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Dim rso As New System.ComponentModel.ComponentResourceManager(GetType(MDIMain))
        Try
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
            Assert.AreEqual("No pending actions", Translates.No_hay_acciones_pendientes)
            Assert.AreEqual("&Tools", rso.GetString("tsmiTools.Text"))
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("es-ES")
            Assert.AreEqual("No hay acciones pendientes", Translates.No_hay_acciones_pendientes)
            Assert.AreEqual("&Herramientas", rso.GetString("tsmiTools.Text"))
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = ciAntes
        End Try
    End Sub

End Class
