' Declares the client-side WCF contract for a token service: getToken sends one string argument
' and returns a string, and four parameterless operations report version parts and state. Each
' operation appears as a blocking call using RPC-encoded XmlSerializer formatting and as a
' Task-returning Async call bound to the same operation. The version and state operations repeat
' the names in the seed contract, but they belong to a separate contract with its own
' configuration name.
Imports System.CodeDom.Compiler

Namespace FacturacionElectronica.Servicio_GetTokenFroSeed_CH_DESARROLLO

    ''' <summary>
    ''' ConfigurationName, spelled as given, is the key that the endpoint entry in configuration
    ''' must carry to bind a client to this contract.
    ''' </summary>
    <GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="Servicio_GetTokenFroSeed_CH_DESARROLLO.GetTokenFromSeed",
                                                  Namespace:="http://DefaultNamespace")>
    Public Interface GetTokenFromSeed

        ''' <summary>
        ''' Under RPC style the pszXml argument is written as a message part named after the
        ''' parameter, so renaming the parameter changes the wire message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
                       System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, SupportFaults:=True, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getToken(ByVal pszXml As String) As <System.ServiceModel.MessageParameterAttribute(Name:="getTokenReturn")> String

        ''' <summary>
        ''' Awaiting this Task sends the same getToken message, and the contract does not check or
        ''' alter the string argument.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getTokenAsync(ByVal pszXml As String) As <System.ServiceModel.MessageParameterAttribute(Name:="getTokenReturn")> System.Threading.Tasks.Task(Of String)

        ''' <summary>
        ''' An empty Action yields an empty SOAPAction header, and a ReplyAction of * accepts any
        ''' reply action; the result is read from getVersionMayorReturn.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
                       System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, SupportFaults:=True, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getVersionMayor() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionMayorReturn")> String

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getVersionMayorAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionMayorReturn")> System.Threading.Tasks.Task(Of String)

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
                       System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, SupportFaults:=True, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getVersionMenor() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionMenorReturn")> String

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getVersionMenorAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionMenorReturn")> System.Threading.Tasks.Task(Of String)

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
                       System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, SupportFaults:=True, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getVersionPatch() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionPatchReturn")> String

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getVersionPatchAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionPatchReturn")> System.Threading.Tasks.Task(Of String)

        ''' <summary>
        ''' Like the version operations, getState takes no arguments and returns the raw string from
        ''' the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
                       System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, SupportFaults:=True, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getState() As <System.ServiceModel.MessageParameterAttribute(Name:="getStateReturn")> String

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getStateAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getStateReturn")> System.Threading.Tasks.Task(Of String)

    End Interface

End Namespace
