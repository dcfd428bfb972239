' Declares the SOAP client contract for product and stock data. It provides paged product listings
' for a PDV register and for a touch restaurant variant. Three operations handle load files, named
' for checking for pending files, fetching one and deleting it, and the delete needs the file name
' obtained from the earlier calls. Other operations request a register load and list the NCM/IBPT
' table, the last scale file and departments. A stock pair lists items to integrate and then posts
' results back as JSON text. Most calls carry service credentials as plain parameters.
Namespace ServiceReferenceProdutos
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceProdutos.produtosSoap")>  _
    Public Interface produtosSoap
        
        ''' <summary>
        ''' Paging and filtering ride on plain parameters: pagina, contaRegistros, idSku, nomeEan
        ''' and ean. retornaEmJson is an Integer flag, and qtdRegistrosImportarCargaAutomatica is a
        ''' String even though its name suggests a count.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaProdtoPdv", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaProdtoPdv(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal qtdRegistrosImportarCargaAutomatica As String, ByVal idSku As Integer, ByVal nomeEan As String, ByVal contaRegistros As Integer, ByVal pagina As Integer, ByVal retornaEmJson As Integer, ByVal ean As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/verificaArquivosDeCargarDeProdutosParaImportar", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function verificaArquivosDeCargarDeProdutosParaImportar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer) As String
        
        ''' <summary>
        ''' Takes the same organization, branch and register as the check call, so it selects files
        ''' on the same key.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/retornaArquivoCargaProdutosParaAtualizar", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function retornaArquivoCargaProdutosParaAtualizar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As Integer) As String
        
        ''' <summary>
        ''' Unlike its siblings, this call carries no organization, branch or register, so the file
        ''' name passed in is the only thing that identifies what to delete.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/deletaArquivoCargaProdutosAtualizado", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function deletaArquivoCargaProdutosAtualizado(ByVal arquivoExcluir As String) As String
        
        ''' <summary>
        ''' numeroCaixa is a String here, while listaProdtoPdv and the load-file calls take an
        ''' Integer, so callers must convert it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/solicitaCargaGeraCaixa", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function solicitaCargaGeraCaixa(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal numeroCaixa As String, ByVal usuarioWS As String, ByVal senhaWS As String) As String
        
        ''' <summary>
        ''' Uses the same paging parameters as listaProdtoPdv but has no nomeEan, ean or
        ''' retornaEmJson, and its numeroCaixa is a String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaProdtoPdvRestauranteTouch", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaProdtoPdvRestauranteTouch(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal numeroCaixa As String, ByVal qtdRegistrosImportarCargaAutomatica As String, ByVal idSku As Integer, ByVal contaRegistros As Integer, ByVal pagina As Integer) As String
        
        ''' <summary>
        ''' Sends only the organization and credentials, with no branch, so the result is keyed by
        ''' organization alone.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaNCMTabelaIBPT", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaNCMTabelaIBPT(ByVal idOrganizacao As Integer, ByVal usuarioWS As String, ByVal senhaWS As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaUltimoArquivoBalancaGerado", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaUltimoArquivoBalancaGerado(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String) As String
        
        ''' <summary>
        ''' XmlSerializer turns parameter names into request element names, so filial, user and
        ''' senha must keep these exact names even though other operations use idFilial, usuarioWS
        ''' and senhaWS.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaDepartamentos", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaDepartamentos(ByVal idOrganizacao As Integer, ByVal filial As Integer, ByVal user As String, ByVal senha As String) As String
        
        ''' <summary>
        ''' Returns Object, like the stock update below, so callers must check the runtime type of
        ''' the result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaEstoqueItensParaIntegrar", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaEstoqueItensParaIntegrar(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        ''' <summary>
        ''' strItensJson carries the items as JSON text inside the SOAP body, and the service, not
        ''' this contract, sets its shape.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/atualizaRetornoIntegracaoEstoque", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function atualizaRetornoIntegracaoEstoque(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strItensJson As String, ByVal userWS As String, ByVal passWS As String) As Object
    End Interface
    
End Namespace
