Namespace Correio.Testes

    ''' <summary>O editor de modelos: abrir, verificar o nome, Gravar e Duplicar. Cada teste usa nomes seus.</summary>
    Public Class ModelosTestes
        Private Const Editor As String = "/controlos/EditorModelos.aspx"

        ''' <summary>
        ''' The unique name keeps tests apart: they all read and write the same Correio.xml, and
        ''' each model name can be held by only one model.
        ''' </summary>
        Private Shared Function NomeNovo() As String
            Return "Modelo " & Guid.NewGuid().ToString("N")
        End Function

        ''' <summary>
        ''' The name is URI-escaped because it goes into the query string that Page_Load reads.
        ''' </summary>
        Private Shared Function Abrir(nome As String) As Pagina
            Return New Pagina(Editor & "?modelo=" & Uri.EscapeDataString(nome))
        End Function

        ''' <summary>
        ''' A freshly loaded page has no NomeCarregado, so clicking Gravar saves a new model. The
        ''' subject "Assunto de " &amp; nome is what later assertions expect.
        ''' </summary>
        Private Shared Function Criar(nome As String, texto As String) As Pagina
            Dim pagina As New Pagina(Editor)
            pagina.Clicar("btGuardar", texto, "txt_nomeTemplate", nome, "txt_assuntoTemplate", "Assunto de " & nome)
            Return pagina
        End Function

        ''' <summary>
        ''' RadEditor1 is the editor's hidden field, which holds the HTML URI-escaped. It is decoded
        ''' before comparing. A name with no model leaves all three fields empty, so the expected
        ''' values are "".
        ''' </summary>
        Private Shared Sub AssertModelo(pagina As Pagina, nome As String, assunto As String, texto As String)
            Assert.Equal(nome, pagina.Campo("txt_nomeTemplate"))
            Assert.Equal(assunto, pagina.Campo("txt_assuntoTemplate"))
            Assert.Equal(texto, Uri.UnescapeDataString(pagina.Campo("RadEditor1")))
        End Sub

        <Fact>
        Public Sub GravarCriaOModeloQueAbreComModelo()
            Dim nome = NomeNovo()
            ' An empty error field means ErroNome accepted the name and the model was written.
            Assert.Equal("", Criar(nome, "<p>Exmo. <b>Senhor</b></p>").Campo("txt_errosAlteracaoDados"))
            AssertModelo(Abrir(nome), nome, "Assunto de " & nome, "<p>Exmo. <b>Senhor</b></p>")
        End Sub

        <Fact>
        Public Sub GravarModeloAbertoGravaPorCimaERenomeia()
            Dim nome = NomeNovo(), novoNome = NomeNovo()
            Criar(nome, "<p>antes</p>")
            Dim pagina = Abrir(nome)
            ' The page keeps NomeCarregado in ViewState, so this postback replaces the model under
            ' the same name. It does not add a second one.
            pagina.Clicar("btGuardar", "<p>depois</p>", "txt_assuntoTemplate", "Outro assunto")
            AssertModelo(Abrir(nome), nome, "Outro assunto", "<p>depois</p>")
            pagina.Clicar("btGuardar", "<p>renomeado</p>", "txt_nomeTemplate", novoNome)
            AssertModelo(Abrir(novoNome), novoNome, "Outro assunto", "<p>renomeado</p>")
            AssertModelo(Abrir(nome), "", "", "")
        End Sub

        <Fact>
        Public Sub VerificacaoDoNomeEGravarComNomeDeOutroModelo()
            Dim nome = NomeNovo(), outro = NomeNovo()
            Criar(outro, "<p>outro</p>")
            Dim pagina = Criar(nome, "<p>este</p>")
            ' Checking the page's own name passes, because ErroNome skips the clash test when the
            ' written name equals NomeCarregado.
            pagina.Clicar("DisparaVerificacaoNome", "<p>este</p>")
            Assert.Equal("", pagina.Campo("txt_errosAlteracaoDados"))
            ' NomeEscrito trims the text, so a single space counts as an empty name.
            pagina.Clicar("DisparaVerificacaoNome", "<p>este</p>", "txt_nomeTemplate", " ")
            Assert.Equal("Indique o nome do modelo.", pagina.Campo("txt_errosAlteracaoDados"))
            pagina.Clicar("DisparaVerificacaoNome", "<p>este</p>", "txt_nomeTemplate", outro)
            Assert.Equal("Já existe um modelo com o nome """ & outro & """.", pagina.Campo("txt_errosAlteracaoDados"))
            pagina.Clicar("btGuardar", "<p>mudado</p>", "txt_nomeTemplate", outro)
            Assert.Equal("Já existe um modelo com o nome """ & outro & """.", pagina.Campo("txt_errosAlteracaoDados"))
            AssertModelo(Abrir(outro), outro, "Assunto de " & outro, "<p>outro</p>")
            AssertModelo(Abrir(nome), nome, "Assunto de " & nome, "<p>este</p>")
        End Sub

        <Fact>
        Public Sub DuplicarGravaUmaCopiaQueAPaginaPassaAEditar()
            Dim nome = NomeNovo(), copia = NomeNovo()
            Criar(nome, "<p>original</p>")
            Dim pagina = Abrir(nome)
            ' Duplicar passes Nothing as the previous name, so nothing is removed and the copy is
            ' added. The subject comes from the posted field, so the copy keeps the original's
            ' subject.
            pagina.Clicar("btDuplicar", "<p>copiado</p>", "txt_nomeTemplate", copia)
            AssertModelo(Abrir(copia), copia, "Assunto de " & nome, "<p>copiado</p>")
            ' After duplicating, NomeCarregado is the copy's name, so Gravar overwrites the copy
            ' and leaves the original as it was.
            pagina.Clicar("btGuardar", "<p>copia mudada</p>")
            AssertModelo(Abrir(copia), copia, "Assunto de " & nome, "<p>copia mudada</p>")
            AssertModelo(Abrir(nome), nome, "Assunto de " & nome, "<p>original</p>")
        End Sub

        <Fact>
        Public Sub DuplicarRecusaONomeDoModeloAberto()
            Dim nome = NomeNovo()
            Criar(nome, "<p>original</p>")
            Dim pagina = Abrir(nome)
            ' With Nothing as the previous name, the unchanged name differs from it. The lookup
            ' then finds the open model itself and refuses.
            pagina.Clicar("btDuplicar", "<p>copiado</p>")
            Assert.Equal("Já existe um modelo com o nome """ & nome & """.", pagina.Campo("txt_errosAlteracaoDados"))
            AssertModelo(Abrir(nome), nome, "Assunto de " & nome, "<p>original</p>")
        End Sub

    End Class

End Namespace
