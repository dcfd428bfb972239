' Declares the SOAP contract for product data used by the point of sale, plus a client class that
' calls it. The contract covers paged product listing, product load files for a register,
' requesting a new load, the NCM/IBPT table, the latest scale file, departments and stock
' integration. produtosSoapClient inherits WCF's ClientBase, which holds one channel per client
' instance. Each client method forwards its arguments to that channel, so serialization, transport
' and errors all come from WCF and the configured binding.
Option Strict On
Option Explicit On


Namespace ServiceReferenceProdutos
    
    ''' <summary>
    ''' ConfigurationName must match the contract name in the endpoint configuration, or the
    ''' parameterless and named constructors below cannot find their endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceProdutos.produtosSoap")>  _
    Public Interface produtosSoap
        
        ''' <summary>
        ''' Twelve positional values where Integers and strings alternate, so a misordered call can
        ''' still compile. Paging is controlled by the caller through pagina and contaRegistros.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaProdtoPdv", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaProdtoPdv(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal qtdRegistrosImportarCargaAutomatica As String, ByVal idSku As Integer, ByVal nomeEan As String, ByVal contaRegistros As Integer, ByVal pagina As Integer, ByVal retornaEmJson As Integer, ByVal ean As String) As String
        
        ''' <summary>
        ''' This operation and the next identify the load files by organization, branch and register
        ''' number, all as Integers.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/verificaArquivosDeCargarDeProdutosParaImportar", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function verificaArquivosDeCargarDeProdutosParaImportar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/retornaArquivoCargaProdutosParaAtualizar", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function retornaArquivoCargaProdutosParaAtualizar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer) As String
        
        ''' <summary>
        ''' Takes only the file identifier string, with no organization, branch or register, so that
        ''' string alone decides what the service acts on.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/deletaArquivoCargaProdutosAtualizado", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function deletaArquivoCargaProdutosAtualizado(ByVal arquivoExcluir As String) As String
        
        ''' <summary>
        ''' numeroCaixa is a String here but an Integer in the load-file operations above, so
        ''' callers must convert it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/solicitaCargaGeraCaixa", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function solicitaCargaGeraCaixa(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As String, ByVal usuarioWS As String, ByVal senhaWS As String) As String
        
        ''' <summary>
        ''' Compared with listaProdtoPdv, the order differs: the credentials come before
        ''' numeroCaixa, which is a String here. A call copied from listaProdtoPdv must be
        ''' reordered.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaProdtoPdvRestauranteTouch", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaProdtoPdvRestauranteTouch(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal numeroCaixa As String, ByVal qtdRegistrosImportarCargaAutomatica As String, ByVal idSku As Integer, ByVal contaRegistros As Integer, ByVal pagina As Integer) As String
        
        ''' <summary>
        ''' Takes no branch or register, so the table is requested per organization only.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaNCMTabelaIBPT", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaNCMTabelaIBPT(ByVal idOrganizacao As Integer, ByVal usuarioWS As String, ByVal senhaWS As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaUltimoArquivoBalancaGerado", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaUltimoArquivoBalancaGerado(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaDepartamentos", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaDepartamentos(ByVal idOrganizacao As Integer, ByVal filial As Integer, ByVal user As String, ByVal senha As String) As String
        
        ''' <summary>
        ''' Returns Object that the caller must cast. atualizaRetornoIntegracaoEstoque below sends
        ''' results back as JSON text and also returns Object.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaEstoqueItensParaIntegrar", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaEstoqueItensParaIntegrar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/atualizaRetornoIntegracaoEstoque", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function atualizaRetornoIntegracaoEstoque(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strItensJson As String, ByVal userWS As String, ByVal passWS As String) As Object
    End Interface
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these thin wrappers and land in the calling
    ''' code.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class produtosSoapClient
        Inherits System.ServiceModel.ClientBase(Of pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap)
        Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap
        
        ''' <summary>
        ''' Uses the single endpoint configured for this contract. ClientBase throws if there is no
        ''' such endpoint, or more than one, because it cannot choose.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the endpoint by its configured name, which is needed when several endpoints
        ''' share this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named endpoint's binding and behaviors but replaces its address with this
        ''' string, which must be a valid URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the previous constructor, but with a prebuilt EndpointAddress, which can also
        ''' carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file because the binding and address come from code, so timeouts
        ''' and message size limits come only from the given binding.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each method below makes a blocking remote call that opens the channel on first use. It
        ''' throws FaultException, CommunicationException or TimeoutException on failure. After a
        ''' communication failure the client is Faulted and cannot be reused, so it must be aborted
        ''' and replaced.
        ''' </summary>
        Public Function listaProdtoPdv(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal qtdRegistrosImportarCargaAutomatica As String, ByVal idSku As Integer, ByVal nomeEan As String, ByVal contaRegistros As Integer, ByVal pagina As Integer, ByVal retornaEmJson As Integer, ByVal ean As String) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.listaProdtoPdv
            Return MyBase.Channel.listaProdtoPdv(idOrganizacao, idFilial, numeroCaixa, usuarioWS, senhaWS, qtdRegistrosImportarCargaAutomatica, idSku, nomeEan, contaRegistros, pagina, retornaEmJson, ean)
        End Function
        
        Public Function verificaArquivosDeCargarDeProdutosParaImportar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.verificaArquivosDeCargarDeProdutosParaImportar
            Return MyBase.Channel.verificaArquivosDeCargarDeProdutosParaImportar(idOrganizacao, idFilial, numeroCaixa)
        End Function
        
        Public Function retornaArquivoCargaProdutosParaAtualizar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.retornaArquivoCargaProdutosParaAtualizar
            Return MyBase.Channel.retornaArquivoCargaProdutosParaAtualizar(idOrganizacao, idFilial, numeroCaixa)
        End Function
        
        Public Function deletaArquivoCargaProdutosAtualizado(ByVal arquivoExcluir As String) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.deletaArquivoCargaProdutosAtualizado
            Return MyBase.Channel.deletaArquivoCargaProdutosAtualizado(arquivoExcluir)
        End Function
        
        Public Function solicitaCargaGeraCaixa(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As String, ByVal usuarioWS As String, ByVal senhaWS As String) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.solicitaCargaGeraCaixa
            Return MyBase.Channel.solicitaCargaGeraCaixa(idOrganizacao, idFilial, numeroCaixa, usuarioWS, senhaWS)
        End Function
        
        Public Function listaProdtoPdvRestauranteTouch(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal numeroCaixa As String, ByVal qtdRegistrosImportarCargaAutomatica As String, ByVal idSku As Integer, ByVal contaRegistros As Integer, ByVal pagina As Integer) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.listaProdtoPdvRestauranteTouch
            Return MyBase.Channel.listaProdtoPdvRestauranteTouch(idOrganizacao, idFilial, usuarioWS, senhaWS, numeroCaixa, qtdRegistrosImportarCargaAutomatica, idSku, contaRegistros, pagina)
        End Function
        
        Public Function listaNCMTabelaIBPT(ByVal idOrganizacao As Integer, ByVal usuarioWS As String, ByVal senhaWS As String) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.listaNCMTabelaIBPT
            Return MyBase.Channel.listaNCMTabelaIBPT(idOrganizacao, usuarioWS, senhaWS)
        End Function
        
        Public Function listaUltimoArquivoBalancaGerado(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.listaUltimoArquivoBalancaGerado
            Return MyBase.Channel.listaUltimoArquivoBalancaGerado(idOrganizacao, idFilial, usuarioWS, senhaWS)
        End Function
        
        ''' <summary>
        ''' These parameters are named filial, user and senha, unlike the other operations, and the
        ''' wire element names follow them.
        ''' </summary>
        Public Function listaDepartamentos(ByVal idOrganizacao As Integer, ByVal filial As Integer, ByVal user As String, ByVal senha As String) As String Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.listaDepartamentos
            Return MyBase.Channel.listaDepartamentos(idOrganizacao, filial, user, senha)
        End Function
        
        Public Function listaEstoqueItensParaIntegrar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.listaEstoqueItensParaIntegrar
            Return MyBase.Channel.listaEstoqueItensParaIntegrar(idOrganizacao, idFilial, userWS, passWS)
        End Function
        
        ''' <summary>
        ''' strItensJson is passed through as given, so building valid JSON is up to the caller.
        ''' </summary>
        Public Function atualizaRetornoIntegracaoEstoque(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strItensJson As String, ByVal userWS As String, ByVal passWS As String) As Object Implements pdv_touch_restaurante.ServiceReferenceProdutos.produtosSoap.atualizaRetornoIntegracaoEstoque
            Return MyBase.Channel.atualizaRetornoIntegracaoEstoque(idOrganizacao, idFilial, strItensJson, userWS, passWS)
        End Function
    End Class
    
End Namespace
