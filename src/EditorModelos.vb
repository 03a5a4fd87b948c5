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

    End Class

End Namespace
