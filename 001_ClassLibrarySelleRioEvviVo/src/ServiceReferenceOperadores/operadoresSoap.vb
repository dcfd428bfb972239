' Declares the SOAP client contract for operator-related calls. These calls post an opening or
' closing record packed in one string and insert a sangria record with amount, notes, date and
' origin machine data. They also list operators and sellers and trigger enviaSATContador for a
' month. Each call carries its own organization, branch or credentials, so no state is shared
' between calls.
Namespace ServiceReferenceOperadores
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReferenceOperadores.operadoresSoap")>  _
    Public Interface operadoresSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/integraAberturaFechamentoOperador", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integraAberturaFechamentoOperador(ByVal strAB As String, ByVal idOganizacao As Integer, ByVal idFilial As Integer) As Integer
        
        ''' <summary>
        ''' dataSangria travels as a String, so its date format is a convention shared with the
        ''' service and nothing here checks it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/insereSangria", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function insereSangria(ByVal idSangriaLocal As Integer, ByVal idAberturaFechamento As Integer, ByVal idOperador As Integer, ByVal valorSangria As Decimal, ByVal Obs As String, ByVal dataSangria As String, ByVal idFilial As Integer, ByVal idOrganizacao As Integer, ByVal idEcf As Integer, ByVal numeroCaixa As Integer, ByVal pcOrigem As String, ByVal ipOrigem As String, ByVal macAdress As String) As Integer
        
        ''' <summary>
        ''' Declared As Object, the result is whatever XmlSerializer builds from the reply, and
        ''' callers must check its runtime type before using it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaOperadores", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaOperadores(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/listaVendedores", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function listaVendedores(ByVal idOrganizacao As Integer, ByVal idFilial As Integer, ByVal userWS As String, ByVal passWS As String) As Object
        
        ''' <summary>
        ''' It is a Sub, but it is not marked one-way, so the call still waits for the service reply
        ''' and can raise a fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/enviaSATContador", ReplyAction:="*")>  _
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub enviaSATContador(ByVal mesEnvia As Integer)
    End Interface
    
End Namespace
