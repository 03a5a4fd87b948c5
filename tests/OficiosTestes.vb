' The Ofício test reads the store's file, which the other tests' postbacks rewrite: run one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Namespace Correio.Testes

    ''' <summary>O editor de ofícios: os eventos para o anfitrião, Guardar como Ofício e Fechar.</summary>
    Public Class OficiosTestes

        <Fact>
        Public Sub FuncoesDoAnfitriaoLevantamEventosNoContexto()
            ' The context holds a quote so the test can show it reaches the script
            ' JavaScript-escaped, through PageContext, as ctx\"1.
            Dim html = New Pagina("/controlos/EditorOficios.aspx?contexto=" & Uri.EscapeDataString("ctx""1")).Html
            Assert.Contains("<script type=""text/javascript"" src=""/VWG/Eventos.js""></script>", html)
            For Each evento In {"GuardaTemplate", "message", "TextoTemp"}
                Assert.Contains("VWG.Events.CreateEvent(""ctx\""1"", """ & evento & """);", html)
            Next
            ' The count of exactly three expects one RaiseEvents call for each created event.
            Assert.Equal(3, Regex.Matches(html, "VWG\.Events\.RaiseEvents\(\);").Count)
        End Sub

        <Fact>
        Public Sub GuardarComoOficioGuardaOHtml()
            ' The GUID makes the text unique, so Single finds only this document among those
            ' earlier runs left in the file.
            Dim texto = "<p>Ofício n.º " & Guid.NewGuid().ToString("N") & "</p>"
            Dim antes = Date.Now.AddSeconds(-1)
            Dim pagina As New Pagina("/controlos/EditorOficios.aspx?contexto=editor1")
            pagina.Clicar("btGuardarMod", texto)
            ' The path climbs from the test binaries to src/App_Data. This works only when the
            ' running application uses that same source tree.
            Dim arquivo = XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/App_Data/Correio.xml"))
            Dim documento = arquivo.<Documento>.Single(Function(d) d.Value = texto)
            Assert.Equal("Ofício", documento.@Tipo)
            Assert.InRange(CDate(documento.Attribute("Data")), antes, Date.Now)
        End Sub

        <Fact>
        Public Sub FecharEntregaOTextoSemPostback()
            Dim html = New Pagina("/controlos/EditorOficios.aspx?contexto=editor1").Html
            ' Fechar's client handler returns false, so the click never posts back to the server.
            Assert.Contains("onclick=""TextoTemp(); return false;""", html)
        End Sub

    End Class

End Namespace
