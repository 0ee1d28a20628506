' Declares the message and data types for the validarComprobante operation of a SOAP reception
' service. The request wraps the raw XML document as bytes, and the response wraps a
' respuestaSolicitud. That object holds a status and a list of comprobante entries, and each entry
' holds an access key and its list of mensaje items. XmlSerializer reads and writes the data
' classes in the declared element order. Every property setter raises PropertyChanged, and the
' name passed with the event is read from AccessKeys.StringResources at a fixed offset.
Option Strict On
Option Explicit On


Namespace FacturacionElectronica.ServicioRecepcionComprobante_EC_DESARROLLO
    
    ''' <summary>
    ''' Maps to a response type in the recepcion namespace. Its child elements are unqualified, so
    ''' they carry no namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ec.gob.sri.ws.recepcion")>  _
    Public Class respuestaSolicitud
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private estadoField As String
        
        Private comprobantesField() As comprobante
        
        ''' <summary>
        ''' Order 0 makes estado come before comprobantes. The Unqualified form keeps the child
        ''' element out of the type's namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0, Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property estado() As String
            Get
                Return Me.estadoField
            End Get
            Set
                Me.estadoField = value
                ' The event fires on every assignment, even when the value is unchanged. Its name
                ' argument is the table string at offset 66, so changing that offset changes what
                ' listeners receive.
                Me.RaisePropertyChanged(AccessKeys.StringResources.ReadString(66))
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes an outer comprobantes element with one child per entry. Because
        ''' IsNullable is false, null entries are left out instead of being written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1, Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property comprobantes() As comprobante()
            Get
                Return Me.comprobantesField
            End Get
            Set
                Me.comprobantesField = value
                Me.RaisePropertyChanged(AccessKeys.StringResources.ReadString(79))
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners subscribe here to see every assignment made through the property setters.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so subclasses can raise the event. RaiseEvent does nothing when no handler is
        ''' attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One processed document in the response, identified by its access key and carrying the
    ''' messages reported for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ec.gob.sri.ws.recepcion")>  _
    Public Class comprobante
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private claveAccesoField As String
        
        Private mensajesField() As mensaje
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0, Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property claveAcceso() As String
            Get
                Return Me.claveAccesoField
            End Get
            Set
                Me.claveAccesoField = value
                ' The name argument comes from offset 104 of the shared string table.
                Me.RaisePropertyChanged(AccessKeys.StringResources.ReadString(104))
            End Set
        End Property
        
        ''' <summary>
        ''' As with comprobantes, the entries sit inside an outer mensajes element, and null entries
        ''' are omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1, Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property mensajes() As mensaje()
            Get
                Return Me.mensajesField
            End Get
            Set
                Me.mensajesField = value
                Me.RaisePropertyChanged(AccessKeys.StringResources.ReadString(127))
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One message reported for a document. Its four elements must appear in the order
    ''' identificador, mensaje, informacionAdicional, tipo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ec.gob.sri.ws.recepcion")>  _
    Public Class mensaje
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private identificadorField As String
        
        Private mensaje1Field As String
        
        Private informacionAdicionalField As String
        
        Private tipoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0, Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property identificador() As String
            Get
                Return Me.identificadorField
            End Get
            Set
                Me.identificadorField = value
                Me.RaisePropertyChanged(AccessKeys.StringResources.ReadString(144))
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is given explicitly, so the XML still uses mensaje while the property
        ''' is called mensaje1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("mensaje", Order:=1, Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property mensaje1() As String
            Get
                Return Me.mensaje1Field
            End Get
            Set
                Me.mensaje1Field = value
                Me.RaisePropertyChanged(AccessKeys.StringResources.ReadString(171))
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2, Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property informacionAdicional() As String
            Get
                Return Me.informacionAdicionalField
            End Get
            Set
                Me.informacionAdicionalField = value
                ' Offsets differ per property (144, 171, 188, 229), so each setter reports its own
                ' table string.
                Me.RaisePropertyChanged(AccessKeys.StringResources.ReadString(188))
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3, Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
                Me.RaisePropertyChanged(AccessKeys.StringResources.ReadString(229))
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped places the body inside a validarComprobante element in the recepcion namespace,
    ''' with xml as its only child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="validarComprobante", WrapperNamespace:="http://ec.gob.sri.ws.recepcion", IsWrapped:=true)>  _
    Public Class validarComprobante
        
        ''' <summary>
        ''' base64Binary makes the serializer encode the array as base64 text. Callers therefore
        ''' pass the document's raw bytes, not text that is already encoded.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://ec.gob.sri.ws.recepcion", Order:=0), _
         System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public xml() As Byte
        
        ''' <summary>
        ''' A parameterless constructor lets the serializer create the object before filling its
        ''' members.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The field keeps a reference to the caller's array. Any change made to that array before
        ''' sending appears in the message.
        ''' </summary>
        Public Sub New(ByVal xml() As Byte)
            MyBase.New
            Me.xml = xml
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply wrapper uses the element name validarComprobanteResponse in the recepcion
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="validarComprobanteResponse", WrapperNamespace:="http://ec.gob.sri.ws.recepcion", IsWrapped:=true)>  _
    Public Class validarComprobanteResponse
        
        ''' <summary>
        ''' Holds the service's answer, meaning the status and per-document messages. It is left
        ''' Nothing if the reply lacks this element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://ec.gob.sri.ws.recepcion", Order:=0), _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public RespuestaRecepcionComprobante As respuestaSolicitud
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Builds a response around an existing result, which is stored by reference.
        ''' </summary>
        Public Sub New(ByVal RespuestaRecepcionComprobante As respuestaSolicitud)
            MyBase.New
            Me.RespuestaRecepcionComprobante = RespuestaRecepcionComprobante
        End Sub
    End Class
End Namespace
