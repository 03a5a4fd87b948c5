Namespace Correio.Testes

    ''' <summary>
    ''' Uma página da aplicação em execução (CORREIO_URL), aberta e submetida como o browser o faz:
    ''' com os campos da própria página e o HTML do editor codificado como o editor o envia.
    ''' </summary>
    Public Class Pagina
        Private ReadOnly url As String
        Public Property Html As String

        Public Sub New(caminho As String)
            url = If(Environment.GetEnvironmentVariable("CORREIO_URL"), "http://127.0.0.1:8080") & caminho
            Html = Cliente().DownloadString(url)
        End Sub

        Private Shared Function Cliente() As WebClient
            Return New WebClient With {.Encoding = Encoding.UTF8}
        End Function

        ''' <summary>Os campos (input) da página: tipo, nome e valor.</summary>
        Private Function Entradas() As IEnumerable(Of String())
            Return From entrada As Match In Regex.Matches(Html, "<input [^>]*>")
                   Select (From atributo In {"type", "name", "value"}
                           Select WebUtility.HtmlDecode(Regex.Match(entrada.Value, "\s" & atributo & "=""([^""]*)""").Groups(1).Value)).ToArray()
        End Function

        ''' <summary>O valor do campo com este nome, ou Nothing quando a página não o tem.</summary>
        Public Function Campo(nome As String) As String
            Return Entradas().Where(Function(entrada) entrada(1) = nome).Select(Function(entrada) entrada(2)).FirstOrDefault()
        End Function

        ''' <summary>
        ''' Clica no botão: submete os campos da página, com o HTML do editor e os pares
        ''' (nome, valor) dados no lugar dos da página.
        ''' </summary>
        Public Sub Clicar(botao As String, editor As String, ParamArray valores() As String)
            Dim dados As New NameValueCollection()
            For Each entrada In Entradas().Where(Function(e) e(0) <> "submit")
                dados(entrada(1)) = entrada(2)
            Next
            For i = 0 To valores.Length - 1 Step 2
                dados(valores(i)) = valores(i + 1)
            Next
            dados("RadEditor1") = Uri.EscapeDataString(editor)
            dados(botao) = Campo(botao)
            Html = Encoding.UTF8.GetString(Cliente().UploadValues(url, dados))
        End Sub
    End Class

End Namespace
