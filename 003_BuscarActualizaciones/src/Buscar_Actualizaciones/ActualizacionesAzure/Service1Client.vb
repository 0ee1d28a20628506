Namespace Buscar_Actualizaciones.ActualizacionesAzure
    
    ''' <summary>
    ''' Typed client for IService1. Each member forwards its arguments unchanged to the channel. A
    ''' call can throw a communication, timeout or fault exception. After a communication failure
    ''' the client is left Faulted and cannot be reused, so a new instance is needed.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of Buscar_Actualizaciones.ActualizacionesAzure.IService1)
        Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1
        
        ''' <summary>
        ''' Reads the endpoint for IService1 from the application configuration. It throws if the
        ''' configuration has no such endpoint, or more than one and no name is given.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' remoteAddress replaces the configured address, while binding and behaviours still come
        ''' from the named endpoint.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Built entirely in code, so the configuration file is not read.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' ByRef parameters are written back from the reply after the call returns. Licencia may
        ''' come back holding a different value from the one sent. The trailing promotion fields
        ''' hold whatever the service returned, and their values before the call are not kept.
        ''' Arguments are positional, so their order must match the interface exactly.
        ''' </summary>
        Public Function ActualizarDemo(ByRef Licencia As String, ByVal disco As String, ByVal procesador As String, ByVal nroAccesos As Long, ByVal direccion As String, ByVal ciudad As String, ByVal pais As String, ByVal programa As Integer, ByVal email As String, ByVal fechaInstalacion As Date, ByVal fechaCaducidad As Date, ByVal tipoLicencia As Integer, ByVal version As String, ByVal nroFacturas As Long, ByVal Nombre As String, ByVal telefono As String, ByVal mensaje As String, ByVal SitioDescarga As String, ByRef fechaCaducidad_anterior As Date, ByRef tipoLicencia_anterior As Integer, ByRef descuento As Double, ByRef id As Long, ByRef codMensaje As Integer, ByRef codigoPromocion As String, ByRef FechaPromocion As Date, ByRef FechaFinPromocion As Date, ByRef TipoPromocion As String, ByRef DescuentoPromocion As Double, ByRef HorasPromocion As Long, ByRef EstadoPromocion As String, ByRef NumCompradosPromocion As Long) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.ActualizarDemo
            Return MyBase.Channel.ActualizarDemo(Licencia, disco, procesador, nroAccesos, direccion, ciudad, pais, programa, email, fechaInstalacion, fechaCaducidad, tipoLicencia, version, nroFacturas, Nombre, telefono, mensaje, SitioDescarga, fechaCaducidad_anterior, tipoLicencia_anterior, descuento, id, codMensaje, codigoPromocion, FechaPromocion, FechaFinPromocion, TipoPromocion, DescuentoPromocion, HorasPromocion, EstadoPromocion, NumCompradosPromocion)
        End Function
        
        Public Function EstaActivo() As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.EstaActivo
            Return MyBase.Channel.EstaActivo
        End Function
        
        Public Function GenerarLicencia(ByVal nroDias As Integer, ByVal fechaCaducidad As Date, ByVal programa As Integer, ByVal Tipolicencia As Integer) As String Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.GenerarLicencia
            Return MyBase.Channel.GenerarLicencia(nroDias, fechaCaducidad, programa, Tipolicencia)
        End Function
        
        Public Function GenerarLicencia_SoloNumeros(ByVal nroDias As Integer, ByVal fechaCaducidad As Date, ByVal programa As Integer, ByVal Tipolicencia As Integer) As String Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.GenerarLicencia_SoloNumeros
            Return MyBase.Channel.GenerarLicencia_SoloNumeros(nroDias, fechaCaducidad, programa, Tipolicencia)
        End Function
        
        ''' <summary>
        ''' DatoTPV, codMensaje and id are outputs filled from the reply. Read them only after the
        ''' call returns normally, because an exception leaves them at their prior values.
        ''' </summary>
        Public Function RegistrarLicencia(ByVal registro As String, ByVal disco As String, ByVal procesador As String, ByVal programa As String, ByRef DatoTPV As String, ByRef codMensaje As Integer, ByRef id As Long) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.RegistrarLicencia
            Return MyBase.Channel.RegistrarLicencia(registro, disco, procesador, programa, DatoTPV, codMensaje, id)
        End Function
        
        ''' <summary>
        ''' Here programa is a String, while ActualizarDemo and GrabarLicencia take an Integer.
        ''' Callers must convert it to match each signature.
        ''' </summary>
        Public Function ComprobarLicencia(ByVal registro As String, ByVal disco As String, ByVal procesador As String, ByVal programa As String, ByVal nroAccesos As Long, ByVal direccion As String, ByVal ciudad As String, ByVal pais As String, ByVal email As String, ByVal version As String, ByVal nroFacturas As Long, ByVal Nombre As String, ByVal telefono As String, ByVal fechaInstalacion As Date, ByVal fechaCaducidad As Date, ByVal tipoLicencia As Integer, ByRef DatoTPV As String, ByRef ID As Long, ByRef codMensaje As Integer, ByRef codigoPromocion As String, ByRef FechaPromocion As Date, ByRef FechaFinPromocion As Date, ByRef TipoPromocion As String, ByRef DescuentoPromocion As Double, ByRef HorasPromocion As Long, ByRef EstadoPromocion As String, ByRef NumCompradosPromocion As Long) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.ComprobarLicencia
            Return MyBase.Channel.ComprobarLicencia(registro, disco, procesador, programa, nroAccesos, direccion, ciudad, pais, email, version, nroFacturas, Nombre, telefono, fechaInstalacion, fechaCaducidad, tipoLicencia, DatoTPV, ID, codMensaje, codigoPromocion, FechaPromocion, FechaFinPromocion, TipoPromocion, DescuentoPromocion, HorasPromocion, EstadoPromocion, NumCompradosPromocion)
        End Function
        
        ''' <summary>
        ''' The ByRef DatoTPV and codMensaje sit between ByVal parameters, so reordering arguments
        ''' would bind values to the wrong slots without any error.
        ''' </summary>
        Public Function GrabarLicencia(ByVal licencia As String, ByVal fechaInstalacion As Date, ByVal fechaCaducidad As Date, ByVal programa As Integer, ByVal Tipolicencia As Integer, ByVal ciudad As String, ByVal pais As String, ByVal email As String, ByVal nombre As String, ByVal telefono As String, ByRef DatoTPV As String, ByRef codMensaje As Integer, ByVal Disco As String, ByVal proc As String, ByVal version As String, ByVal nroAccesos As Long, ByVal nroVentas As Long, ByVal numLicenciaTemp As String) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.GrabarLicencia
            Return MyBase.Channel.GrabarLicencia(licencia, fechaInstalacion, fechaCaducidad, programa, Tipolicencia, ciudad, pais, email, nombre, telefono, DatoTPV, codMensaje, Disco, proc, version, nroAccesos, nroVentas, numLicenciaTemp)
        End Function
        
        Public Function LicenciaActiva(ByVal Licencia As String, ByVal disco As String, ByVal procesador As String, ByVal nroAccesos As Long, ByVal ciudad As String, ByVal pais As String, ByVal programa As Integer, ByVal email As String, ByVal fechaCaducidad As Date, ByVal tipoLicencia As Integer, ByVal version As String, ByVal nroFacturas As Long, ByVal Nombre As String, ByVal telefono As String, ByVal mensaje As String) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.LicenciaActiva
            Return MyBase.Channel.LicenciaActiva(Licencia, disco, procesador, nroAccesos, ciudad, pais, programa, email, fechaCaducidad, tipoLicencia, version, nroFacturas, Nombre, telefono, mensaje)
        End Function
        
        Public Function ActualizarInfoFacebook(ByVal registro As String, ByVal programa As Integer, ByVal tabla As String, ByVal nick As String, ByVal descuento As Double, ByVal fechaAltaFacebook As Date, ByVal email As String, ByVal nomPrograma As String) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.ActualizarInfoFacebook
            Return MyBase.Channel.ActualizarInfoFacebook(registro, programa, tabla, nick, descuento, fechaAltaFacebook, email, nomPrograma)
        End Function
        
        Public Function EliminarLicencia(ByVal licencia As String, ByVal programa As Integer) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.EliminarLicencia
            Return MyBase.Channel.EliminarLicencia(licencia, programa)
        End Function
        
        ''' <summary>
        ''' Returns the Integer the service replies with. This client attaches no meaning to it.
        ''' </summary>
        Public Function CambiarEstadoLicenciasCaducadas() As Integer Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.CambiarEstadoLicenciasCaducadas
            Return MyBase.Channel.CambiarEstadoLicenciasCaducadas
        End Function
        
        ''' <summary>
        ''' The table arrives serialized in the reply. Changes made to it locally are not sent back
        ''' to the service.
        ''' </summary>
        Public Function MostrarLicencias_Amarillo() As System.Data.DataTable Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.MostrarLicencias_Amarillo
            Return MyBase.Channel.MostrarLicencias_Amarillo
        End Function
        
        Public Function Pruebas() As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.Pruebas
            Return MyBase.Channel.Pruebas
        End Function
        
        ''' <summary>
        ''' This returns nothing. Its results arrive only through the ByRef disco and procesador.
        ''' </summary>
        Public Sub ObtenerDiscoYProcesadorXNroLicencia_Programa(ByVal registro As String, ByVal codPrograma As Integer, ByRef disco As String, ByRef procesador As String) Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.ObtenerDiscoYProcesadorXNroLicencia_Programa
            MyBase.Channel.ObtenerDiscoYProcesadorXNroLicencia_Programa(registro, codPrograma, disco, procesador)
        End Sub
        
        Public Function ObtenerVersionNueva(ByVal codPrograma As Integer) As String Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.ObtenerVersionNueva
            Return MyBase.Channel.ObtenerVersionNueva(codPrograma)
        End Function
        
        Public Function ObtenerLicencia_X_LicenciaTemporal(ByVal licTemporal As String, ByVal codPrograma As Integer) As String Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.ObtenerLicencia_X_LicenciaTemporal
            Return MyBase.Channel.ObtenerLicencia_X_LicenciaTemporal(licTemporal, codPrograma)
        End Function
        
        ''' <summary>
        ''' codMensaje is passed ByVal here, unlike in the other licence calls. No value comes back
        ''' through it, and the caller's variable is left unchanged.
        ''' </summary>
        Public Function GenerarNuevaLicencia(ByVal licencia As String, ByVal fechaCaducidad As Date, ByVal programa As Integer, ByVal Tipolicencia As Integer, ByVal ciudad As String, ByVal pais As String, ByVal email As String, ByVal nombre As String, ByVal telefono As String, ByVal numLicenciaTemp As String, ByVal codMensaje As Integer) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.GenerarNuevaLicencia
            Return MyBase.Channel.GenerarNuevaLicencia(licencia, fechaCaducidad, programa, Tipolicencia, ciudad, pais, email, nombre, telefono, numLicenciaTemp, codMensaje)
        End Function
        
        ''' <summary>
        ''' codPromocion is a Long, while the promotion code that ActualizarDemo and
        ''' ComprobarLicencia return is a String. Callers must convert between the two.
        ''' </summary>
        Public Function GuardarEstadoPromocion(ByVal estado As String, ByVal serie As String, ByVal codPromocion As Long) As Boolean Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.GuardarEstadoPromocion
            Return MyBase.Channel.GuardarEstadoPromocion(estado, serie, codPromocion)
        End Function
        
        Public Function ObtenerMensaje(ByVal serie As String) As String Implements Buscar_Actualizaciones.ActualizacionesAzure.IService1.ObtenerMensaje
            Return MyBase.Channel.ObtenerMensaje(serie)
        End Function
    End Class
End Namespace
