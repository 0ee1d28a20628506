Imports Caja_TPV
Imports System.Data.OleDb

Namespace Global.A
Partial Module c49847e630e7cf6c8a4b79b7faa1ee283

    Partial Public Class c236362a4ff6ec9b5020c590b211cc8eb
        ''' <summary>
        ''' Immutable record of a Long, three strings, a Boolean and a Double. It also carries the
        ''' table loaded for the Long when the instance is created.
        ''' </summary>
        Private ced79c7146161b6ca00629b7fdb269d2b As Long
        Private c920d9b54312a7d35b81b5216084e8be8 As String
        Private cee23682a38acfc3713eed5604d12a748 As String
        Private ce1db9f5acac46dc4e45ee008ea9ecf40 As String
        Private cce5f9c89a5b5e0552f73135edc6d2cd6 As Boolean
        Private c8fd5cad6201687787e454772040e6b6f As Double

        ''' <summary>
        ''' The connection must not be Nothing, because the adapter needs it when the table is
        ''' filled. The Long argument is stored as-is and also used to select the rows that are
        ''' loaded.
        ''' </summary>
        Public Sub New(ByVal c16ddb025bab8dd7bed06e7bc6ff5b905 As OleDbConnection, ByVal c8c325b12392febcfa2a4701dd2b933cf As Utilidades.ConexionBD, ByVal c4f99f4d527a5c6b073e1a7a59db68b3d As Long, ByVal c4ed5d485639254c5d5d39b079dd65462 As String, ByVal c0a8f68c3006bd12f00d0a6c784dfb309 As String, ByVal cd4a6b2e7b300bf4b4e978b931db89bab As String, ByVal cf5a57a63efcb12a18439147565858052 As Boolean, ByVal c0067d6fbd8cfd22cdac6fcc7ae3e08cd As Double)
            ' The stored value and the one passed to the query come from the same argument. This
            ' keeps the loaded rows matched to the value the record reports.
            ced79c7146161b6ca00629b7fdb269d2b = c4f99f4d527a5c6b073e1a7a59db68b3d
            c920d9b54312a7d35b81b5216084e8be8 = c4ed5d485639254c5d5d39b079dd65462
            cee23682a38acfc3713eed5604d12a748 = c0a8f68c3006bd12f00d0a6c784dfb309
            ce1db9f5acac46dc4e45ee008ea9ecf40 = cd4a6b2e7b300bf4b4e978b931db89bab
            cce5f9c89a5b5e0552f73135edc6d2cd6 = cf5a57a63efcb12a18439147565858052
            c8fd5cad6201687787e454772040e6b6f = c0067d6fbd8cfd22cdac6fcc7ae3e08cd

            ' The database read runs inside the constructor, after every field is set. Each new
            ' instance costs one query. A failing query throws out of New, so no half-built
            ' instance reaches the caller.
            c5a702629e8b74c99fa446178183a1921 = c3d4c34cfaa3ac0938d9b62b75b4d1061(c16ddb025bab8dd7bed06e7bc6ff5b905, c8c325b12392febcfa2a4701dd2b933cf, c4f99f4d527a5c6b073e1a7a59db68b3d)
        End Sub

        ''' <summary>
        ''' Returns the first constructor argument unchanged. It is not re-read from the loaded
        ''' rows.
        ''' </summary>
        Public ReadOnly Property c261e7cf53e4708bb4b83705143ed0345() As Long
            Get
                Return ced79c7146161b6ca00629b7fdb269d2b
            End Get
        End Property
        Public ReadOnly Property c3669553abadb778cf77ac97c2dab6b1a() As String
            Get
                Return c920d9b54312a7d35b81b5216084e8be8
            End Get
        End Property
        Public ReadOnly Property cc25112838e021dc632b032ff12c66f21() As String
            Get
                Return cee23682a38acfc3713eed5604d12a748
            End Get
        End Property
        Public ReadOnly Property c9a3eb619ae6ab7a497abfd42fed84de2() As String
            Get
                Return ce1db9f5acac46dc4e45ee008ea9ecf40
            End Get
        End Property
        Public ReadOnly Property c5cbcf5d42a41e49c2717e0696b04a91e() As Boolean
            Get
                Return cce5f9c89a5b5e0552f73135edc6d2cd6
            End Get
        End Property
        Public ReadOnly Property cee3265910bc3f86910a0739b246f2caf() As Double
            Get
                Return c8fd5cad6201687787e454772040e6b6f
            End Get
        End Property

        ''' <summary>
        ''' Held as Object, so readers must cast it to DataTable before use. It is filled during
        ''' construction and reflects the database at that moment, not later changes.
        ''' </summary>
        Private c5a702629e8b74c99fa446178183a1921 As Object
        ''' <summary>
        ''' Returns the table loaded in the constructor. Repeated reads return the same object and
        ''' do not query the database again.
        ''' </summary>
        Public ReadOnly Property cfd537639eee3aef3ad43edb2e17b8d10() As Object
            Get
                Return c5a702629e8b74c99fa446178183a1921
            End Get
        End Property

        ''' <summary>
        ''' Returns the table filled from one query, typed as Object. The numeric argument is the
        ''' only variable part of the query text. The connection argument is handed to the adapter,
        ''' which runs the query on it.
        ''' </summary>
        Private Function c3d4c34cfaa3ac0938d9b62b75b4d1061(ByVal c16ddb025bab8dd7bed06e7bc6ff5b905 As OleDbConnection, ByVal c8c325b12392febcfa2a4701dd2b933cf As Utilidades.ConexionBD, ByVal c4f99f4d527a5c6b073e1a7a59db68b3d As Long) As Object
            Dim strSQL As String = ""
            Dim strAux As String = ""

            ' The Long is concatenated between two fixed fragments, so its text is only digits
            ' with an optional minus sign. For example, 42 contributes "42" and -7 contributes
            ' "-7".
            strSQL = c8bc10cb5d25b7161c1a6f181b2f5607a.c2116125bdef47f9f4bdc5304693b00c1(121737) & c4f99f4d527a5c6b073e1a7a59db68b3d & c8bc10cb5d25b7161c1a6f181b2f5607a.c2116125bdef47f9f4bdc5304693b00c1(122665)

            Dim adaptador As OleDbDataAdapter
            Dim ds As New DataSet
            ' Fill opens the connection if it is closed and closes it again afterwards. A
            ' connection that is already open is left open, so the caller keeps ownership of its
            ' state.
            adaptador = New OleDbDataAdapter(strSQL, c16ddb025bab8dd7bed06e7bc6ff5b905)
            ds.Reset()
            ' The same table name is used here and on the next line. If the two ever differ,
            ' Tables() returns Nothing instead of the filled table.
            adaptador.Fill(ds, c8bc10cb5d25b7161c1a6f181b2f5607a.c2116125bdef47f9f4bdc5304693b00c1(122746))
            ' A query that matches no rows still yields the named table, with its columns and zero
            ' rows. Callers can test the row count rather than checking for Nothing.
            Return ds.Tables(c8bc10cb5d25b7161c1a6f181b2f5607a.c2116125bdef47f9f4bdc5304693b00c1(122746))
        End Function

    End Class

    ''' <summary>
    ''' Immutable record of seven strings and a Double, all set once in the constructor. Property
    ''' names mostly reuse the parameter names, so each property returns the argument of the same
    ''' name.
    ''' </summary>
    Public Class cc12efc7bed29f24a59d2f7bf958deaba
        Private ced79c7146161b6ca00629b7fdb269d2b As String
        Private c920d9b54312a7d35b81b5216084e8be8 As String
        Private cee23682a38acfc3713eed5604d12a748 As String
        Private cffdaa36268fda09302f07b6c667b6b6a As String
        Private cd483940c51a8359373d195a175e264fb As String
        Private ce1db9f5acac46dc4e45ee008ea9ecf40 As String
        Private c8b768289fc2cbc960364ff50fa2f7439 As String
        Private c3f976b6855a4d47e33477ba962354771 As Double

        Public Sub New(ByVal c4f99f4d527a5c6b073e1a7a59db68b3d As String, ByVal c4ed5d485639254c5d5d39b079dd65462 As String, ByVal c0a8f68c3006bd12f00d0a6c784dfb309 As String, ByVal cfac023fc71c5fefc26335072f8d9affe As String, ByVal caedd911af497ab7ef57644c8d3c0ad08 As String, ByVal c1d20022bbad0dd2f73b82c5bfd14a1b9 As String, ByVal cd30cdfb41f32c65da303de03fd7a9784 As String, ByVal cc6dcd10c37949601f48836b81dd982ef As Double)
            ced79c7146161b6ca00629b7fdb269d2b = c4f99f4d527a5c6b073e1a7a59db68b3d
            c920d9b54312a7d35b81b5216084e8be8 = c4ed5d485639254c5d5d39b079dd65462
            cee23682a38acfc3713eed5604d12a748 = c0a8f68c3006bd12f00d0a6c784dfb309
            cffdaa36268fda09302f07b6c667b6b6a = cfac023fc71c5fefc26335072f8d9affe
            cd483940c51a8359373d195a175e264fb = caedd911af497ab7ef57644c8d3c0ad08
            ce1db9f5acac46dc4e45ee008ea9ecf40 = c1d20022bbad0dd2f73b82c5bfd14a1b9
            c8b768289fc2cbc960364ff50fa2f7439 = cd30cdfb41f32c65da303de03fd7a9784
            c3f976b6855a4d47e33477ba962354771 = cc6dcd10c37949601f48836b81dd982ef
        End Sub
        ''' <summary>
        ''' Returns the first constructor argument, whose parameter name differs from this property
        ''' name.
        ''' </summary>
        Public ReadOnly Property c1ad6a945ab087d7e3a180fe59931fc36() As String
            Get
                Return ced79c7146161b6ca00629b7fdb269d2b
            End Get
        End Property
        Public ReadOnly Property c4ed5d485639254c5d5d39b079dd65462() As String
            Get
                Return c920d9b54312a7d35b81b5216084e8be8
            End Get
        End Property
        Public ReadOnly Property c0a8f68c3006bd12f00d0a6c784dfb309() As String
            Get
                Return cee23682a38acfc3713eed5604d12a748
            End Get
        End Property
        Public ReadOnly Property cfac023fc71c5fefc26335072f8d9affe() As String
            Get
                Return cffdaa36268fda09302f07b6c667b6b6a
            End Get
        End Property
        Public ReadOnly Property caedd911af497ab7ef57644c8d3c0ad08() As String
            Get
                Return cd483940c51a8359373d195a175e264fb
            End Get
        End Property
        ''' <summary>
        ''' Returns the sixth constructor argument, whose parameter name differs from this property
        ''' name.
        ''' </summary>
        Public ReadOnly Property c8c54f51d04d19070f48d5208fc19df28() As String
            Get
                Return ce1db9f5acac46dc4e45ee008ea9ecf40
            End Get
        End Property
        Public ReadOnly Property cd30cdfb41f32c65da303de03fd7a9784() As String
            Get
                Return c8b768289fc2cbc960364ff50fa2f7439
            End Get
        End Property
        Public ReadOnly Property cc6dcd10c37949601f48836b81dd982ef() As Double
            Get
                Return c3f976b6855a4d47e33477ba962354771
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Record of five strings, four Doubles, a Boolean and two more Doubles. Only
    ''' c4ed5d485639254c5d5d39b079dd65462 can change after construction; everything else stays as
    ''' passed in.
    ''' </summary>
    Public Class ce5b0ccef5d160dd09ea63af7cde7f593
        Private ced79c7146161b6ca00629b7fdb269d2b As String
        Private c920d9b54312a7d35b81b5216084e8be8 As String
        Private cffdaa36268fda09302f07b6c667b6b6a As String
        Private cd483940c51a8359373d195a175e264fb As String
        Private ce1db9f5acac46dc4e45ee008ea9ecf40 As String
        Private cae4dc6769f4fd476df1df25111b8862c As Double
        Private cdf76ae7251b5eafa030f372b81040ebb As Double
        Private ce5c76ad54b84a8a4b1b2cf013e37d5d9 As Double
        Private c6c9756f7505d1e33af2f1ea942c651b3 As Double
        Private c8e1ad1e543820379a9d4b22e0f34c7ec As Boolean
        Private c311679dd1e0cbbf52fc506cd38317a3c As Double
        Private c236bc505ece19961f114967ee202f3e8 As Double

        Public Sub New(ByVal c4f99f4d527a5c6b073e1a7a59db68b3d As String, ByVal c4ed5d485639254c5d5d39b079dd65462 As String, ByVal cfac023fc71c5fefc26335072f8d9affe As String, ByVal caedd911af497ab7ef57644c8d3c0ad08 As String, ByVal c1d20022bbad0dd2f73b82c5bfd14a1b9 As String, ByVal cb1056d6cc68308cc8ce294a605bc3b0d As Double, ByVal c1d67d7ae6a90ae6dd8720f3e2e5c5025 As Double, ByVal cc55145818fff5e0701279f2ccf0f31ad As Double, ByVal c9b52f6ecdc4cad1f9d3d117b3f942149 As Double, ByVal cecb03d799c6697e94c09a8e367737f9e As Boolean, ByVal c044ef3c18d0c3ae654ad8ac36797708f As Double, ByVal c7dbdd5df367719637ca7b0dd0f4d0d8a As Double)
            ced79c7146161b6ca00629b7fdb269d2b = c4f99f4d527a5c6b073e1a7a59db68b3d
            c920d9b54312a7d35b81b5216084e8be8 = c4ed5d485639254c5d5d39b079dd65462
            cffdaa36268fda09302f07b6c667b6b6a = cfac023fc71c5fefc26335072f8d9affe
            cd483940c51a8359373d195a175e264fb = caedd911af497ab7ef57644c8d3c0ad08
            ce1db9f5acac46dc4e45ee008ea9ecf40 = c1d20022bbad0dd2f73b82c5bfd14a1b9
            cae4dc6769f4fd476df1df25111b8862c = cb1056d6cc68308cc8ce294a605bc3b0d
            cdf76ae7251b5eafa030f372b81040ebb = c1d67d7ae6a90ae6dd8720f3e2e5c5025
            ce5c76ad54b84a8a4b1b2cf013e37d5d9 = cc55145818fff5e0701279f2ccf0f31ad
            c6c9756f7505d1e33af2f1ea942c651b3 = c9b52f6ecdc4cad1f9d3d117b3f942149
            c8e1ad1e543820379a9d4b22e0f34c7ec = cecb03d799c6697e94c09a8e367737f9e
            c311679dd1e0cbbf52fc506cd38317a3c = c044ef3c18d0c3ae654ad8ac36797708f
            c236bc505ece19961f114967ee202f3e8 = c7dbdd5df367719637ca7b0dd0f4d0d8a
        End Sub
        Public ReadOnly Property c1ad6a945ab087d7e3a180fe59931fc36() As String
            Get
                Return ced79c7146161b6ca00629b7fdb269d2b
            End Get
        End Property
        ''' <summary>
        ''' The only writable member of this class. Assigning it changes just this one value and
        ''' does not touch the others.
        ''' </summary>
        Public Property c4ed5d485639254c5d5d39b079dd65462() As String
            Get
                Return c920d9b54312a7d35b81b5216084e8be8
            End Get
            Set(value As String)
                c920d9b54312a7d35b81b5216084e8be8 = value
            End Set
        End Property
        Public ReadOnly Property cfac023fc71c5fefc26335072f8d9affe() As String
            Get
                Return cffdaa36268fda09302f07b6c667b6b6a
            End Get
        End Property
        Public ReadOnly Property caedd911af497ab7ef57644c8d3c0ad08() As String
            Get
                Return cd483940c51a8359373d195a175e264fb
            End Get
        End Property
        ''' <summary>
        ''' Returns the fifth constructor argument, whose parameter name differs from this property
        ''' name.
        ''' </summary>
        Public ReadOnly Property c8c54f51d04d19070f48d5208fc19df28() As String
            Get
                Return ce1db9f5acac46dc4e45ee008ea9ecf40
            End Get
        End Property
        Public ReadOnly Property cb1056d6cc68308cc8ce294a605bc3b0d() As Double
            Get
                Return cae4dc6769f4fd476df1df25111b8862c
            End Get
        End Property
        Public ReadOnly Property c1d67d7ae6a90ae6dd8720f3e2e5c5025() As Double
            Get
                Return cdf76ae7251b5eafa030f372b81040ebb
            End Get
        End Property
        Public ReadOnly Property cc55145818fff5e0701279f2ccf0f31ad() As Double
            Get
                Return ce5c76ad54b84a8a4b1b2cf013e37d5d9
            End Get
        End Property
        Public ReadOnly Property c9b52f6ecdc4cad1f9d3d117b3f942149() As Double
            Get
                Return c6c9756f7505d1e33af2f1ea942c651b3
            End Get
        End Property
        Public ReadOnly Property cecb03d799c6697e94c09a8e367737f9e() As Boolean
            Get
                Return c8e1ad1e543820379a9d4b22e0f34c7ec
            End Get
        End Property

        ''' <summary>
        ''' Returns the eleventh constructor argument.
        ''' </summary>
        Public ReadOnly Property c0bde0c5658cae5136c15126c3bff1276() As Double
            Get
                Return c311679dd1e0cbbf52fc506cd38317a3c
            End Get
        End Property
        ''' <summary>
        ''' Returns the twelfth and last constructor argument.
        ''' </summary>
        Public ReadOnly Property c221dd47bcbd2c983ebeb386efdc592b3() As Double
            Get
                Return c236bc505ece19961f114967ee202f3e8
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Immutable pair of a String and a Long, fixed at construction.
    ''' </summary>
    Public Class c442316ec9dc05a6866d3de4a55202ff2
        Private c221185b50403f729a4498c0197c664c5 As String
        Private cb568729e22dd1be165ba85a25c54e876 As Long

        Public Sub New(ByVal ce4abd5d6bd82be2cdb19013d68e30099 As String, ByVal ca46d17e7dc68dff7db0647c1e3416541 As Long)
            c221185b50403f729a4498c0197c664c5 = ce4abd5d6bd82be2cdb19013d68e30099
            cb568729e22dd1be165ba85a25c54e876 = ca46d17e7dc68dff7db0647c1e3416541
        End Sub
        ''' <summary>
        ''' Returns the String passed first to the constructor.
        ''' </summary>
        Public ReadOnly Property c1cb60deeabddb1f99d2cea93de3bea50() As String
            Get
                Return c221185b50403f729a4498c0197c664c5
            End Get
        End Property
        ''' <summary>
        ''' Returns the Long passed second to the constructor.
        ''' </summary>
        Public ReadOnly Property c0a1b9b614f04b48f7213fdcc9c12aa85() As Long
            Get
                Return cb568729e22dd1be165ba85a25c54e876
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Immutable record of five strings and a Boolean. Its property names match those of the
    ''' neighbouring string records, so code can read them alike, but the types are not
    ''' interchangeable.
    ''' </summary>
    Public Class c91a73ea75c5506e054c769c135db6e03
        Private ced79c7146161b6ca00629b7fdb269d2b As String
        Private c920d9b54312a7d35b81b5216084e8be8 As String
        Private cffdaa36268fda09302f07b6c667b6b6a As String
        Private cd483940c51a8359373d195a175e264fb As String
        Private ce1db9f5acac46dc4e45ee008ea9ecf40 As String
        Private c8ee4c600f780ba9c585ec2a444b42942 As Boolean

        Public Sub New(ByVal c4f99f4d527a5c6b073e1a7a59db68b3d As String, ByVal c4ed5d485639254c5d5d39b079dd65462 As String, ByVal cfac023fc71c5fefc26335072f8d9affe As String, ByVal caedd911af497ab7ef57644c8d3c0ad08 As String, ByVal c1d20022bbad0dd2f73b82c5bfd14a1b9 As String, ByVal c9f82e1183dba55f6963a35b4ee01e63c As Boolean)
            ced79c7146161b6ca00629b7fdb269d2b = c4f99f4d527a5c6b073e1a7a59db68b3d
            c920d9b54312a7d35b81b5216084e8be8 = c4ed5d485639254c5d5d39b079dd65462
            cffdaa36268fda09302f07b6c667b6b6a = cfac023fc71c5fefc26335072f8d9affe
            cd483940c51a8359373d195a175e264fb = caedd911af497ab7ef57644c8d3c0ad08
            ce1db9f5acac46dc4e45ee008ea9ecf40 = c1d20022bbad0dd2f73b82c5bfd14a1b9
            c8ee4c600f780ba9c585ec2a444b42942 = c9f82e1183dba55f6963a35b4ee01e63c
        End Sub
        Public ReadOnly Property c1ad6a945ab087d7e3a180fe59931fc36() As String
            Get
                Return ced79c7146161b6ca00629b7fdb269d2b
            End Get
        End Property
        Public ReadOnly Property c4ed5d485639254c5d5d39b079dd65462() As String
            Get
                Return c920d9b54312a7d35b81b5216084e8be8
            End Get
        End Property
        Public ReadOnly Property cfac023fc71c5fefc26335072f8d9affe() As String
            Get
                Return cffdaa36268fda09302f07b6c667b6b6a
            End Get
        End Property
        Public ReadOnly Property caedd911af497ab7ef57644c8d3c0ad08() As String
            Get
                Return cd483940c51a8359373d195a175e264fb
            End Get
        End Property
        Public ReadOnly Property c8c54f51d04d19070f48d5208fc19df28() As String
            Get
                Return ce1db9f5acac46dc4e45ee008ea9ecf40
            End Get
        End Property

        ''' <summary>
        ''' Returns the Boolean, the sixth and last constructor argument.
        ''' </summary>
        Public ReadOnly Property c9f82e1183dba55f6963a35b4ee01e63c() As Boolean
            Get
                Return c8ee4c600f780ba9c585ec2a444b42942
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Five-string immutable record visible only inside this assembly. It has the same layout as
    ''' cfc1213419b67445855bd0749a457d61d, but the two are distinct types, so one cannot be passed
    ''' where the other is expected.
    ''' </summary>
    Friend Class c44316efabf1f1e2b45681c41f5b86c38
        Private ced79c7146161b6ca00629b7fdb269d2b As String
        Private c920d9b54312a7d35b81b5216084e8be8 As String
        Private cffdaa36268fda09302f07b6c667b6b6a As String
        Private cd483940c51a8359373d195a175e264fb As String
        Private ce1db9f5acac46dc4e45ee008ea9ecf40 As String

        Public Sub New(ByVal c4f99f4d527a5c6b073e1a7a59db68b3d As String, ByVal c4ed5d485639254c5d5d39b079dd65462 As String, ByVal cfac023fc71c5fefc26335072f8d9affe As String, ByVal caedd911af497ab7ef57644c8d3c0ad08 As String, ByVal c1d20022bbad0dd2f73b82c5bfd14a1b9 As String)
            ced79c7146161b6ca00629b7fdb269d2b = c4f99f4d527a5c6b073e1a7a59db68b3d
            c920d9b54312a7d35b81b5216084e8be8 = c4ed5d485639254c5d5d39b079dd65462
            cffdaa36268fda09302f07b6c667b6b6a = cfac023fc71c5fefc26335072f8d9affe
            cd483940c51a8359373d195a175e264fb = caedd911af497ab7ef57644c8d3c0ad08
            ce1db9f5acac46dc4e45ee008ea9ecf40 = c1d20022bbad0dd2f73b82c5bfd14a1b9
        End Sub
        Public ReadOnly Property c1ad6a945ab087d7e3a180fe59931fc36() As String
            Get
                Return ced79c7146161b6ca00629b7fdb269d2b
            End Get
        End Property
        Public ReadOnly Property c4ed5d485639254c5d5d39b079dd65462() As String
            Get
                Return c920d9b54312a7d35b81b5216084e8be8
            End Get
        End Property
        Public ReadOnly Property cfac023fc71c5fefc26335072f8d9affe() As String
            Get
                Return cffdaa36268fda09302f07b6c667b6b6a
            End Get
        End Property
        Public ReadOnly Property caedd911af497ab7ef57644c8d3c0ad08() As String
            Get
                Return cd483940c51a8359373d195a175e264fb
            End Get
        End Property
        Public ReadOnly Property c8c54f51d04d19070f48d5208fc19df28() As String
            Get
                Return ce1db9f5acac46dc4e45ee008ea9ecf40
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Five-string immutable record visible only inside this assembly. It is separate from
    ''' c44316efabf1f1e2b45681c41f5b86c38 despite the identical layout.
    ''' </summary>
    Friend Class cfc1213419b67445855bd0749a457d61d
        Private ced79c7146161b6ca00629b7fdb269d2b As String
        Private c920d9b54312a7d35b81b5216084e8be8 As String
        Private cffdaa36268fda09302f07b6c667b6b6a As String
        Private cd483940c51a8359373d195a175e264fb As String
        Private ce1db9f5acac46dc4e45ee008ea9ecf40 As String

        Public Sub New(ByVal c4f99f4d527a5c6b073e1a7a59db68b3d As String, ByVal c4ed5d485639254c5d5d39b079dd65462 As String, ByVal cfac023fc71c5fefc26335072f8d9affe As String, ByVal caedd911af497ab7ef57644c8d3c0ad08 As String, ByVal c1d20022bbad0dd2f73b82c5bfd14a1b9 As String)
            ced79c7146161b6ca00629b7fdb269d2b = c4f99f4d527a5c6b073e1a7a59db68b3d
            c920d9b54312a7d35b81b5216084e8be8 = c4ed5d485639254c5d5d39b079dd65462
            cffdaa36268fda09302f07b6c667b6b6a = cfac023fc71c5fefc26335072f8d9affe
            cd483940c51a8359373d195a175e264fb = caedd911af497ab7ef57644c8d3c0ad08
            ce1db9f5acac46dc4e45ee008ea9ecf40 = c1d20022bbad0dd2f73b82c5bfd14a1b9
        End Sub
        Public ReadOnly Property c1ad6a945ab087d7e3a180fe59931fc36() As String
            Get
                Return ced79c7146161b6ca00629b7fdb269d2b
            End Get
        End Property
        Public ReadOnly Property c4ed5d485639254c5d5d39b079dd65462() As String
            Get
                Return c920d9b54312a7d35b81b5216084e8be8
            End Get
        End Property
        Public ReadOnly Property cfac023fc71c5fefc26335072f8d9affe() As String
            Get
                Return cffdaa36268fda09302f07b6c667b6b6a
            End Get
        End Property
        Public ReadOnly Property caedd911af497ab7ef57644c8d3c0ad08() As String
            Get
                Return cd483940c51a8359373d195a175e264fb
            End Get
        End Property
        Public ReadOnly Property c8c54f51d04d19070f48d5208fc19df28() As String
            Get
                Return ce1db9f5acac46dc4e45ee008ea9ecf40
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Fully mutable record of a Long and four Doubles. Properties are listed in a different order
    ''' from the constructor parameters, so match them by the mapping noted on each property.
    ''' </summary>
    Public Class c405ae497f2c1b78efaf642f992da0b4e
        Private cd6df70bffe92f9f8bed4333e37f3b6fe As Long
        Private c8de4bf4d120923b97cb239fda53ee835 As Double
        Private c7487ed104c207e4e9b17ca65ac03a482 As Double
        Private c8943db482c66421c3cd86baf642a5684 As Double
        Private c589d77f989a5b4514bf07b036b9f1c83 As Double

        Public Sub New(ByVal c0c7ee9181d7ddeb9e5701ead9fc6d82d As Long, ByVal c4cbf32c15bd95a1eaad4347230bca056 As Double, ByVal c866218a0ac1438d87ad15aa4fd806311 As Double, ByVal c755365543254f8e087e77da09349c674 As Double, ByVal c763ebc2eabbc67bf52928794815ef7ac As Double)
            cd6df70bffe92f9f8bed4333e37f3b6fe = c0c7ee9181d7ddeb9e5701ead9fc6d82d
            c8de4bf4d120923b97cb239fda53ee835 = c4cbf32c15bd95a1eaad4347230bca056
            c7487ed104c207e4e9b17ca65ac03a482 = c866218a0ac1438d87ad15aa4fd806311
            c8943db482c66421c3cd86baf642a5684 = c755365543254f8e087e77da09349c674
            c589d77f989a5b4514bf07b036b9f1c83 = c763ebc2eabbc67bf52928794815ef7ac
        End Sub

        ''' <summary>
        ''' Maps to the fifth constructor argument. The setter accepts any Double, including
        ''' negative values and NaN.
        ''' </summary>
        Public Property ce651e8f0c1e8ba86175a54c68c7196e7() As Double
            Get
                Return c589d77f989a5b4514bf07b036b9f1c83
            End Get
            Set(ByVal value As Double)
                c589d77f989a5b4514bf07b036b9f1c83 = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the first constructor argument, the only Long in this record.
        ''' </summary>
        Public Property cf0611504cc4859800db33f2c39f640ca() As Long
            Get
                Return cd6df70bffe92f9f8bed4333e37f3b6fe
            End Get
            Set(ByVal value As Long)
                cd6df70bffe92f9f8bed4333e37f3b6fe = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the second constructor argument.
        ''' </summary>
        Public Property c9fa9ed7c0c2a547ace4e8f6f92c08a0c() As Double
            Get
                Return c8de4bf4d120923b97cb239fda53ee835
            End Get
            Set(ByVal value As Double)
                c8de4bf4d120923b97cb239fda53ee835 = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the third constructor argument.
        ''' </summary>
        Public Property c866218a0ac1438d87ad15aa4fd806311() As Double
            Get
                Return c7487ed104c207e4e9b17ca65ac03a482
            End Get
            Set(ByVal value As Double)
                c7487ed104c207e4e9b17ca65ac03a482 = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the fourth constructor argument.
        ''' </summary>
        Public Property c822691594bf5dc61f6a89ecdc3b90d97() As Double
            Get
                Return c8943db482c66421c3cd86baf642a5684
            End Get
            Set(ByVal value As Double)
                c8943db482c66421c3cd86baf642a5684 = value
            End Set
        End Property

    End Class

End Module
End Namespace
