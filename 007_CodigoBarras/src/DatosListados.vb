''' <summary>
''' Holds one row of values in fixed numbered slots: 50 Texto strings, 45 Numerico doubles, three
''' Doble doubles, five Fecha dates, five Memo strings, 45 Codigo strings and 50 TallaColor strings.
''' All of them are plain auto-implemented properties with no validation. Callers that fill slots by
''' position use the four indexed setters. Each setter maps a 1-based position onto the matching
''' property through a Select Case. Only positions 1 to 45 are reached by any setter. Slots numbered
''' 46 to 50, and the whole Doble, Fecha and Memo groups, change only when the property is assigned
''' by name.
''' </summary>
Public Class DatosListados
    ''' <summary>
    ''' Texto slots 1 to 50 hold Nothing until assigned, because a String property starts with no
    ''' value. The texto setter writes only Texto1 through Texto45.
    ''' </summary>
    Property Texto1 As String
    Property Texto2 As String
    Property Texto3 As String
    Property Texto4 As String
    Property Texto5 As String
    Property Texto6 As String
    Property Texto7 As String
    Property Texto8 As String
    Property Texto9 As String
    Property Texto10 As String
    Property Texto11 As String
    Property Texto12 As String
    Property Texto13 As String
    Property Texto14 As String
    Property Texto15 As String
    Property Texto16 As String
    Property Texto17 As String
    Property Texto18 As String
    Property Texto19 As String
    Property Texto20 As String
    Property Texto21 As String
    Property Texto22 As String
    Property Texto23 As String
    Property Texto24 As String
    Property Texto25 As String
    Property Texto26 As String
    Property Texto27 As String
    Property Texto28 As String
    Property Texto29 As String
    Property Texto30 As String
    Property Texto31 As String
    Property Texto32 As String
    Property Texto33 As String
    Property Texto34 As String
    Property Texto35 As String
    Property Texto36 As String
    Property Texto37 As String
    Property Texto38 As String
    Property Texto39 As String
    Property Texto40 As String
    Property Texto41 As String
    Property Texto42 As String
    Property Texto43 As String
    Property Texto44 As String
    ''' <summary>
    ''' Texto46 through Texto50 fall outside the positions the texto setter handles. Code that needs
    ''' these five slots must assign them directly by name.
    ''' </summary>
    Property Texto45 As String
    Property Texto46 As String
    Property Texto47 As String
    Property Texto48 As String
    Property Texto49 As String
    Property Texto50 As String

    ''' <summary>
    ''' Numerico slots that are never assigned read as 0, the Double default. A slot holding 0 can
    ''' therefore mean either "set to zero" or "never set", and nothing in this class records which.
    ''' Every one of the 45 slots is reachable through numero.
    ''' </summary>
    Property Numerico1 As Double
    Property Numerico2 As Double
    Property Numerico3 As Double
    Property Numerico4 As Double
    Property Numerico5 As Double
    Property Numerico6 As Double
    Property Numerico7 As Double
    Property Numerico8 As Double
    Property Numerico9 As Double
    Property Numerico10 As Double
    Property Numerico11 As Double
    Property Numerico12 As Double
    Property Numerico13 As Double
    Property Numerico14 As Double
    Property Numerico15 As Double
    Property Numerico16 As Double
    Property Numerico17 As Double
    Property Numerico18 As Double
    Property Numerico19 As Double
    Property Numerico20 As Double
    Property Numerico21 As Double
    Property Numerico22 As Double
    Property Numerico23 As Double
    Property Numerico24 As Double
    Property Numerico25 As Double
    Property Numerico26 As Double
    Property Numerico27 As Double
    Property Numerico28 As Double
    Property Numerico29 As Double
    Property Numerico30 As Double
    Property Numerico31 As Double
    Property Numerico32 As Double
    Property Numerico33 As Double
    Property Numerico34 As Double
    Property Numerico35 As Double
    Property Numerico36 As Double
    Property Numerico37 As Double
    Property Numerico38 As Double
    Property Numerico39 As Double
    Property Numerico40 As Double
    Property Numerico41 As Double
    Property Numerico42 As Double
    Property Numerico43 As Double
    Property Numerico44 As Double
    Property Numerico45 As Double

    ''' <summary>
    ''' No indexed setter covers these three doubles. They start at 0 and change only when assigned
    ''' by name.
    ''' </summary>
    Property Doble1 As Double
    Property Doble2 As Double
    Property Doble3 As Double


    ''' <summary>
    ''' An unassigned Fecha slot holds the Date default, midnight on 1 January of year 1, not
    ''' Nothing, because Date is a value type. Code that tests for an empty date must compare
    ''' against that default rather than against Nothing.
    ''' </summary>
    Property Fecha1 As Date
    Property Fecha2 As Date
    Property Fecha3 As Date
    Property Fecha4 As Date
    Property Fecha5 As Date


    ''' <summary>
    ''' Memo strings have no indexed setter. Each one stays Nothing until it is assigned directly.
    ''' </summary>
    Property Memo1 As String
    Property Memo2 As String
    Property Memo3 As String
    Property Memo4 As String
    Property Memo5 As String


    ''' <summary>
    ''' The 45 Codigo slots match, one to one, the 45 positions that codigo dispatches on, so each
    ''' slot in this group can be filled by index.
    ''' </summary>
    Property Codigo1 As String
    Property Codigo2 As String
    Property Codigo3 As String
    Property Codigo4 As String
    Property Codigo5 As String
    Property Codigo6 As String
    Property Codigo7 As String
    Property Codigo8 As String
    Property Codigo9 As String
    Property Codigo10 As String
    Property Codigo11 As String
    Property Codigo12 As String
    Property Codigo13 As String
    Property Codigo14 As String
    Property Codigo15 As String
    Property Codigo16 As String
    Property Codigo17 As String
    Property Codigo18 As String
    Property Codigo19 As String
    Property Codigo20 As String
    Property Codigo21 As String
    Property Codigo22 As String
    Property Codigo23 As String
    Property Codigo24 As String
    Property Codigo25 As String
    Property Codigo26 As String
    Property Codigo27 As String
    Property Codigo28 As String
    Property Codigo29 As String
    Property Codigo30 As String
    Property Codigo31 As String
    Property Codigo32 As String
    Property Codigo33 As String
    Property Codigo34 As String
    Property Codigo35 As String
    Property Codigo36 As String
    Property Codigo37 As String
    Property Codigo38 As String
    Property Codigo39 As String
    Property Codigo40 As String
    Property Codigo41 As String
    Property Codigo42 As String
    Property Codigo43 As String
    Property Codigo44 As String
    Property Codigo45 As String

    ''' <summary>
    ''' TallaColor slots 1 to 50. The indexed TallaColor setter reaches only the first 45, so
    ''' TallaColor46 through TallaColor50 are written only by name.
    ''' </summary>
    Property TallaColor1 As String
    Property TallaColor2 As String
    Property TallaColor3 As String
    Property TallaColor4 As String
    Property TallaColor5 As String
    Property TallaColor6 As String
    Property TallaColor7 As String
    Property TallaColor8 As String
    Property TallaColor9 As String
    Property TallaColor10 As String
    Property TallaColor11 As String
    Property TallaColor12 As String
    Property TallaColor13 As String
    Property TallaColor14 As String
    Property TallaColor15 As String
    Property TallaColor16 As String
    Property TallaColor17 As String
    Property TallaColor18 As String
    Property TallaColor19 As String
    Property TallaColor20 As String
    Property TallaColor21 As String
    Property TallaColor22 As String
    Property TallaColor23 As String
    Property TallaColor24 As String
    Property TallaColor25 As String
    Property TallaColor26 As String
    Property TallaColor27 As String
    Property TallaColor28 As String
    Property TallaColor29 As String
    Property TallaColor30 As String
    Property TallaColor31 As String
    Property TallaColor32 As String
    Property TallaColor33 As String
    Property TallaColor34 As String
    Property TallaColor35 As String
    Property TallaColor36 As String
    Property TallaColor37 As String
    Property TallaColor38 As String
    Property TallaColor39 As String
    Property TallaColor40 As String
    Property TallaColor41 As String
    Property TallaColor42 As String
    Property TallaColor43 As String
    Property TallaColor44 As String
    Property TallaColor45 As String
    Property TallaColor46 As String
    Property TallaColor47 As String
    Property TallaColor48 As String
    Property TallaColor49 As String
    Property TallaColor50 As String


    ''' <summary>
    ''' Stores a string into the Texto slot whose number equals indice. For example, texto(7, "A")
    ''' sets Texto7 to "A" and leaves every other slot untouched. Inside the body the name texto
    ''' means the parameter, not this Sub, so each assignment copies the passed argument. Texto1 and
    ''' its siblings still resolve to the properties because their digit suffix makes them distinct
    ''' names.
    ''' </summary>
    Public Sub texto(indice As Integer, texto As String)
        ' This Select Case has no Case Else. An indice of 0, a negative number, or any value of 46
        ' or above matches no branch. In that case the call returns without error and changes no
        ' slot.
        Select Case indice
            Case 1
                Texto1 = texto
            Case 2
                Texto2 = texto
            Case 3
                Texto3 = texto
            Case 4
                Texto4 = texto
            Case 5
                Texto5 = texto
            Case 6
                Texto6 = texto
            Case 7
                Texto7 = texto
            Case 8
                Texto8 = texto
            Case 9
                Texto9 = texto
            Case 10
                Texto10 = texto
            Case 11
                Texto11 = texto
            Case 12
                Texto12 = texto
            Case 13
                Texto13 = texto
            Case 14
                Texto14 = texto
            Case 15
                Texto15 = texto
            Case 16
                Texto16 = texto
            Case 17
                Texto17 = texto
            Case 18
                Texto18 = texto
            Case 19
                Texto19 = texto
            Case 20
                Texto20 = texto
            Case 21
                Texto21 = texto
            Case 22
                Texto22 = texto
            Case 23
                Texto23 = texto
            Case 24
                Texto24 = texto
            Case 25
                Texto25 = texto
            Case 26
                Texto26 = texto
            Case 27
                Texto27 = texto
            Case 28
                Texto28 = texto
            Case 29
                Texto29 = texto
            Case 30
                Texto30 = texto
            Case 31
                Texto31 = texto
            Case 32
                Texto32 = texto
            Case 33
                Texto33 = texto
            Case 34
                Texto34 = texto
            Case 35
                Texto35 = texto
            Case 36
                Texto36 = texto
            Case 37
                Texto37 = texto
            Case 38
                Texto38 = texto
            Case 39
                Texto39 = texto
            Case 40
                Texto40 = texto
            Case 41
                Texto41 = texto
            Case 42
                Texto42 = texto
            Case 43
                Texto43 = texto
            Case 44
                Texto44 = texto
            Case 45
                ' Position 45 is the highest this setter handles, even though the class declares
                ' Texto slots up to 50.
                Texto45 = texto
        End Select
    End Sub

    ''' <summary>
    ''' Writes a string into the TallaColor slot numbered indice. For example, TallaColor(12, value)
    ''' sets TallaColor12. The parameter shares the method's name, so within the body TallaColor
    ''' refers to the argument. The numbered properties stay distinct because of their suffixes.
    ''' </summary>
    Public Sub TallaColor(indice As Integer, TallaColor As String)
        ' Positions outside 1 to 45 are dropped silently here as well, with no exception and no
        ' change to the object. A caller passing 50 expecting to reach TallaColor50 will see that
        ' slot stay as it was.
        Select Case indice
            Case 1
                TallaColor1 = TallaColor
            Case 2
                TallaColor2 = TallaColor
            Case 3
                TallaColor3 = TallaColor
            Case 4
                TallaColor4 = TallaColor
            Case 5
                TallaColor5 = TallaColor
            Case 6
                TallaColor6 = TallaColor
            Case 7
                TallaColor7 = TallaColor
            Case 8
                TallaColor8 = TallaColor
            Case 9
                TallaColor9 = TallaColor
            Case 10
                TallaColor10 = TallaColor
            Case 11
                TallaColor11 = TallaColor
            Case 12
                TallaColor12 = TallaColor
            Case 13
                TallaColor13 = TallaColor
            Case 14
                TallaColor14 = TallaColor
            Case 15
                TallaColor15 = TallaColor
            Case 16
                TallaColor16 = TallaColor
            Case 17
                TallaColor17 = TallaColor
            Case 18
                TallaColor18 = TallaColor
            Case 19
                TallaColor19 = TallaColor
            Case 20
                TallaColor20 = TallaColor
            Case 21
                TallaColor21 = TallaColor
            Case 22
                TallaColor22 = TallaColor
            Case 23
                TallaColor23 = TallaColor
            Case 24
                TallaColor24 = TallaColor
            Case 25
                TallaColor25 = TallaColor
            Case 26
                TallaColor26 = TallaColor
            Case 27
                TallaColor27 = TallaColor
            Case 28
                TallaColor28 = TallaColor
            Case 29
                TallaColor29 = TallaColor
            Case 30
                TallaColor30 = TallaColor
            Case 31
                TallaColor31 = TallaColor
            Case 32
                TallaColor32 = TallaColor
            Case 33
                TallaColor33 = TallaColor
            Case 34
                TallaColor34 = TallaColor
            Case 35
                TallaColor35 = TallaColor
            Case 36
                TallaColor36 = TallaColor
            Case 37
                TallaColor37 = TallaColor
            Case 38
                TallaColor38 = TallaColor
            Case 39
                TallaColor39 = TallaColor
            Case 40
                TallaColor40 = TallaColor
            Case 41
                TallaColor41 = TallaColor
            Case 42
                TallaColor42 = TallaColor
            Case 43
                TallaColor43 = TallaColor
            Case 44
                TallaColor44 = TallaColor
            Case 45
                ' This is the last branch. TallaColor46 through TallaColor50 have no case and are
                ' not written by this method.
                TallaColor45 = TallaColor
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same positional dispatch to the Codigo slots. The argument is named texto, but
    ''' it is written into a Codigo property: codigo(3, value) sets Codigo3. Because the class
    ''' declares exactly 45 Codigo slots and this method handles positions 1 to 45, the cases cover
    ''' the whole group.
    ''' </summary>
    Public Sub codigo(indice As Integer, texto As String)
        ' An indice outside 1 to 45 falls through every case and the call does nothing. Callers
        ' that loop past 45 therefore lose the extra values without any signal.
        Select Case indice
            Case 1
                Codigo1 = texto
            Case 2
                Codigo2 = texto
            Case 3
                Codigo3 = texto
            Case 4
                Codigo4 = texto
            Case 5
                Codigo5 = texto
            Case 6
                Codigo6 = texto
            Case 7
                Codigo7 = texto
            Case 8
                Codigo8 = texto
            Case 9
                Codigo9 = texto
            Case 10
                Codigo10 = texto
            Case 11
                Codigo11 = texto
            Case 12
                Codigo12 = texto
            Case 13
                Codigo13 = texto
            Case 14
                Codigo14 = texto
            Case 15
                Codigo15 = texto
            Case 16
                Codigo16 = texto
            Case 17
                Codigo17 = texto
            Case 18
                Codigo18 = texto
            Case 19
                Codigo19 = texto
            Case 20
                Codigo20 = texto
            Case 21
                Codigo21 = texto
            Case 22
                Codigo22 = texto
            Case 23
                Codigo23 = texto
            Case 24
                Codigo24 = texto
            Case 25
                Codigo25 = texto
            Case 26
                Codigo26 = texto
            Case 27
                Codigo27 = texto
            Case 28
                Codigo28 = texto
            Case 29
                Codigo29 = texto
            Case 30
                Codigo30 = texto
            Case 31
                Codigo31 = texto
            Case 32
                Codigo32 = texto
            Case 33
                Codigo33 = texto
            Case 34
                Codigo34 = texto
            Case 35
                Codigo35 = texto
            Case 36
                Codigo36 = texto
            Case 37
                Codigo37 = texto
            Case 38
                Codigo38 = texto
            Case 39
                Codigo39 = texto
            Case 40
                Codigo40 = texto
            Case 41
                Codigo41 = texto
            Case 42
                Codigo42 = texto
            Case 43
                Codigo43 = texto
            Case 44
                Codigo44 = texto
            Case 45
                Codigo45 = texto
        End Select
    End Sub

    ''' <summary>
    ''' Stores a Double into the Numerico slot numbered indice. For example, numero(20, 4.5) sets
    ''' Numerico20 to 4.5. As in the other setters, the parameter numero shadows the method name
    ''' inside the body, so each branch assigns the passed value.
    ''' </summary>
    Public Sub numero(indice As Integer, numero As Double)
        ' There is no default branch. numero(0, 2.5) and numero(46, 2.5) both leave every Numerico
        ' slot unchanged and return normally. A wrong index shows up only as a slot that keeps its
        ' earlier value, or 0 if it was never set.
        Select Case indice
            Case 1
                Numerico1 = numero
            Case 2
                Numerico2 = numero
            Case 3
                Numerico3 = numero
            Case 4
                Numerico4 = numero
            Case 5
                Numerico5 = numero
            Case 6
                Numerico6 = numero
            Case 7
                Numerico7 = numero
            Case 8
                Numerico8 = numero
            Case 9
                Numerico9 = numero
            Case 10
                Numerico10 = numero
            Case 11
                Numerico11 = numero
            Case 12
                Numerico12 = numero
            Case 13
                Numerico13 = numero
            Case 14
                Numerico14 = numero
            Case 15
                Numerico15 = numero
            Case 16
                Numerico16 = numero
            Case 17
                Numerico17 = numero
            Case 18
                Numerico18 = numero
            Case 19
                Numerico19 = numero
            Case 20
                Numerico20 = numero
            Case 21
                Numerico21 = numero
            Case 22
                Numerico22 = numero
            Case 23
                Numerico23 = numero
            Case 24
                Numerico24 = numero
            Case 25
                Numerico25 = numero
            Case 26
                Numerico26 = numero
            Case 27
                Numerico27 = numero
            Case 28
                Numerico28 = numero
            Case 29
                Numerico29 = numero
            Case 30
                Numerico30 = numero
            Case 31
                Numerico31 = numero
            Case 32
                Numerico32 = numero
            Case 33
                Numerico33 = numero
            Case 34
                Numerico34 = numero
            Case 35
                Numerico35 = numero
            Case 36
                Numerico36 = numero
            Case 37
                Numerico37 = numero
            Case 38
                Numerico38 = numero
            Case 39
                Numerico39 = numero
            Case 40
                Numerico40 = numero
            Case 41
                Numerico41 = numero
            Case 42
                Numerico42 = numero
            Case 43
                Numerico43 = numero
            Case 44
                Numerico44 = numero
            Case 45
                ' Position 45 is the final branch, and it matches Numerico45, the last Numerico
                ' property declared, so this setter spans the group completely.
                Numerico45 = numero
        End Select
    End Sub

End Class
