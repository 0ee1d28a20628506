Namespace Global.CajonSastre

    ''' <summary>The names of the cash-drawer control table and the columns ObtenerEfectivo reads.</summary>
    Public NotInheritable Class cDI
        Public Const ControlCajas As String = "ControlCajas"
        Public Const Tipo_Operacion As String = "Tipo_Operacion_Ctrl_Caja"
        Public Const Cobros As String = "Cobros"
        Public Const Pagos As String = "Pagos"
    End Class

    ''' <summary>The comparison words and the operation types ObtenerEfectivo filters ControlCajas with.</summary>
    Public NotInheritable Class cWHERE
        Public Const IgualString As String = "="
        Public Const LikeString As String = "LIKE"

        Public NotInheritable Class FiltroTipoOperacionCtrlCaja
            Public Const Ventas As String = "VENTAS"
            Public Const Devoluciones As String = "DEVOLUCIONES"
            Public Const Depositos As String = "DEPOSITOS"
            Public Const Entradas As String = "ENTRADAS"
            Public Const Retiradas As String = "RETIRADAS"
        End Class
    End Class

End Namespace
