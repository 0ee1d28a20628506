' Turns colour settings and form permissions stored in an OLE DB database into values a form can
' use. The constructor keeps the connection, the company identifiers and the caller's name, then
' at once checks the caller against Pro_DeshabilitarCampos and registers it there if it is
' missing. A family of read-only properties each parses one "R|G|B" text field into a
' System.Drawing.Color and returns a fixed colour when the field is unset or malformed; in this
' code those fields are assigned only by LeerConfiguracionGeneral, from one Utl_Parametros row.
' ObtenerIndicecol derives a numeric index from the connection's data source and a saved operation
' row, and AumentarIndicecol uses that index to move the shared "SIGUIENTE INDICECOL" counter. The
' restriction functions look up Pro_OperAdmin using parts of the caller's name, and every query
' runs on the single Conex connection.
Imports System.Text.RegularExpressions


Namespace Utilidades
Partial Public Class Colorear

    ''' <summary>
    ''' Each colour field holds text such as "200|180|90". A null database column is stored as "0",
    ''' which the getters treat as malformed. A getter's name does not always match the field it
    ''' reads (ObtenercolorTextBox reads ColorBnDeshabilitado), so check the getter before
    ''' repurposing a field.
    ''' </summary>
    Dim ColorPadre, Colorhijo, ColorNieto, ColorBisNieto, ColorBnDeshabilitado, ColorBnPestana, ColorBnMagenta, ColorBnAutollenar, ColorBnZoom1, ColorBnZoom2, ColorBnZoom3, ColorBnZoom4, ColorTextPestana, ColorTextBnDeshabilitado, ColorTextBnPestana, ColorTextBnMagenta, ColorTextBnAutollenar, ColorTextBnAutollenarOff, ColorTextBnZoom1, ColorTextBnZoom2, ColorTextBnZoom3, ColorTextBnZoom4, ColorCampo4 As String
    ''' <summary>
    ''' Starts empty for each instance and receives whole strings accepted by
    ''' RellenarColumnasAdminGlobalCampos.
    ''' </summary>
    Dim ListaColumnasAdminGlobal As List(Of String) = New List(Of String)
    Dim Conex As OleDb.OleDbConnection
    ''' <summary>
    ''' Both are concatenated into SQL without quotes, so they must hold numeric text for the WHERE
    ''' clauses to parse.
    ''' </summary>
    Dim DiscoEmpresa, ProcedimientoEmpresa As String

    ''' <summary>
    ''' The caller's name is the key in Pro_DeshabilitarCampos, and the text after its first "-"
    ''' serves as the form name in the Pro_OperAdmin lookups.
    ''' </summary>
    Dim NombreLlamador As String
    ''' <summary>
    ''' Holds the result of TieneRestriccionModificar taken at construction: True only when the
    ''' caller was already registered.
    ''' </summary>
    Dim AdministradorGlobal As Boolean = False
    Dim IndiceCampo As Long
    Dim ListaCamposAdmin As List(Of String)


    ''' <summary>
    ''' NombreLlamador and Conex must be assigned before TieneRestriccionModificar runs, because it
    ''' queries with both. Creating an instance therefore hits the database and may insert a row.
    ''' </summary>
    Public Sub New(ByVal Conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, llamador As String)

        Me.NombreLlamador = llamador
        Conex = Conexion
        Me.DiscoEmpresa = disco
        Me.ProcedimientoEmpresa = proc

        AdministradorGlobal = TieneRestriccionModificar()
    End Sub


    ''' <summary>
    ''' Parses ColorPadre. Split returns a new array that replaces the preallocated three-slot one.
    ''' Fewer than three parts make the indexing throw, non-numeric parts fail the implicit
    ''' string-to-Integer conversion, and values outside 0-255 make FromArgb throw. All of these
    ''' reach the catch and give WhiteSmoke. Parts past the third are ignored, so "10|20|30|40"
    ''' yields (10, 20, 30).
    ''' </summary>
    Public ReadOnly Property ObtenerColorPadre As System.Drawing.Color
        Get

            Try

                Dim PartesDevueltas(2) As String

                PartesDevueltas = Split(ColorPadre, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))


            Catch ex As Exception
                Return System.Drawing.Color.WhiteSmoke
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Same parsing as ObtenerColorPadre, applied to Colorhijo, with Gray as the fallback.
    ''' </summary>
    Public ReadOnly Property ObtenercolorHijo As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(Colorhijo, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))


            Catch ex As Exception
                Return System.Drawing.Color.Gray
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Same parsing applied to ColorNieto; falls back to DarkGray.
    ''' </summary>
    Public ReadOnly Property ObtenercolorNieto As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorNieto, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))


            Catch ex As Exception
                Return System.Drawing.Color.DarkGray
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Same parsing applied to ColorBisNieto; falls back to WhiteSmoke.
    ''' </summary>
    Public ReadOnly Property ObtenercolorBisNieto As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBisNieto, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))

            Catch ex As Exception
                Return System.Drawing.Color.WhiteSmoke
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Reads ColorBnDeshabilitado, not a text-box field; falls back to White.
    ''' </summary>
    Public ReadOnly Property ObtenercolorTextBox As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBnDeshabilitado, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))

            Catch ex As Exception
                Return System.Drawing.Color.White
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorBnPestana; falls back to White.
    ''' </summary>
    Public ReadOnly Property ObtenercolorFondoBoton As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBnPestana, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))

            Catch ex As Exception
                Return System.Drawing.Color.White
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorBnMagenta; falls back to Black.
    ''' </summary>
    Public ReadOnly Property Obtenercolorletra As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBnMagenta, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Black
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The Zoom getters are offset by one field: Zoom1 reads ColorBnAutollenar, Zoom2 reads
    ''' ColorBnZoom1, and so on up to Zoom4. All of them fall back to Gray.
    ''' </summary>
    Public ReadOnly Property ObtenercolorZoom1 As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBnAutollenar, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Gray
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorBnZoom1 per the offset described above; falls back to Gray.
    ''' </summary>
    Public ReadOnly Property ObtenercolorZoom2 As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBnZoom1, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Gray
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorBnZoom2; falls back to Gray.
    ''' </summary>
    Public ReadOnly Property ObtenercolorZoom3 As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBnZoom2, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Gray
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorBnZoom3; falls back to Gray.
    ''' </summary>
    Public ReadOnly Property ObtenercolorZoom4 As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBnZoom3, "|")
                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Gray
            End Try
        End Get
    End Property


    ''' <summary>
    ''' Reads ColorBnZoom4, the last of the button colour fields; falls back to Gray.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Barras As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorBnZoom4, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Gray
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextPestana; falls back to Yellow.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Foco As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextPestana, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Yellow
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextBnDeshabilitado; falls back to Yellow.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Resalto As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnDeshabilitado, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Yellow
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextBnPestana; falls back to Silver.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_MarcoBoton As System.Drawing.Color

        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnPestana, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Silver
            End Try
        End Get
    End Property


    ''' <summary>
    ''' Reads ColorTextBnMagenta; falls back to Black.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Letra_Boton As System.Drawing.Color

        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnMagenta, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Black
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextBnZoom1; falls back to Black.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Cabecera_Grid As System.Drawing.Color

        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnZoom1, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Black
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextBnAutollenar; falls back to Black.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Fondo_Grid As System.Drawing.Color

        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnAutollenar, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Black
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextBnAutollenarOff; falls back to White.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Fondo_Lista As System.Drawing.Color

        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnAutollenarOff, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.White
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextBnZoom2; falls back to Black.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Color_Letra_Boton_Panel As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnZoom2, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.Black
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextBnZoom3; falls back to White.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Color_Foco_Grid As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnZoom3, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.White
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorTextBnZoom4; falls back to White.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Campo3 As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorTextBnZoom4, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.White
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads ColorCampo4, which is filled from column 22; falls back to White.
    ''' </summary>
    Public ReadOnly Property ObtenerColor_Campo4 As System.Drawing.Color
        Get

            Try
                Dim PartesDevueltas(2) As String
                PartesDevueltas = Split(ColorCampo4, "|")

                Return System.Drawing.Color.FromArgb(PartesDevueltas(0), PartesDevueltas(1), PartesDevueltas(2))
            Catch ex As Exception
                Return System.Drawing.Color.White
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Tests Conex.DataSource against table names in sequence. Each match overwrites the index, so
    ''' the last matching test wins. A saved row in Pro_OperGuardadas then overrides the name-based
    ''' value.
    ''' </summary>
    Public Function ObtenerIndicecol() As Integer
        Dim Consulta As String
        Dim lector As DataTableReader = Nothing  'Utilizado para recepcionar datos SELECT
        ' 303 is kept when no name matches and no saved row exists.
        Dim IndiceOperaciones As Integer = 303

        'Según las tablas de la base de datos, buscamos los campos entrantes y le asignamos un identificador
        If Conex.DataSource.Contains("Pro_Articulos") Then
            IndiceOperaciones = 100
        End If
        ' "Pro_ClientesEventuales" also contains "Pro_Clientes", so that source passes this test
        ' and the later one; both set 101.
        If Conex.DataSource.Contains("Pro_Clientes") Then
            IndiceOperaciones = 101
        End If
        If Conex.DataSource.Contains("Pro_Almacen") Then
            IndiceOperaciones = 35
        End If
        If Conex.DataSource.Contains("Pro_Maquinas") Then
            IndiceOperaciones = 102
        End If
        If Conex.DataSource.Contains("Pro_TiposClientes") Then
            IndiceOperaciones = 201
        End If
        If Conex.DataSource.Contains("Pro_Vend") Then
            IndiceOperaciones = 203
        End If
        If Conex.DataSource.Contains("Pro_FormasPago") Then
            IndiceOperaciones = 301
        End If

        If Conex.DataSource.Contains("Pro_FormasEnvio") Then
            IndiceOperaciones = 302
        End If

        If Conex.DataSource.Contains("Pro_Transportistas") Then
            IndiceOperaciones = 304
        End If
        ' "Pro_Cliente_Direcciones" does not contain "Pro_Clientes", because an underscore follows
        ' "Cliente". Only this test applies to it, giving 0.
        If Conex.DataSource.Contains("Pro_Cliente_Direcciones") Then
            IndiceOperaciones = 0
        End If
        If Conex.DataSource.Contains("Pro_ClientesEventuales") Then
            'si es un cliente eventual, utilizamos el indice del cliente normal
            IndiceOperaciones = 101
        End If
        If Conex.DataSource.Contains("Pro_Especialidades") Then
            IndiceOperaciones = 202
        End If

        ' The ICPOper key joins the two identifiers as text before SQL parses it as a number, e.g.
        ' "12" and "7" give ICPOper=127.
        Try
            'Preparamos la consulta con la conexión
            Consulta = "SELECT [ICPasistentes] FROM Pro_OperGuardadas WHERE ICPOper=" & DiscoEmpresa & ProcedimientoEmpresa & ";"

            'Creamos el Adaptador necesario para el comando
            Dim Adaptador As New OleDb.OleDbDataAdapter(Consulta, Conex)

            'Creamos una tabla llenando con los datos del Adaptador
            Dim Tabla As New DataTable
            ' The adapter opens and closes the connection itself if it is closed.
            Adaptador.Fill(Tabla)

            'Generamos un LECTOR con todos los registros resultantes
            lector = Tabla.CreateDataReader

            'Si hay registros, los leemos
            If lector.Read Then

                ' Only the first row counts. If ICPasistentes is DBNull, the assignment throws and
                ' the catch keeps the name-based index.
                IndiceOperaciones = lector.GetValue(0)

            End If
        Catch ex As Exception

        End Try

        'Cerramos los objetos abiertos para liberar recursos
        If lector IsNot Nothing Then
            ' Runs on both the success path and the failure path, because the catch swallows every
            ' error.
            lector.Close()
        End If

        Return IndiceOperaciones

    End Function

    ''' <summary>
    ''' Reads the first Utl_Parametros row whose Pro_Parametro equals indice and maps it by column
    ''' position: column 0 is skipped and columns 1 to 22 fill the fields below. Reordering the
    ''' table's columns changes which colour each getter shows. When no row exists or the query
    ''' fails, the fields keep their previous values.
    ''' </summary>
    Private Sub LeerConfiguracionGeneral(ByVal indice As Integer)
        Dim Consulta As String
        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand  'Utilizado para ejecutar SELECT con parámetros
        Dim lector As DataTableReader = Nothing  'Utilizado para recepcionar datos SELECT

        Try
            'Preparamos la consulta con la conexión
            Consulta = "SELECT * FROM Utl_Parametros WHERE Pro_Parametro=" & indice

            'Creamos el Adaptador necesario para el comando
            Dim Adaptador As New OleDb.OleDbDataAdapter(Consulta, Conex)

            'Creamos una tabla llenando con los datos del Adaptador
            Dim Tabla As New DataTable
            Dim numReg As Integer = Adaptador.Fill(Tabla)

            'Generamos un LECTOR con todos los registros resultantes
            lector = Tabla.CreateDataReader

            'Si hay registros, los leemos
            If lector.Read Then

                ' IIf evaluates both arguments. A DBNull column stores the number 0, which becomes
                ' "0" in the String field; the getters reject that and use their fallback.
                ColorPadre = IIf(IsDBNull(lector(1)), 0, lector(1))
                Colorhijo = IIf(IsDBNull(lector(2)), 0, lector(2))
                ColorNieto = IIf(IsDBNull(lector(3)), 0, lector(3))
                ColorBisNieto = IIf(IsDBNull(lector(4)), 0, lector(4))
                ColorBnDeshabilitado = IIf(IsDBNull(lector(5)), 0, lector(5))
                ' Ordinal 6 goes to ColorBnMagenta and ordinal 7 to ColorBnPestana, the reverse of
                ' their declaration order.
                ColorBnMagenta = IIf(IsDBNull(lector(6)), 0, lector(6))
                ColorBnPestana = IIf(IsDBNull(lector(7)), 0, lector(7))
                ColorBnAutollenar = IIf(IsDBNull(lector(8)), 0, lector(8))
                ColorBnZoom1 = IIf(IsDBNull(lector(9)), 0, lector(9))
                ColorBnZoom2 = IIf(IsDBNull(lector(10)), 0, lector(10))
                ColorBnZoom3 = IIf(IsDBNull(lector(11)), 0, lector(11))
                ColorBnZoom4 = IIf(IsDBNull(lector(12)), 0, lector(12))
                ColorTextPestana = IIf(IsDBNull(lector(13)), 0, lector(13))
                ColorTextBnDeshabilitado = IIf(IsDBNull(lector(14)), 0, lector(14))
                ColorTextBnPestana = IIf(IsDBNull(lector(15)), 0, lector(15))
                ColorTextBnMagenta = IIf(IsDBNull(lector(16)), 0, lector(16))
                ColorTextBnAutollenar = IIf(IsDBNull(lector(17)), 0, lector(17))
                ColorTextBnZoom1 = IIf(IsDBNull(lector(18)), 0, lector(18))
                ColorTextBnZoom2 = IIf(IsDBNull(lector(19)), 0, lector(19))
                ColorTextBnZoom3 = IIf(IsDBNull(lector(20)), 0, lector(20))
                ColorTextBnZoom4 = IIf(IsDBNull(lector(21)), 0, lector(21))
                ColorCampo4 = IIf(IsDBNull(lector(22)), 0, lector(22))


            End If

            lector.Close()

        Catch ex As Exception

        End Try

        'Cerramos los objetos abiertos para liberar recursos
        If Cmd IsNot Nothing Then
            Cmd.Dispose()
        End If

        If lector IsNot Nothing Then
            lector.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns True when Pro_OperAdmin has at least one row for this company with Formulario equal
    ''' to formulario and Campo equal to the form name taken from the caller. If the caller name
    ''' contains "planificador_" in any letter case, the argument is replaced with "Planificador".
    ''' </summary>
    Public Function ObtenerRestriccionModificar(formulario As String) As Boolean
        ObtenerRestriccionModificar = False

        'Obtenemos el nombre del formulario actual
        Dim NombreFormulario As String = NombreLlamador
        If LCase(NombreLlamador).Contains(LCase("Planificador_")) Then
            formulario = "Planificador"
        End If
        If NombreLlamador.Contains("-") Then
            'Separamos el nombre del formulario
            NombreFormulario = NombreLlamador.Split("-"c)(1)
        End If

        Dim PartesDevueltas() As String

        ' Single quotes are doubled so each name stays inside its SQL literal. The company
        ' identifiers are inserted unquoted.
        PartesDevueltas = {"SELECT * FROM Pro_OperAdmin WHERE [Formulario]='", Replace(formulario, "'", "''"), "' AND [Campo]='", Replace(NombreFormulario, "'", "''"), "' AND [discoempresa]=", DiscoEmpresa, " AND [procedimientoempresa]=", ProcedimientoEmpresa, ";"}
        Dim Consulta As String = String.Concat(PartesDevueltas)

        Dim BScon As ConexionBD = New ConexionBD(Conex)
        Dim lector As DataTableReader = BScon.ConsultaBD_DataTableReader(Consulta)

        ' The first row alone decides the result; how many rows match is not checked.
        If lector.Read Then
            ObtenerRestriccionModificar = True
        End If

        lector.Close()

    End Function

    ''' <summary>
    ''' Queries the same table with the roles swapped: the form name goes to Formulario and
    ''' ModuloAplicacion goes to Campo. Returns the Condiciones value of every matching row, or an
    ''' empty list when none match.
    ''' </summary>
    Private Function RellenarListaAdminCampos(ModuloAplicacion As String) As List(Of String)
        RellenarListaAdminCampos = New List(Of String)
        'Obtenemos el nombre del formulario actual
        Dim NombreFormulario As String = NombreLlamador
        If NombreLlamador.Contains("-") Then
            NombreFormulario = NombreLlamador.Split("-"c)(1)
        End If

        Dim PartesDevueltas() As String
        ' DiscoEmpresa goes to [discoempresa] and ProcedimientoEmpresa goes to
        ' [procedimientoempresa].
        PartesDevueltas = {"SELECT * FROM Pro_OperAdmin WHERE [Formulario]='", Replace(NombreFormulario, "'", "''"), "' AND [Campo]='", Replace(ModuloAplicacion, "'", "''"), "' AND [discoempresa]=", DiscoEmpresa, " AND [procedimientoempresa]=", ProcedimientoEmpresa, ";"}
        Dim Consulta As String = String.Concat(PartesDevueltas)
        Dim BScon As ConexionBD = New ConexionBD(Conex)
        Dim lector As DataTableReader = BScon.ConsultaBD_DataTableReader(Consulta)

        While lector.Read
            ' lector!Condiciones is a lookup by column name. A missing column throws here, and
            ' since there is no catch, the error reaches the caller.
            RellenarListaAdminCampos.Add(lector!Condiciones)
        End While
        lector.Close()

    End Function


    ''' <summary>
    ''' Sets the stored "SIGUIENTE INDICECOL" value to the larger of the counter and the form's
    ''' index plus one. For example, an index of 150 against a counter of 150 writes 151.
    ''' </summary>
    Public Sub AumentarIndicecol()

        Dim Consulta As String
        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand  'Utilizado para ejecutar SELECT con parámetros
        Dim lector As DataTableReader = Nothing  'Utilizado para recepcionar datos SELECT
        ' 999 remains when no counter row exists; in that case the later UPDATE matches no row and
        ' nothing changes.
        Dim IndiceMaximo As Integer = 999
        ' ObtenerIndicecol runs its own queries before the counter is read.
        Dim IndiceFormularioActual As Integer = ObtenerIndicecol()


        Try
            'Preparamos la consulta con la conexión
            Consulta = "SELECT ICPOper FROM Pro_OperGuardadas WHERE ICPDescripcion='SIGUIENTE INDICECOL'"

            'Creamos el Adaptador necesario para el comando
            Dim Adaptador As New OleDb.OleDbDataAdapter(Consulta, Conex)

            'Creamos una tabla llenando con los datos del Adaptador
            Dim Tabla As New DataTable
            Dim numReg As Integer = Adaptador.Fill(Tabla)

            'Generamos un LECTOR con todos los registros resultantes
            lector = Tabla.CreateDataReader

            'Si hay registros, los leemos
            If lector.Read Then

                IndiceMaximo = lector.GetValue(0)

            End If

            'si el indice actual del formulario es inferior al que existe, es que hay un hueco en el conjunto de indices
            If IndiceFormularioActual < IndiceMaximo Then
                ' For example, a form index of 101 against a counter of 150 writes 150 again, while an
                ' index of 200 against 150 writes 201.
                IndiceFormularioActual = IndiceMaximo - 1
            End If

            'Creamos la consulta para darle un nuevo valor a la propiedad
            Consulta = "Update Pro_OperGuardadas SET[ICPOper]=" & IndiceFormularioActual + 1 & " WHERE ICPdescripcion='SIGUIENTE INDICECOL';"
            Cmd = New OleDb.OleDbCommand(Consulta, Conex)

            ' Unlike the adapter, ExecuteNonQuery needs Conex already open. Any failure is
            ' swallowed and leaves the counter as it was.
            Dim numActualizados As Integer = Cmd.ExecuteNonQuery()


        Catch ex As Exception

        End Try

        'Cerramos los objetos abiertos para liberar recursos
        If Cmd IsNot Nothing Then
            Cmd.Dispose()
        End If

        If lector IsNot Nothing Then
            lector.Close()
        End If

    End Sub

    ''' <summary>
    ''' Adds the whole Cadena, not the individual matches, when it is longer than 4 characters and,
    ''' once lowercased, holds a run of at least four characters from a-z, 0-9 or underscore.
    ''' "cod_cliente" is added, "a-b-c-d" has no such run, and "abcd" fails the length test.
    ''' Accented letters do not count toward a run, and the same string can be added more than once.
    ''' </summary>
    Private Sub RellenarColumnasAdminGlobalCampos(ByVal Cadena As String)

        'si la longitud de la cadena es superior a 4, buscamos si hay varios campos
        If Cadena.Length > 4 Then

            'definimos la expresion a usar
            Dim Expresion As New Regex("[a-z0-9_]{4,}")

            'buscamos las coincidencias a partir de la cadena
            Dim ListCoincidencias As MatchCollection = Expresion.Matches(LCase(Cadena))

            'si se han encontrado coincidencias, las añadimos en el array
            If ListCoincidencias.Count > 0 Then
                ListaColumnasAdminGlobal.Add(Cadena)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the caller name already has a row in Pro_DeshabilitarCampos. Otherwise it
    ''' inserts that name and returns False, so the first instance created for a caller registers it
    ''' and later instances get True.
    ''' </summary>
    Private Function TieneRestriccionModificar() As Boolean
        TieneRestriccionModificar = False

        Dim ConexTempo As ConexionBD = New ConexionBD(Conex)

        'buscamos si hay una restriccion de modificar marcada para el formulario actual
        Dim dr1 As DataTableReader = ConexTempo.ConsultaBD_DataTableReader("SELECT * FROM Pro_DeshabilitarCampos WHERE DeshabilCampo='" & Replace(NombreLlamador, "'", "''") & "';")
        If dr1.Read Then
            TieneRestriccionModificar = True
        Else

            'insertamos el formulario
            Dim numFilas As Integer = ConexTempo.GrabacionBD("INSERT INTO Pro_DeshabilitarCampos(DeshabilCampo) VALUES ('" & Replace(NombreLlamador, "'", "''") & "');")

        End If

        dr1.Close()


    End Function
End Class
End Namespace
