Namespace ASP

    ''' <summary>A aplicação Correio: a classe do Global.asax pré-compilado.</summary>
    Public Class global_asax
        Inherits HttpApplication
    End Class

End Namespace
