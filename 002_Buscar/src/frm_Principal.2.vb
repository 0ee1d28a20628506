' Maps a typed search term to the method that opens the matching product category on this form.
' The term is kept in buscarTxt and buscar reads it, so the field must be set before buscar is
' called.
Partial Public Class frm_Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Search text compared by buscar; only exact category names, ignoring letter case, trigger an
    ''' action.
    ''' </summary>
    Private buscarTxt As String
    Sub buscar()
        ' UCase makes matching case-insensitive: "lacteos" becomes "LACTEOS" and calls
        ' AbrirLacteos; any term not listed, including one with extra spaces or accents, falls
        ' through with no action.
        Select Case UCase(buscarTxt)


            Case "CEREAL"
                AbrirCereal()
            Case "SALUD E HIGIENE"
                AbrirSaludHigiene()
            Case "CONGELADOS"
                AbrirCongelados()
            Case "INFUSIONES"
                AbrirInfusiones()
            Case "LIMPIEZA"
                AbrirLimpieza()
            Case "LACTEOS"
                AbrirLacteos()
            Case "PLATOS PREPARADOS"
                AbrirPlatosPreparados()
            Case "HIGIENE INFANTIL"
                AbrirHigieneInfantil()
            Case "ALCOHOL"
                AbrirAlcohol()
            Case "CONSERVAS"
                AbrirConservas()
            Case "DESAYUNO"
                AbrirDesayuno()
            Case "LATAS"
                AbrirLatas()
            Case "FRUTOS SECOS"
                AbrirFrutosSecos()
            Case "NAVIDAD"
                AbrirNavidad()
            Case "PASTAS"
                AbrirPastas()
            Case "SALSAS"
            Case "SALADOS"
                AbrirSalados()
            Case "REFRIGERADOS"
                AbrirRefrigerados()
            Case "AGUA"
                AbrirAgua()
            Case "ZUMOS"
                AbrirZumos()
            Case "LEG"
                AbrirLEG()
            Case "REFRESCOS"
                AbrirRefrescos()
            Case "HELADERIA"
                AbrirHeladeria()
            Case "CHOCOLATES"
                AbrirChocolates()
        End Select
    End Sub

End Class
