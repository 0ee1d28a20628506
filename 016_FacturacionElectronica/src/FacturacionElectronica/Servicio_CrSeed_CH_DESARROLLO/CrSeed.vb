' Declares the client-side WCF contract for a seed service whose five operations take no arguments
' and each return a string. Each operation is offered as a blocking call and as a Task-returning
' Async call. Every blocking operation uses RPC style with SOAP encoding through XmlSerializer, so
' messages are wrapped by operation name and carry encoded types rather than document-literal
' payloads.
Imports System.CodeDom.Compiler

Namespace FacturacionElectronica.Servicio_CrSeed_CH_DESARROLLO

    ''' <summary>
    ''' ConfigurationName is the key that an endpoint entry in the application configuration must
    ''' use to bind a client to this contract.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="Servicio_CrSeed_CH_DESARROLLO.CrSeed", Namespace:="http://DefaultNamespace"),
                       GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
    Public Interface CrSeed

        ''' <summary>
        ''' An empty Action sends an empty SOAPAction header, and a ReplyAction of * accepts a reply
        ''' with any action; the return element is named getVersionMayorReturn.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getVersionMayor() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionMayorReturn")> String

        ''' <summary>
        ''' The Async form maps to the same service operation as getVersionMayor, so callers can
        ''' await the call instead of blocking the thread.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getVersionMayorAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionMayorReturn")> System.Threading.Tasks.Task(Of String)

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getVersionMenor() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionMenorReturn")> String

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getVersionMenorAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionMenorReturn")> System.Threading.Tasks.Task(Of String)

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getVersionPatch() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionPatchReturn")> String

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getVersionPatchAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getVersionPatchReturn")> System.Threading.Tasks.Task(Of String)

        ''' <summary>
        ''' getSeed returns its value as a plain string, and this contract does not parse any
        ''' structure inside it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getSeed() As <System.ServiceModel.MessageParameterAttribute(Name:="getSeedReturn")> String

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getSeedAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getSeedReturn")> System.Threading.Tasks.Task(Of String)

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>
        Function getState() As <System.ServiceModel.MessageParameterAttribute(Name:="getStateReturn")> String

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function getStateAsync() As <System.ServiceModel.MessageParameterAttribute(Name:="getStateReturn")> System.Threading.Tasks.Task(Of String)

    End Interface

End Namespace
