' Holds application-wide state for the customer debt screens: database handles, display settings
' and the fields of the customer currently loaded. Several fields get their starting values by
' decrypting resource strings when the module is first used. LoadCustomerData needs Database and
' CustomerCode to be set first, and it fills Description, DebtCount, Reference, Observation and
' Comment from a single row. LoadDebtFlags sets HasDebt and HasPendingCollection according to
' whether two queries return any row. CreatePanelObject builds touch-panel tiles, and DebtItem and
' PaymentItem are read-only records whose values are fixed at construction.
Imports ClientesConDeuda
Imports System.Data.OleDb
Imports Utilidades

Namespace Global.CustomerDebtSupport
Module SharedState
#Region "Declaraciones de Variables Generales"
    Public DatabaseConnection As OleDbConnection
    ''' <summary>
    ''' LoadCustomerData queries through this connection, so it must be assigned before that call or
    ''' a NullReferenceException follows.
    ''' </summary>
    Public Database As Utilidades.ConexionBD
    Public DefaultLanguageCode As String
    Public ImageFolder As String
    Public Resizer As Utilidades.Redimensionar
    Public ReportPath As String
    ''' <summary>
    ''' Key that LoadCustomerData splices into its query. It is read at call time, so set it before
    ''' each load.
    ''' </summary>
    Public CustomerCode As String
    Public VisiblePanelNames As String
    Public Language As Utilidades.Idiomas
    Public SecondaryConnection As OleDbConnection
    ''' <summary>
    ''' Initializers like this one run in the module's shared constructor on first access. A failed
    ''' decryption or conversion there surfaces as a TypeInitializationException.
    ''' </summary>
    Public ShowDetails As Boolean = CBool(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre53))
    Public Notes As String = ""
    Public MaxRows As Integer = CInt(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre54))
    Public PrimaryColor As Color
    Public SecondaryColor As Color
    Public AllowCredit As Boolean = CBool(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre55))
    Public Description As String = ""
    Public Reference As String = ""
    Public Comment As String = ""
    Public Observation As String = ""
    Public DebtCount As Integer = CInt(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre56))
    Public HasPendingCollection As Boolean
    Public DateFormat As String = Utilidades.Encriptar.DesEncriptar(My.Resources.Libre57)
    Public TimeFormat As String = Utilidades.Encriptar.DesEncriptar(My.Resources.Libre58)
    Public HasDebt As Boolean

    Public Sub LoadCustomerData()

        ' Doubling single quotes stops a code such as A'B from ending the quoted SQL literal
        ' early; it is sent as A''B.
        Dim drDatos As DataTableReader = Database.ConsultaBD_DataTableReader(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre59) & Replace(CustomerCode, "'", "''") & Utilidades.Encriptar.DesEncriptar(My.Resources.Libre60))
        ' Only the first row is used. If nothing matches, the five fields keep whatever values
        ' they held before, from an earlier customer or the initializers.
        If drDatos.Read = True Then
            ' IIf evaluates both branches, so the column is read twice. A DBNull value becomes an
            ' empty string.
            Description = CStr(IIf(IsDBNull(drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre61))), "", drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre61))))
            ' A null count falls back to a decrypted resource value. CInt then throws
            ' InvalidCastException if the chosen value is not numeric.
            DebtCount = CInt(IIf(IsDBNull(drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre62))), Utilidades.Encriptar.DesEncriptar(My.Resources.Libre63), drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre62))))
            Reference = CStr(IIf(IsDBNull(drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre64))), "", drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre64))))
            Observation = CStr(IIf(IsDBNull(drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre65))), "", drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre65))))
            Comment = CStr(IIf(IsDBNull(drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre66))), "", drDatos.Item(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre66))))
        End If

    End Sub

    ''' <summary>
    ''' Returns a new tile on each call, set up from the arguments plus fixed layout values held in
    ''' decrypted resources. The caller must add it to a container.
    ''' </summary>
    Public Function CreatePanelObject(valor As Object, lineas As String, imagen As String, colorBorde As Color, colorFC As Color, colorBoton As Color,
                                Optional etiqueta As String = "", Optional etiquetaVisible As Boolean = False) As PanelTactil.ObjetoPanel

        Dim menu As New PanelTactil.ObjetoPanel
        menu.VisibleLabel = etiquetaVisible
        ' The image loads only when the file name is longer than a decrypted threshold and the
        ' file exists in Imagenes under the startup folder. Otherwise the tile keeps its default
        ' image, and Image.FromFile keeps a loaded file locked while the image is alive.
        If imagen.Length > CInt(Utilidades.Encriptar.DesEncriptar(My.Resources.libre44)) Then
            If IO.File.Exists(Application.StartupPath & "\Imagenes\" & imagen) Then
                Dim imagenes As String = Application.StartupPath & "\Imagenes\" & imagen
                menu.ImagenPictureBox = Image.FromFile(imagenes)
            End If
        End If
        ' Color.Empty means no color was passed, so the button falls back to transparent. Passing
        ' Color.Transparent explicitly also works, because it is not IsEmpty.
        If colorBoton.IsEmpty = True Then
            menu.ColorBoton = Color.Transparent
        Else
            menu.ColorBoton = colorBoton
        End If
        menu.AlineacionTextoLabel = CType(CInt(Utilidades.Encriptar.DesEncriptar(My.Resources.libre45)), ContentAlignment)
        If colorFC.IsEmpty = True Then
            menu.ColorLetraLabel = Color.Black
        Else
            menu.ColorLetraLabel = colorFC
        End If

        ' The button text copies the label color, so a single colorFC argument, or its black
        ' default, sets both.
        menu.ColorLetraBoton = menu.ColorLetraLabel
        menu.ModoTamañoImagenPictureBox = CType(CInt(Utilidades.Encriptar.DesEncriptar(My.Resources.libre46)), PictureBoxSizeMode)
        If colorBorde.IsEmpty = True Then
            menu.ColorMarcoBoton = Color.Black
        Else
            menu.ColorMarcoBoton = colorBorde
        End If
        menu.TextoLabel = etiqueta
        ' CSng parses the decrypted size with the current culture's number format.
        menu.FuenteTextoBoton = New Font("Microsoft Sans Serif", CSng(Utilidades.Encriptar.DesEncriptar(My.Resources.tamaño20)), CType(CInt(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre47)), FontStyle))
        menu.TextoBoton = lineas
        ' The decrypted integer is treated as a combination of AnchorStyles flags.
        menu.Anchor = CType(CInt(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre48)), AnchorStyles)
        menu.Valor = valor

        Return menu

    End Function

    ''' <summary>
    ''' Changes the panel only when VisiblePanelNames contains the decrypted text as a
    ''' case-sensitive substring; otherwise the panel is left as it is. VisiblePanelNames must not
    ''' be Nothing.
    ''' </summary>
    Public Sub SetPanelVisibility(ByVal panel As Panel)
        If VisiblePanelNames.Contains(Utilidades.Encriptar.DesEncriptar(My.Resources.CadenaConexion)) = True Then
            panel.Visible = CBool(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre49))
        End If
    End Sub

    ''' <summary>
    ''' Each flag starts at a decrypted default and switches to a second decrypted value when its
    ''' query returns at least one row. Only whether a row exists matters, not what it holds. The
    ''' connection is passed in rather than taken from Database.
    ''' </summary>
    Public Sub LoadDebtFlags(ByVal db As Utilidades.ConexionBD)

        HasDebt = CBool(Utilidades.Encriptar.DesEncriptar(My.Resources.libre50))
        Dim drDatos As DataTableReader = db.ConsultaBD_DataTableReader(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre51))
        If drDatos.Read = True Then
            HasDebt = CBool(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre52))
        End If
        ' The first reader is closed before the same variable receives the second query's reader.
        drDatos.Close()

        HasPendingCollection = CBool(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre67))
        drDatos = db.ConsultaBD_DataTableReader(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre68))
        If drDatos.Read = True Then
            HasPendingCollection = CBool(Utilidades.Encriptar.DesEncriptar(My.Resources.Libre69))
        End If
        drDatos.Close()

    End Sub
#End Region

    ''' <summary>
    ''' Read-only record of one debt entry. All values are fixed in the constructor, and the
    ''' parameter order must match it: nombre, codigo, direccion, imagen, descripcion, telefono,
    ''' referencia, importe.
    ''' </summary>
    Public Class DebtItem
        Private m_name As String
        Private m_code As String
        Private m_address As String
        Private m_imageFileName As String
        Private m_description As String
        Private m_phone As String
        Private m_reference As String
        Private m_amount As Double

        Public Sub New(nombre As String, codigo As String, direccion As String, imagen As String, descripcion As String, telefono As String, referencia As String, importe As Double)
            m_name = nombre
            m_code = codigo
            m_address = direccion
            m_imageFileName = imagen
            m_description = descripcion
            m_phone = telefono
            m_reference = referencia
            m_amount = importe
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_name
            End Get
        End Property

        Public ReadOnly Property Code As String
            Get
                Return m_code
            End Get
        End Property

        Public ReadOnly Property Address As String
            Get
                Return m_address
            End Get
        End Property

        Public ReadOnly Property ImageFileName As String
            Get
                Return m_imageFileName
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return m_description
            End Get
        End Property

        Public ReadOnly Property Phone As String
            Get
                Return m_phone
            End Get
        End Property

        Public ReadOnly Property Reference As String
            Get
                Return m_reference
            End Get
        End Property

        Public ReadOnly Property Amount As Double
            Get
                Return m_amount
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Read-only record like DebtItem, but without address, reference or amount and with an
    ''' IsEnabled flag. Constructor order: nombre, codigo, imagen, descripcion, telefono,
    ''' habilitado.
    ''' </summary>
    Public Class PaymentItem
        Private m_name As String
        Private m_code As String
        Private m_imageFileName As String
        Private m_description As String
        Private m_phone As String
        Private m_isEnabled As Boolean

        Public Sub New(nombre As String, codigo As String, imagen As String, descripcion As String, telefono As String, habilitado As Boolean)
            m_name = nombre
            m_code = codigo
            m_imageFileName = imagen
            m_description = descripcion
            m_phone = telefono
            m_isEnabled = habilitado
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_name
            End Get
        End Property

        Public ReadOnly Property Code As String
            Get
                Return m_code
            End Get
        End Property

        Public ReadOnly Property ImageFileName As String
            Get
                Return m_imageFileName
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return m_description
            End Get
        End Property

        Public ReadOnly Property Phone As String
            Get
                Return m_phone
            End Get
        End Property

        Public ReadOnly Property IsEnabled As Boolean
            Get
                Return m_isEnabled
            End Get
        End Property
    End Class

End Module
End Namespace
