Namespace Correio

    ''' <summary>
    ''' O arquivo do Correio: os modelos (Nome, Assunto, Texto) e os documentos (Tipo, Texto,
    ''' Data), num ficheiro XML em App_Data, criado na primeira gravação. Lê e grava um de cada vez.
    ''' </summary>
    Public NotInheritable Class Arquivo
        Private Shared ReadOnly bloqueio As New Object()

        Private Shared ReadOnly Property Caminho As String
            Get
                Return Hosting.HostingEnvironment.MapPath("~/App_Data/Correio.xml")
            End Get
        End Property

        Private Shared Function Ler() As XElement
            SyncLock bloqueio
                Return If(IO.File.Exists(Caminho), XElement.Load(Caminho), <Correio/>)
            End SyncLock
        End Function

        Private Shared Sub Gravar(alteracao As Action(Of XElement))
            SyncLock bloqueio
                Dim raiz = Ler()
                alteracao(raiz)
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Caminho))
                raiz.Save(Caminho)
            End SyncLock
        End Sub

        ''' <summary>O modelo com este nome (atributos Nome e Assunto, o texto no valor), ou Nothing.</summary>
        Public Shared Function LerModelo(nome As String) As XElement
            Return Ler().<Modelo>.FirstOrDefault(Function(modelo) modelo.@Nome = nome)
        End Function

        ''' <summary>Grava o modelo no lugar do modelo nomeAnterior, ou como novo quando não há esse.</summary>
        Public Shared Sub GravarModelo(nomeAnterior As String, nome As String, assunto As String, texto As String)
            Gravar(Sub(raiz)
                       raiz.<Modelo>.Where(Function(modelo) modelo.@Nome = nomeAnterior).Remove()
                       raiz.Add(<Modelo Nome=<%= nome %> Assunto=<%= assunto %>><%= texto %></Modelo>)
                   End Sub)
        End Sub

        ''' <summary>Guarda o texto como um documento do tipo dado (Ofício ou Fax), com a data de agora.</summary>
        Public Shared Sub GuardarDocumento(tipo As String, texto As String)
            Gravar(Sub(raiz) raiz.Add(<Documento Tipo=<%= tipo %> Data=<%= Date.Now %>><%= texto %></Documento>))
        End Sub

    End Class

End Namespace
