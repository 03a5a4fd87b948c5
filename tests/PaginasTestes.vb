Namespace Correio.Testes

    ''' <summary>As duas páginas abrem na aplicação em execução, com os seus controlos.</summary>
    Public Class PaginasTestes

        <Fact>
        Public Sub EditorOficiosAbreComEditorEBotoes()
            Dim html = New Pagina("/controlos/EditorOficios.aspx?contexto=editor1").Html
            Assert.Contains("id=""RadEditor1""", html)
            ' Toolbar buttons come from the ToolsFile tool elements and from Tools. Each label is
            ' the tool's text, or its name when the text is missing.
            Assert.Contains("<button type=""button"" data-comando=""Bold"">Negrito</button>", html)
            Assert.Contains("<button type=""button"" data-comando=""Guardaroficio"">Guardar como modelo</button>", html)
            ' data-css is ContentAreaCssFile passed through ResolveUrl, so a ~/ path appears
            ' rooted at the application.
            Assert.Contains("data-css=""/Resources/RadEditor_Settings/EstiloPorDefeitoEditor.css""", html)
            ' The leading and trailing spaces inside these values must match the button texts
            ' exactly.
            Assert.Contains("value="" Guardar como Ofício""", html)
            Assert.Contains("value="" Guardar como Fax""", html)
            Assert.Contains("value=""Fechar """, html)
            Assert.Contains("</html>", html)
        End Sub

        <Fact>
        Public Sub EditorModelosAbreComCamposEBotoes()
            Dim html = New Pagina("/controlos/EditorModelos.aspx").Html
            Assert.Contains("Nome do modelo:", html)
            Assert.Contains("id=""txt_nomeTemplate""", html)
            Assert.Contains("Assunto:", html)
            Assert.Contains("value=""Duplicar""", html)
            Assert.Contains("value=""Gravar""", html)
            Assert.Contains("id=""RadEditor1""", html)
        End Sub

        <Fact>
        Public Sub EditorDevolveOHtmlDepoisDoPostback()
            Dim pagina As New Pagina("/controlos/EditorModelos.aspx")
            ' Clicar escapes this HTML, LoadPostData unescapes it into Content, and Render escapes
            ' it again. The raw "<" and "&amp;" must therefore come back unchanged after decoding.
            pagina.Clicar("DisparaVerificacaoNome", "<p>Caro <b>senhor</b> &amp; 1 < 2</p>")
            Assert.Equal("<p>Caro <b>senhor</b> &amp; 1 < 2</p>", Uri.UnescapeDataString(pagina.Campo("RadEditor1")))
        End Sub

    End Class

End Namespace
