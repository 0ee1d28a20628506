' Declares the client-side WCF service contract for a remote licensing and update service. Each
' member maps one SOAP operation, identified by its Action string, to a Visual Basic signature
' that a channel or client proxy calls. Callers pass machine identifiers (disk and processor
' strings), program codes and customer data. Results come back mostly as a Boolean return plus
' ByRef parameters, which WCF sends in the request and replaces with the values from the reply.
' The interface holds no state, so the contract itself imposes no order between calls.
Imports System.ServiceModel
Imports System.ServiceModel.Description

Namespace Buscar_Actualizaciones.ActualizacionesAzure
    
    ''' <summary>
    ''' ConfigurationName must match the contract attribute of the client endpoint in the
    ''' application configuration; if either side is renamed alone, WCF cannot find the endpoint
    ''' when the channel is created.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ActualizacionesAzure.IService1")>  _
    Public Interface IService1
        
        ''' <summary>
        ''' Of the 31 parameters, Licencia and every parameter from fechaCaducidad_anterior onward
        ''' are ByRef. The reply therefore overwrites the caller's licence string, previous expiry
        ''' and licence type, discount, id, message code and all the promotion fields. Callers must
        ''' pass variables rather than expressions, or Visual Basic copies the value into a
        ''' temporary and the returned value is lost.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ActualizarDemo", ReplyAction:="http://tempuri.org/IService1/ActualizarDemoResponse")>  _
        Function ActualizarDemo(ByRef Licencia As String, ByVal disco As String, ByVal procesador As String, ByVal nroAccesos As Long, ByVal direccion As String, ByVal ciudad As String, ByVal pais As String, ByVal programa As Integer, ByVal email As String, ByVal fechaInstalacion As Date, ByVal fechaCaducidad As Date, ByVal tipoLicencia As Integer, ByVal version As String, ByVal nroFacturas As Long, ByVal Nombre As String, ByVal telefono As String, ByVal mensaje As String, ByVal SitioDescarga As String, ByRef fechaCaducidad_anterior As Date, ByRef tipoLicencia_anterior As Integer, ByRef descuento As Double, ByRef id As Long, ByRef codMensaje As Integer, ByRef codigoPromocion As String, ByRef FechaPromocion As Date, ByRef FechaFinPromocion As Date, ByRef TipoPromocion As String, ByRef DescuentoPromocion As Double, ByRef HorasPromocion As Long, ByRef EstadoPromocion As String, ByRef NumCompradosPromocion As Long) As Boolean
        
        ''' <summary>
        ''' Takes no arguments and returns only a Boolean. A communication failure surfaces as an
        ''' exception from the channel, not as False, so callers need to handle both outcomes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/EstaActivo", ReplyAction:="http://tempuri.org/IService1/EstaActivoResponse")>  _
        Function EstaActivo() As Boolean
        
        ''' <summary>
        ''' This operation and GenerarLicencia_SoloNumeros take the same four inputs. WCF contracts
        ''' cannot overload by signature, so the two are told apart only by operation name and
        ''' Action; each returns the licence text as a String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GenerarLicencia", ReplyAction:="http://tempuri.org/IService1/GenerarLicenciaResponse")>  _
        Function GenerarLicencia(ByVal nroDias As Integer, ByVal fechaCaducidad As Date, ByVal programa As Integer, ByVal Tipolicencia As Integer) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GenerarLicencia_SoloNumeros", ReplyAction:="http://tempuri.org/IService1/GenerarLicencia_SoloNumerosResponse")>  _
        Function GenerarLicencia_SoloNumeros(ByVal nroDias As Integer, ByVal fechaCaducidad As Date, ByVal programa As Integer, ByVal Tipolicencia As Integer) As String
        
        ''' <summary>
        ''' Here programa is a String, while most other operations take it as an Integer, so callers
        ''' convert before calling. DatoTPV, codMensaje and id are ByRef and carry the server's
        ''' outputs back beside the Boolean result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/RegistrarLicencia", ReplyAction:="http://tempuri.org/IService1/RegistrarLicenciaResponse")>  _
        Function RegistrarLicencia(ByVal registro As String, ByVal disco As String, ByVal procesador As String, ByVal programa As String, ByRef DatoTPV As String, ByRef codMensaje As Integer, ByRef id As Long) As Boolean
        
        ''' <summary>
        ''' Follows the same pattern as ActualizarDemo. Machine and customer details go in by value,
        ''' while DatoTPV, ID, codMensaje and the eight promotion fields come back through ByRef
        ''' parameters.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ComprobarLicencia", ReplyAction:="http://tempuri.org/IService1/ComprobarLicenciaResponse")>  _
        Function ComprobarLicencia(ByVal registro As String, ByVal disco As String, ByVal procesador As String, ByVal programa As String, ByVal nroAccesos As Long, ByVal direccion As String, ByVal ciudad As String, ByVal pais As String, ByVal email As String, ByVal version As String, ByVal nroFacturas As Long, ByVal Nombre As String, ByVal telefono As String, ByVal fechaInstalacion As Date, ByVal fechaCaducidad As Date, ByVal tipoLicencia As Integer, ByRef DatoTPV As String, ByRef ID As Long, ByRef codMensaje As Integer, ByRef codigoPromocion As String, ByRef FechaPromocion As Date, ByRef FechaFinPromocion As Date, ByRef TipoPromocion As String, ByRef DescuentoPromocion As Double, ByRef HorasPromocion As Long, ByRef EstadoPromocion As String, ByRef NumCompradosPromocion As Long) As Boolean
        
        ''' <summary>
        ''' Only DatoTPV and codMensaje are ByRef. They sit between the inputs, with Disco, proc,
        ''' version and the counters after them, so positional calls must keep this exact sequence.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GrabarLicencia", ReplyAction:="http://tempuri.org/IService1/GrabarLicenciaResponse")>  _
        Function GrabarLicencia(ByVal licencia As String, ByVal fechaInstalacion As Date, ByVal fechaCaducidad As Date, ByVal programa As Integer, ByVal Tipolicencia As Integer, ByVal ciudad As String, ByVal pais As String, ByVal email As String, ByVal nombre As String, ByVal telefono As String, ByRef DatoTPV As String, ByRef codMensaje As Integer, ByVal Disco As String, ByVal proc As String, ByVal version As String, ByVal nroAccesos As Long, ByVal nroVentas As Long, ByVal numLicenciaTemp As String) As Boolean
        
        ''' <summary>
        ''' All fifteen parameters are ByVal, so the Boolean return is the only result the caller
        ''' receives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/LicenciaActiva", ReplyAction:="http://tempuri.org/IService1/LicenciaActivaResponse")>  _
        Function LicenciaActiva(ByVal Licencia As String, ByVal disco As String, ByVal procesador As String, ByVal nroAccesos As Long, ByVal ciudad As String, ByVal pais As String, ByVal programa As Integer, ByVal email As String, ByVal fechaCaducidad As Date, ByVal tipoLicencia As Integer, ByVal version As String, ByVal nroFacturas As Long, ByVal Nombre As String, ByVal telefono As String, ByVal mensaje As String) As Boolean
        
        ''' <summary>
        ''' Every argument is passed by value; success or failure is reported solely through the
        ''' Boolean.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ActualizarInfoFacebook", ReplyAction:="http://tempuri.org/IService1/ActualizarInfoFacebookResponse")>  _
        Function ActualizarInfoFacebook(ByVal registro As String, ByVal programa As Integer, ByVal tabla As String, ByVal nick As String, ByVal descuento As Double, ByVal fechaAltaFacebook As Date, ByVal email As String, ByVal nomPrograma As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/EliminarLicencia", ReplyAction:="http://tempuri.org/IService1/EliminarLicenciaResponse")>  _
        Function EliminarLicencia(ByVal licencia As String, ByVal programa As Integer) As Boolean
        
        ''' <summary>
        ''' Takes no arguments and returns an Integer instead of a Boolean, so the caller gets a
        ''' count-like value rather than a plain success flag.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CambiarEstadoLicenciasCaducadas", ReplyAction:="http://tempuri.org/IService1/CambiarEstadoLicenciasCaducadasResponse")>  _
        Function CambiarEstadoLicenciasCaducadas() As Integer
        
        ''' <summary>
        ''' The DataTable is serialized across the service boundary, so the client works on its own
        ''' copy and edits to it are not sent back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/MostrarLicencias_Amarillo", ReplyAction:="http://tempuri.org/IService1/MostrarLicencias_AmarilloResponse")>  _
        Function MostrarLicencias_Amarillo() As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/Pruebas", ReplyAction:="http://tempuri.org/IService1/PruebasResponse")>  _
        Function Pruebas() As Boolean
        
        ''' <summary>
        ''' Declared as a Sub, so its only outputs are the ByRef disco and procesador parameters.
        ''' Whatever values they hold before the call are also sent in the request, then replaced by
        ''' the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ObtenerDiscoYProcesadorXNroLicencia_Programa", ReplyAction:="http://tempuri.org/IService1/ObtenerDiscoYProcesadorXNroLicencia_ProgramaResponse")>  _
        Sub ObtenerDiscoYProcesadorXNroLicencia_Programa(ByVal registro As String, ByVal codPrograma As Integer, ByRef disco As String, ByRef procesador As String)
        
        ''' <summary>
        ''' Keyed only by the program code; the version arrives as a String, so any comparison with
        ''' the local version is up to the caller.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ObtenerVersionNueva", ReplyAction:="http://tempuri.org/IService1/ObtenerVersionNuevaResponse")>  _
        Function ObtenerVersionNueva(ByVal codPrograma As Integer) As String
        
        ''' <summary>
        ''' Looks up by the temporary licence string together with the program code and returns the
        ''' result as a String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ObtenerLicencia_X_LicenciaTemporal", ReplyAction:="http://tempuri.org/IService1/ObtenerLicencia_X_LicenciaTemporalResponse")>  _
        Function ObtenerLicencia_X_LicenciaTemporal(ByVal licTemporal As String, ByVal codPrograma As Integer) As String
        
        ''' <summary>
        ''' Unlike the other operations, codMensaje is ByVal here. It is only sent and never
        ''' returned, so the Boolean is the sole result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GenerarNuevaLicencia", ReplyAction:="http://tempuri.org/IService1/GenerarNuevaLicenciaResponse")>  _
        Function GenerarNuevaLicencia(ByVal licencia As String, ByVal fechaCaducidad As Date, ByVal programa As Integer, ByVal Tipolicencia As Integer, ByVal ciudad As String, ByVal pais As String, ByVal email As String, ByVal nombre As String, ByVal telefono As String, ByVal numLicenciaTemp As String, ByVal codMensaje As Integer) As Boolean
        
        ''' <summary>
        ''' All three inputs are by value; the promotion is identified by serie together with the
        ''' Long codPromocion.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GuardarEstadoPromocion", ReplyAction:="http://tempuri.org/IService1/GuardarEstadoPromocionResponse")>  _
        Function GuardarEstadoPromocion(ByVal estado As String, ByVal serie As String, ByVal codPromocion As Long) As Boolean
        
        ''' <summary>
        ''' Takes only the serie string and returns the message text as a String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ObtenerMensaje", ReplyAction:="http://tempuri.org/IService1/ObtenerMensajeResponse")>  _
        Function ObtenerMensaje(ByVal serie As String) As String
    End Interface
End Namespace
