Namespace LocucionVoz
    ''' <summary>
    ''' The spoken-hint buttons of the forms. The speech engine behind them is a device that is not
    ''' part of this program: a click hands the hint to Altavoz, a plain stand-in that plays nothing.
    ''' </summary>
    Public Class LocucionVoz
        Inherits Button

        Public Property IdAudio As String
        Public Property AudiosNomPrograma As String
        Public Property AudiosTipoProgramaAyuda As String
        Public Property AudiosBotonAyuda As String
        Public Property CambiarTextoBoton As String
        Public Property TextoAudio As String

        Public Property ColorFondoBoton As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Public Sub New()
            Text = "♪"
            Size = New Size(32, 32)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Altavoz.Decir(If(String.IsNullOrEmpty(TextoAudio), AudiosNomPrograma & " " & IdAudio, TextoAudio))
        End Sub
    End Class

    Public Class LocucionVozMini
        Inherits LocucionVoz
        Public Sub New()
            Size = New Size(24, 24)
        End Sub
    End Class

    Public Class LocucionVozTexto
        Inherits LocucionVoz
    End Class

    Public Class LocucionVozMiniTexto
        Inherits LocucionVozMini
    End Class

    ''' <summary>
    ''' Stand-in for the speech device: it keeps the last hint asked for and plays nothing.
    ''' </summary>
    Public NotInheritable Class Altavoz
        Public Shared Property UltimoTexto As String
        Public Shared Sub Decir(texto As String)
            UltimoTexto = texto
        End Sub
    End Class
End Namespace
