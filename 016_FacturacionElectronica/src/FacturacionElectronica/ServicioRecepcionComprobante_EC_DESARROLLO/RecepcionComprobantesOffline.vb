' Declares the client-side WCF contract for a receipt-reception SOAP service. It exposes one
' validation operation in a blocking form and a Task-based form, and both exchange the same
' request and response message types.
Imports System.CodeDom.Compiler

Namespace FacturacionElectronica.ServicioRecepcionComprobante_EC_DESARROLLO

    <GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServicioRecepcionComprobante_EC_DESARROLLO.RecepcionComprobantesOffline",
                                                  Namespace:="http://ec.gob.sri.ws.recepcion")>
    Public Interface RecepcionComprobantesOffline

        ''' <summary>
        ''' SupportFaults lets SOAP faults reach the caller as fault exceptions, and the known-type
        ''' entries let XmlSerializer read arrays of mensaje and comprobante in the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),
                       System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=True),
                       System.ServiceModel.ServiceKnownTypeAttribute(GetType(mensaje())),
                       System.ServiceModel.ServiceKnownTypeAttribute(GetType(comprobante()))>
        Function validarComprobante(ByVal request As validarComprobante) As <System.ServiceModel.MessageParameterAttribute(Name:="RespuestaRecepcionComprobante")> validarComprobanteResponse

        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>
        Function validarComprobanteAsync(ByVal request As validarComprobante) As System.Threading.Tasks.Task(Of validarComprobanteResponse)
    End Interface


End Namespace
