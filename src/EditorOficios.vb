Namespace Correio

    ''' <summary>
    ''' O editor de ofícios e faxes, aberto pelo anfitrião Visual WebGui com ?contexto=&lt;id&gt;.
    ''' </summary>
    Public Class EditorOficios
        Inherits Page

        Protected WithEvents form1 As HtmlForm
        Protected WithEvents RadScriptManager1 As Telerik.Web.UI.RadScriptManager
        Protected WithEvents RadEditor1 As Telerik.Web.UI.RadEditor
        Protected WithEvents Panel1 As Panel
        Protected WithEvents btGuardarMod As Button
        Protected WithEvents btGuardarMod0 As Button
        Protected WithEvents btGuardarMod1 As Button

        ''' <summary>O URL da raiz da aplicação, sem barra final.</summary>
        Protected ReadOnly Property RootPath As String
            Get
                Return Request.ApplicationPath.TrimEnd("/"c)
            End Get
        End Property

        ''' <summary>O contexto do anfitrião; o seu ID vai dentro de strings JavaScript.</summary>
        Protected ReadOnly Property PageContext As ContextoPagina
            Get
                Return New ContextoPagina With {.ID = HttpUtility.JavaScriptStringEncode(Request.QueryString("contexto"))}
            End Get
        End Property

        ''' <summary>O contexto em que o anfitrião recebe os eventos do editor.</summary>
        Public Class ContextoPagina
            Public Property ID As String
        End Class

        ''' <summary>"Fechar" não volta ao servidor: entrega o texto ao anfitrião, que fecha o editor.</summary>
        Private Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            btGuardarMod1.OnClientClick = "TextoTemp(); return false;"
        End Sub

        Private Sub btGuardarMod_Click(sender As Object, e As EventArgs) Handles btGuardarMod.Click
            Arquivo.GuardarDocumento("Ofício", RadEditor1.Content)
        End Sub

        Private Sub btGuardarMod0_Click(sender As Object, e As EventArgs) Handles btGuardarMod0.Click
            Arquivo.GuardarDocumento("Fax", RadEditor1.Content)
        End Sub

    End Class

End Namespace
