' Declares the SOAP client contract that pushes local sales data to a remote service.
' Table/comanda sales, delivery items and finalizadoras each go as one serialized string with
' organization, branch and service credentials. Other operations remove a finalizadora or a
' delivery item, and one looks up stock relationship descriptions. Every operation returns a
' string, and the contract does not fix the format of either the payloads or the results.
Namespace ServiceReferenceSelleRio
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceSelleRio.mister_chefSoap")>  _
    Public Interface mister_chefSoap
        
        ''' <summary>
        ''' vendaSerializada is opaque to this contract, so the caller's serialization must match
        ''' whatever the service parses.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/integraVendaSelleRioMesaComanda", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integraVendaSelleRioMesaComanda(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal vendaSerializada As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/integraVendaSelleRioItensDelivery", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integraVendaSelleRioItensDelivery(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal vendaSerializada As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/integraFinalizadorasCHEFItens", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integraFinalizadorasCHEFItens(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal usuarioWS As String, ByVal senhaWS As String, ByVal finalizadorasSerializadas As String) As String
        
        ''' <summary>
        ''' This delete and excluiItemDelivery send no usuarioWS or senhaWS, unlike the integra
        ''' operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/excluiFinalizadora", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function excluiFinalizadora(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal strPagamento As String) As String
        
        ''' <summary>
        ''' dataExclusaoLocal goes as a String, so its date format is a convention shared with the
        ''' service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/excluiItemDelivery", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function excluiItemDelivery(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal idPedido As Integer, ByVal item As Integer, ByVal sku As Integer, ByVal dataExclusaoLocal As String) As String
        
        ''' <summary>
        ''' idFilial is a String here but an Integer elsewhere in this contract. SkuAdicinal must
        ''' keep its spelling because XmlSerializer uses parameter names as element names.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaDescricaoRelacionamentoEstoquePrivate", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaDescricaoRelacionamentoEstoquePrivate(ByVal idOrganizacao As Integer, ByVal idFilial As String, ByVal SkuPrincipal As Integer, ByVal SkuAdicinal As Integer, ByVal SKUEstoque As Integer, ByVal UserWS As String, ByVal PassWS As String) As String
    End Interface
    
End Namespace
