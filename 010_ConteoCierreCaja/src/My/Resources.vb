Namespace My.Resources

    ''' <summary>
    ''' The part's own resources (its .resx is not in the repository): only the entries the close of the
    ''' till reads, the SQL pieces and names InsertarCierreCajas and CargarDatosMigracion use.
    ''' </summary>
    Friend Module Resources
        ' The opening float of the till (movement type 9): a "+" or "-" mark says it came by migration.
        Friend Const selec_fond As String = "SELECT TOP 1 * FROM CONCil_CierreCaja WHERE Tmv_Codigo = '9' ORDER BY CamCod_Codigo DESC"
        Friend Const Col_Id_fondo As String = "Id_Fondo"
        Friend Const Col_usu_fondo As String = "usu_CodigoIngreso"
        Friend Const Char_mas As String = "+"
        Friend Const Char_menos As String = "-"
        ' The closes of the till, numbered one after another.
        Friend Const cierre_caja As String = "CIERRE_CAJA"
        Friend Const select_cierre_caja As String = "SELECT MAX(NumCierre) AS Recuento FROM CIERRE_CAJA"
        Friend Const Col_recuento As String = "Recuento"
        Friend Const insert_cierre_caja As String = " (NumCierre, Fecha, Hora, TotalEfectivo, TotalTarjetas, Usuario, Canon) VALUES ('"
        Friend Const hoy As String = ",'"
        Friend Const ahora As String = ",'"
        Friend Const cierre_caja_values3 As String = ",'"
        Friend Const cierre_caja_values5 As String = ",'"
        Friend Const cierre_caja_values4 As String = ",'"
        Friend Const cierre_caja_valuesNull As String = ",'"
        Friend Const char_comilla_simple As String = "'"
        ' The balances by note and coin (20, 10, 5, 2, 1 and 0.50) take the number of the close.
        Friend Const saldo2000 As String = "SALDO_2000"
        Friend Const saldo1000 As String = "SALDO_1000"
        Friend Const saldo0500 As String = "SALDO_0500"
        Friend Const saldo0200 As String = "SALDO_0200"
        Friend Const saldo0100 As String = "SALDO_0100"
        Friend Const saldo0050 As String = "SALDO_0050"
        Friend Const set_recuento As String = "Recuento='"
        Friend Const igual_space As String = "Usuario = '"
        Friend Const igual_grado As String = "' AND Fecha >= '"
        Friend Const igual_grado2 As String = "' AND Fecha > '"
        Friend Const coma As String = "'"
        Friend Const Name_txtNumMonedas As String = "txtNumMonedas"
        Friend Const Char_Espanol As String = "esp"
    End Module

End Namespace
