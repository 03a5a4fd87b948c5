Namespace Correio

    ''' <summary>O editor de modelos: nome, assunto e texto de cada modelo.</summary>
    Public Class EditorModelos
        Inherits Page

        Protected WithEvents form1 As HtmlForm
        Protected WithEvents Label1 As Label
        Protected WithEvents Label2 As Label
        Protected WithEvents txt_nomeTemplate As TextBox
        Protected WithEvents txt_assuntoTemplate As TextBox
        Protected WithEvents txt_errosAlteracaoDados As TextBox
        Protected WithEvents btDuplicar As Button
        Protected WithEvents btGuardar As Button
        Protected WithEvents DisparaVerificacaoNome As Button
        Protected WithEvents RadScriptManager1 As Telerik.Web.UI.RadScriptManager
        Protected WithEvents RadEditor1 As Telerik.Web.UI.RadEditor

        ''' <summary>O URL da raiz da aplicação, sem barra final.</summary>
        Protected ReadOnly Property RootPath As String
            Get
                Return Request.ApplicationPath.TrimEnd("/"c)
            End Get
        End Property

        ''' <summary>O nome do modelo que a página edita: o que abriu ou gravou; Nothing num modelo novo.</summary>
        Private Property NomeCarregado As String
            Get
                Return CStr(ViewState("NomeCarregado"))
            End Get
            Set(value As String)
                ViewState("NomeCarregado") = value
            End Set
        End Property

        Private ReadOnly Property NomeEscrito As String
            Get
                Return txt_nomeTemplate.Text.Trim()
            End Get
        End Property

        Private Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            If IsPostBack Then Return
            Dim modelo = Arquivo.LerModelo(Request.QueryString("modelo"))
            If modelo Is Nothing Then Return
            NomeCarregado = modelo.@Nome
            txt_nomeTemplate.Text = modelo.@Nome
            txt_assuntoTemplate.Text = modelo.@Assunto
            RadEditor1.Content = modelo.Value
        End Sub

        ''' <summary>
        ''' O erro do nome escrito: vazio, ou já de um modelo que não é o modelo nomeProprio;
        ''' Nothing quando o nome serve.
        ''' </summary>
        Private Function ErroNome(nomeProprio As String) As String
            If NomeEscrito = "" Then Return "Indique o nome do modelo."
            If NomeEscrito <> nomeProprio AndAlso Arquivo.LerModelo(NomeEscrito) IsNot Nothing Then
                Return "Já existe um modelo com o nome """ & NomeEscrito & """."
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Com o nome verificado, grava o modelo no lugar do modelo nomeAnterior (Nothing: um
        ''' modelo novo); a página passa a editar o modelo gravado.
        ''' </summary>
        Private Sub Gravar(nomeAnterior As String)
            txt_errosAlteracaoDados.Text = ErroNome(nomeAnterior)
            If txt_errosAlteracaoDados.Text <> "" Then Return
            Arquivo.GravarModelo(nomeAnterior, NomeEscrito, txt_assuntoTemplate.Text, RadEditor1.Content)
            NomeCarregado = NomeEscrito
        End Sub

        Private Sub DisparaVerificacaoNome_Click(sender As Object, e As EventArgs) Handles DisparaVerificacaoNome.Click
            txt_errosAlteracaoDados.Text = ErroNome(NomeCarregado)
        End Sub

        Private Sub btGuardar_Click(sender As Object, e As EventArgs) Handles btGuardar.Click
            Gravar(NomeCarregado)
        End Sub

        Private Sub btDuplicar_Click(sender As Object, e As EventArgs) Handles btDuplicar.Click
            Gravar(Nothing)
        End Sub

    End Class

End Namespace
