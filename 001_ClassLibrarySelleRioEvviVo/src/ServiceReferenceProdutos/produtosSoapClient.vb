' WCF client for the produtosSoap contract. It covers product loads, product-load files, the IBPT
' NCM table, the last scale file, departments, and stock integration. Each operation passes its
' arguments unchanged to ClientBase's Channel and returns the reply as is. Most replies are
' String; the two stock operations return Object. TabelaIBPT.importaTabelaIBPTWS depends on
' listaNCMTabelaIBPT: it parses that reply as a JSON list of TabelaIBPT.
Option Strict On
Option Explicit On


Namespace ServiceReferenceProdutos
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class produtosSoapClient
        Inherits System.ServiceModel.ClientBase(Of ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap)
        Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap
        
        ''' <summary>
        ''' Uses the single configured endpoint for the produtosSoap contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Twelve arguments, sent in the order the contract declares. numeroCaixa is an Integer
        ''' here but a String in solicitaCargaGeraCaixa and listaProdtoPdvRestauranteTouch, so
        ''' callers convert it differently per method.
        ''' </summary>
        Public Function listaProdtoPdv(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal qtdRegistrosImportarCargaAutomatica As String, ByVal idSku As Integer, ByVal nomeEan As String, ByVal contaRegistros As Integer, ByVal pagina As Integer, ByVal retornaEmJson As Integer, ByVal ean As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.listaProdtoPdv
            Return MyBase.Channel.listaProdtoPdv(idOrganizacao, idFilial, numeroCaixa, usuarioWS, senhaWS, qtdRegistrosImportarCargaAutomatica, idSku, nomeEan, contaRegistros, pagina, retornaEmJson, ean)
        End Function
        
        ''' <summary>
        ''' Takes only the organization, filial and numeroCaixa ids, without the WS user and
        ''' password that the list calls send.
        ''' </summary>
        Public Function verificaArquivosDeCargarDeProdutosParaImportar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.verificaArquivosDeCargarDeProdutosParaImportar
            Return MyBase.Channel.verificaArquivosDeCargarDeProdutosParaImportar(idOrganizacao, idFilial, numeroCaixa)
        End Function
        
        Public Function retornaArquivoCargaProdutosParaAtualizar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.retornaArquivoCargaProdutosParaAtualizar
            Return MyBase.Channel.retornaArquivoCargaProdutosParaAtualizar(idOrganizacao, idFilial, numeroCaixa)
        End Function
        
        ''' <summary>
        ''' Takes nothing but a file name, so no organization, filial or credentials go with this
        ''' call.
        ''' </summary>
        Public Function deletaArquivoCargaProdutosAtualizado(ByVal arquivoExcluir As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.deletaArquivoCargaProdutosAtualizado
            Return MyBase.Channel.deletaArquivoCargaProdutosAtualizado(arquivoExcluir)
        End Function
        
        ''' <summary>
        ''' numeroCaixa is a String in this operation.
        ''' </summary>
        Public Function solicitaCargaGeraCaixa(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As String, ByVal usuarioWS As String, ByVal senhaWS As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.solicitaCargaGeraCaixa
            Return MyBase.Channel.solicitaCargaGeraCaixa(idOrganizacao, idFilial, numeroCaixa, usuarioWS, senhaWS)
        End Function
        
        ''' <summary>
        ''' Argument order differs from listaProdtoPdv: credentials come before numeroCaixa here.
        ''' Positional calls copied from one method to the other would send values in the wrong
        ''' slots.
        ''' </summary>
        Public Function listaProdtoPdvRestauranteTouch(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal numeroCaixa As String, ByVal qtdRegistrosImportarCargaAutomatica As String, ByVal idSku As Integer, ByVal contaRegistros As Integer, ByVal pagina As Integer) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.listaProdtoPdvRestauranteTouch
            Return MyBase.Channel.listaProdtoPdvRestauranteTouch(idOrganizacao, idFilial, usuarioWS, senhaWS, numeroCaixa, qtdRegistrosImportarCargaAutomatica, idSku, contaRegistros, pagina)
        End Function
        
        ''' <summary>
        ''' The reply must stay a JSON array whose property names match TabelaIBPT.
        ''' importaTabelaIBPTWS deserializes it directly into List(Of TabelaIBPT).
        ''' </summary>
        Public Function listaNCMTabelaIBPT(ByVal idOrganizacao As Integer, ByVal usuarioWS As String, ByVal senhaWS As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.listaNCMTabelaIBPT
            Return MyBase.Channel.listaNCMTabelaIBPT(idOrganizacao, usuarioWS, senhaWS)
        End Function
        
        Public Function listaUltimoArquivoBalancaGerado(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.listaUltimoArquivoBalancaGerado
            Return MyBase.Channel.listaUltimoArquivoBalancaGerado(idOrganizacao, idFilial, usuarioWS, senhaWS)
        End Function
        
        ''' <summary>
        ''' The parameter names differ from the other operations (filial, user, senha), but the
        ''' values still go organization, filial, user, password.
        ''' </summary>
        Public Function listaDepartamentos(ByVal idOrganizacao As Integer, ByVal filial As Integer, ByVal user As String, ByVal senha As String) As String Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.listaDepartamentos
            Return MyBase.Channel.listaDepartamentos(idOrganizacao, filial, user, senha)
        End Function
        
        ''' <summary>
        ''' Returns Object, so callers convert the reply themselves.
        ''' </summary>
        Public Function listaEstoqueItensParaIntegrar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.listaEstoqueItensParaIntegrar
            Return MyBase.Channel.listaEstoqueItensParaIntegrar(idOrganizacao, idFilial, userWS, passWS)
        End Function
        
        ''' <summary>
        ''' strItensJson is JSON text prepared by the caller and passed through unchanged.
        ''' </summary>
        Public Function atualizaRetornoIntegracaoEstoque(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strItensJson As String, ByVal userWS As String, ByVal passWS As String) As Object Implements ClassLibrarySelleRioEvviVo.ServiceReferenceProdutos.produtosSoap.atualizaRetornoIntegracaoEstoque
            Return MyBase.Channel.atualizaRetornoIntegracaoEstoque(idOrganizacao, idFilial, strItensJson, userWS, passWS)
        End Function
    End Class
End Namespace
