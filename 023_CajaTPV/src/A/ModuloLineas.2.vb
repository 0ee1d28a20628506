Imports Caja_TPV
Imports System.Data.OleDb

Namespace Global.A
Partial Module ModuloLineas

    Partial Public Class LineaConTabla
        ''' <summary>
        ''' Immutable record of a Long, three strings, a Boolean and a Double. It also carries the
        ''' table loaded for the Long when the instance is created.
        ''' </summary>
        Private _codigo As Long
        Private _nombre As String
        Private _texto3 As String
        Private _texto4 As String
        Private _indicador5 As Boolean
        Private _valor6 As Double

        ''' <summary>
        ''' The connection must not be Nothing, because the adapter needs it when the table is
        ''' filled. The Long argument is stored as-is and also used to select the rows that are
        ''' loaded.
        ''' </summary>
        Public Sub New(ByVal cnx As OleDbConnection, ByVal conexionBD As Utilidades.ConexionBD, ByVal codigo As Long, ByVal nombre As String, ByVal texto3 As String, ByVal texto4 As String, ByVal indicador5 As Boolean, ByVal valor6 As Double)
            ' The stored value and the one passed to the query come from the same argument. This
            ' keeps the loaded rows matched to the value the record reports.
            _codigo = codigo
            _nombre = nombre
            _texto3 = texto3
            _texto4 = texto4
            _indicador5 = indicador5
            _valor6 = valor6

            ' The database read runs inside the constructor, after every field is set. Each new
            ' instance costs one query. A failing query throws out of New, so no half-built
            ' instance reaches the caller.
            _tabla = CargarTabla(cnx, conexionBD, codigo)
        End Sub

        ''' <summary>
        ''' Returns the first constructor argument unchanged. It is not re-read from the loaded
        ''' rows.
        ''' </summary>
        Public ReadOnly Property Codigo() As Long
            Get
                Return _codigo
            End Get
        End Property
        Public ReadOnly Property Nombre() As String
            Get
                Return _nombre
            End Get
        End Property
        Public ReadOnly Property Texto3() As String
            Get
                Return _texto3
            End Get
        End Property
        Public ReadOnly Property Texto4() As String
            Get
                Return _texto4
            End Get
        End Property
        Public ReadOnly Property Indicador5() As Boolean
            Get
                Return _indicador5
            End Get
        End Property
        Public ReadOnly Property Valor6() As Double
            Get
                Return _valor6
            End Get
        End Property

        ''' <summary>
        ''' Held as Object, so readers must cast it to DataTable before use. It is filled during
        ''' construction and reflects the database at that moment, not later changes.
        ''' </summary>
        Private _tabla As Object
        ''' <summary>
        ''' Returns the table loaded in the constructor. Repeated reads return the same object and
        ''' do not query the database again.
        ''' </summary>
        Public ReadOnly Property Tabla() As Object
            Get
                Return _tabla
            End Get
        End Property

        ''' <summary>
        ''' Returns the table filled from one query, typed as Object. The numeric argument is the
        ''' only variable part of the query text. The connection argument is handed to the adapter,
        ''' which runs the query on it.
        ''' </summary>
        Private Function CargarTabla(ByVal cnx As OleDbConnection, ByVal conexionBD As Utilidades.ConexionBD, ByVal codigo As Long) As Object
            Dim strSQL As String = ""

            ' The Long is concatenated between two fixed fragments, so its text is only digits
            ' with an optional minus sign. For example, 42 contributes "42" and -7 contributes
            ' "-7".
            strSQL = TextosLineas.Texto(121737) & codigo & TextosLineas.Texto(122665)

            Dim adaptador As OleDbDataAdapter
            Dim ds As New DataSet
            ' Fill opens the connection if it is closed and closes it again afterwards. A
            ' connection that is already open is left open, so the caller keeps ownership of its
            ' state.
            adaptador = New OleDbDataAdapter(strSQL, cnx)
            ds.Reset()
            ' The same table name is used here and on the next line. If the two ever differ,
            ' Tables() returns Nothing instead of the filled table.
            adaptador.Fill(ds, TextosLineas.Texto(122746))
            ' A query that matches no rows still yields the named table, with its columns and zero
            ' rows. Callers can test the row count rather than checking for Nothing.
            Return ds.Tables(TextosLineas.Texto(122746))
        End Function

    End Class

    ''' <summary>
    ''' Immutable record of seven strings and a Double, all set once in the constructor. Property
    ''' names mostly reuse the parameter names, so each property returns the argument of the same
    ''' name.
    ''' </summary>
    Public Class LineaAuxiliar
        Private _codigo As String
        Private _nombre As String
        Private _texto3 As String
        Private _texto4 As String
        Private _texto5 As String
        Private _texto6 As String
        Private _texto7 As String
        Private _valor8 As Double

        Public Sub New(ByVal codigo As String, ByVal nombre As String, ByVal texto3 As String, ByVal texto4 As String, ByVal texto5 As String, ByVal texto6 As String, ByVal texto7 As String, ByVal valor8 As Double)
            _codigo = codigo
            _nombre = nombre
            _texto3 = texto3
            _texto4 = texto4
            _texto5 = texto5
            _texto6 = texto6
            _texto7 = texto7
            _valor8 = valor8
        End Sub
        ''' <summary>
        ''' Returns the first constructor argument.
        ''' </summary>
        Public ReadOnly Property Codigo() As String
            Get
                Return _codigo
            End Get
        End Property
        Public ReadOnly Property Nombre() As String
            Get
                Return _nombre
            End Get
        End Property
        Public ReadOnly Property Texto3() As String
            Get
                Return _texto3
            End Get
        End Property
        Public ReadOnly Property Texto4() As String
            Get
                Return _texto4
            End Get
        End Property
        Public ReadOnly Property Texto5() As String
            Get
                Return _texto5
            End Get
        End Property
        ''' <summary>
        ''' Returns the sixth constructor argument.
        ''' </summary>
        Public ReadOnly Property Texto6() As String
            Get
                Return _texto6
            End Get
        End Property
        Public ReadOnly Property Texto7() As String
            Get
                Return _texto7
            End Get
        End Property
        Public ReadOnly Property Valor8() As Double
            Get
                Return _valor8
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Record of five strings, four Doubles, a Boolean and two more Doubles. Only
    ''' Nombre can change after construction; everything else stays as
    ''' passed in.
    ''' </summary>
    Public Class LineaVenta
        Private _codigo As String
        Private _nombre As String
        Private _texto3 As String
        Private _texto4 As String
        Private _texto5 As String
        Private _valor6 As Double
        Private _unidades As Double
        Private _valor8 As Double
        Private _valor9 As Double
        Private _indicador10 As Boolean
        Private _valor11 As Double
        Private _valor12 As Double

        Public Sub New(ByVal codigo As String, ByVal nombre As String, ByVal texto3 As String, ByVal texto4 As String, ByVal texto5 As String, ByVal valor6 As Double, ByVal unidades As Double, ByVal valor8 As Double, ByVal valor9 As Double, ByVal indicador10 As Boolean, ByVal valor11 As Double, ByVal valor12 As Double)
            _codigo = codigo
            _nombre = nombre
            _texto3 = texto3
            _texto4 = texto4
            _texto5 = texto5
            _valor6 = valor6
            _unidades = unidades
            _valor8 = valor8
            _valor9 = valor9
            _indicador10 = indicador10
            _valor11 = valor11
            _valor12 = valor12
        End Sub
        Public ReadOnly Property Codigo() As String
            Get
                Return _codigo
            End Get
        End Property
        ''' <summary>
        ''' The only writable member of this class. Assigning it changes just this one value and
        ''' does not touch the others.
        ''' </summary>
        Public Property Nombre() As String
            Get
                Return _nombre
            End Get
            Set(value As String)
                _nombre = value
            End Set
        End Property
        Public ReadOnly Property Texto3() As String
            Get
                Return _texto3
            End Get
        End Property
        Public ReadOnly Property Texto4() As String
            Get
                Return _texto4
            End Get
        End Property
        ''' <summary>
        ''' Returns the fifth constructor argument.
        ''' </summary>
        Public ReadOnly Property Texto5() As String
            Get
                Return _texto5
            End Get
        End Property
        Public ReadOnly Property Valor6() As Double
            Get
                Return _valor6
            End Get
        End Property
        Public ReadOnly Property Unidades() As Double
            Get
                Return _unidades
            End Get
        End Property
        Public ReadOnly Property Valor8() As Double
            Get
                Return _valor8
            End Get
        End Property
        Public ReadOnly Property Valor9() As Double
            Get
                Return _valor9
            End Get
        End Property
        Public ReadOnly Property Indicador10() As Boolean
            Get
                Return _indicador10
            End Get
        End Property

        ''' <summary>
        ''' Returns the eleventh constructor argument.
        ''' </summary>
        Public ReadOnly Property Valor11() As Double
            Get
                Return _valor11
            End Get
        End Property
        ''' <summary>
        ''' Returns the twelfth and last constructor argument.
        ''' </summary>
        Public ReadOnly Property Valor12() As Double
            Get
                Return _valor12
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Immutable pair of a String and a Long, fixed at construction.
    ''' </summary>
    Public Class ParTextoNumero
        Private _texto As String
        Private _numero As Long

        Public Sub New(ByVal texto As String, ByVal numero As Long)
            _texto = texto
            _numero = numero
        End Sub
        ''' <summary>
        ''' Returns the String passed first to the constructor.
        ''' </summary>
        Public ReadOnly Property Texto() As String
            Get
                Return _texto
            End Get
        End Property
        ''' <summary>
        ''' Returns the Long passed second to the constructor.
        ''' </summary>
        Public ReadOnly Property Numero() As Long
            Get
                Return _numero
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Immutable record of five strings and a Boolean. Its property names match those of the
    ''' neighbouring string records, so code can read them alike, but the types are not
    ''' interchangeable.
    ''' </summary>
    Public Class LineaTextosIndicador
        Private _codigo As String
        Private _nombre As String
        Private _texto3 As String
        Private _texto4 As String
        Private _texto5 As String
        Private _indicador6 As Boolean

        Public Sub New(ByVal codigo As String, ByVal nombre As String, ByVal texto3 As String, ByVal texto4 As String, ByVal texto5 As String, ByVal indicador6 As Boolean)
            _codigo = codigo
            _nombre = nombre
            _texto3 = texto3
            _texto4 = texto4
            _texto5 = texto5
            _indicador6 = indicador6
        End Sub
        Public ReadOnly Property Codigo() As String
            Get
                Return _codigo
            End Get
        End Property
        Public ReadOnly Property Nombre() As String
            Get
                Return _nombre
            End Get
        End Property
        Public ReadOnly Property Texto3() As String
            Get
                Return _texto3
            End Get
        End Property
        Public ReadOnly Property Texto4() As String
            Get
                Return _texto4
            End Get
        End Property
        Public ReadOnly Property Texto5() As String
            Get
                Return _texto5
            End Get
        End Property

        ''' <summary>
        ''' Returns the Boolean, the sixth and last constructor argument.
        ''' </summary>
        Public ReadOnly Property Indicador6() As Boolean
            Get
                Return _indicador6
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Five-string immutable record visible only inside this assembly. It has the same layout as
    ''' LineaTextos2, but the two are distinct types, so one cannot be passed
    ''' where the other is expected.
    ''' </summary>
    Friend Class LineaTextos1
        Private _codigo As String
        Private _nombre As String
        Private _texto3 As String
        Private _texto4 As String
        Private _texto5 As String

        Public Sub New(ByVal codigo As String, ByVal nombre As String, ByVal texto3 As String, ByVal texto4 As String, ByVal texto5 As String)
            _codigo = codigo
            _nombre = nombre
            _texto3 = texto3
            _texto4 = texto4
            _texto5 = texto5
        End Sub
        Public ReadOnly Property Codigo() As String
            Get
                Return _codigo
            End Get
        End Property
        Public ReadOnly Property Nombre() As String
            Get
                Return _nombre
            End Get
        End Property
        Public ReadOnly Property Texto3() As String
            Get
                Return _texto3
            End Get
        End Property
        Public ReadOnly Property Texto4() As String
            Get
                Return _texto4
            End Get
        End Property
        Public ReadOnly Property Texto5() As String
            Get
                Return _texto5
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Five-string immutable record visible only inside this assembly. It is separate from
    ''' LineaTextos1 despite the identical layout.
    ''' </summary>
    Friend Class LineaTextos2
        Private _codigo As String
        Private _nombre As String
        Private _texto3 As String
        Private _texto4 As String
        Private _texto5 As String

        Public Sub New(ByVal codigo As String, ByVal nombre As String, ByVal texto3 As String, ByVal texto4 As String, ByVal texto5 As String)
            _codigo = codigo
            _nombre = nombre
            _texto3 = texto3
            _texto4 = texto4
            _texto5 = texto5
        End Sub
        Public ReadOnly Property Codigo() As String
            Get
                Return _codigo
            End Get
        End Property
        Public ReadOnly Property Nombre() As String
            Get
                Return _nombre
            End Get
        End Property
        Public ReadOnly Property Texto3() As String
            Get
                Return _texto3
            End Get
        End Property
        Public ReadOnly Property Texto4() As String
            Get
                Return _texto4
            End Get
        End Property
        Public ReadOnly Property Texto5() As String
            Get
                Return _texto5
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Fully mutable record of a Long and four Doubles. Properties are listed in a different order
    ''' from the constructor parameters, so match them by the mapping noted on each property.
    ''' </summary>
    Public Class LineaValores
        Private _numero1 As Long
        Private _valor2 As Double
        Private _valor3 As Double
        Private _valor4 As Double
        Private _valor5 As Double

        Public Sub New(ByVal numero1 As Long, ByVal valor2 As Double, ByVal valor3 As Double, ByVal valor4 As Double, ByVal valor5 As Double)
            _numero1 = numero1
            _valor2 = valor2
            _valor3 = valor3
            _valor4 = valor4
            _valor5 = valor5
        End Sub

        ''' <summary>
        ''' Maps to the fifth constructor argument. The setter accepts any Double, including
        ''' negative values and NaN.
        ''' </summary>
        Public Property Valor5() As Double
            Get
                Return _valor5
            End Get
            Set(ByVal value As Double)
                _valor5 = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the first constructor argument, the only Long in this record.
        ''' </summary>
        Public Property Numero1() As Long
            Get
                Return _numero1
            End Get
            Set(ByVal value As Long)
                _numero1 = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the second constructor argument.
        ''' </summary>
        Public Property Valor2() As Double
            Get
                Return _valor2
            End Get
            Set(ByVal value As Double)
                _valor2 = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the third constructor argument.
        ''' </summary>
        Public Property Valor3() As Double
            Get
                Return _valor3
            End Get
            Set(ByVal value As Double)
                _valor3 = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the fourth constructor argument.
        ''' </summary>
        Public Property Valor4() As Double
            Get
                Return _valor4
            End Get
            Set(ByVal value As Double)
                _valor4 = value
            End Set
        End Property

    End Class

End Module
End Namespace
