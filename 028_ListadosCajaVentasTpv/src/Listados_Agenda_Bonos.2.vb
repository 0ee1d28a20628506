Imports Utilidades

Partial Public Class Listados_Agenda_Bonos

    ''' <summary>
    ''' Runs the voucher agenda (agenda_SQLite for a SQLite spooler connection, else agenda) behind the wait window
    ''' placed at _posicion, and shows the Agenda_Bonos table it filled.
    ''' </summary>
    Public Sub CrearListadoAgendaBonos(_posicion As Point, _tam As Size, _COLOR As Colorear, _rd As Redimensionar)
        posicion = _posicion
        tam = _tam
        COLOR = _COLOR
        rd = _rd
        MostrarListado.Lanzar(If(SQLite, New Threading.ThreadStart(AddressOf agenda_SQLite), AddressOf agenda), conexionPrograma, conexionA3, "Agenda_Bonos",
                              "Listados_Caja_Ventas_Tpv.Agenda_Bonos.rdlc", posicion, tam, COLOR, rd, idiomaTrad, migrar)
    End Sub

End Class
