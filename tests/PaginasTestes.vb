Namespace Correio.Testes

    ''' <summary>As duas páginas abrem na aplicação em execução, com os seus controlos.</summary>
    Public Class PaginasTestes

        <Fact>
        Public Sub EditorOficiosAbreComEditorEBotoes()
            Dim html = New Pagina("/controlos/EditorOficios.aspx?contexto=editor1").Html
            Assert.Contains("id=""RadEditor1""", html)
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

    End Class

End Namespace
