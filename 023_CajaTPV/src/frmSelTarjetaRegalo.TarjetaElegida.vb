' The chosen gift card under the names its callers read (frmCobrar: IdTarjeta, Saldo; 006's frmCobro:
' codigoTarjRegalo, saldoTarjReg): all hand on to the values cmdAplicaTRegalo sets (idvale, importevale).
Partial Public Class frmSelTarjetaRegalo

    Public ReadOnly Property IdTarjeta As Long
        Get
            Return idvale
        End Get
    End Property

    Public ReadOnly Property Saldo As Double
        Get
            Return importevale
        End Get
    End Property

    Public ReadOnly Property codigoTarjRegalo As Long
        Get
            Return idvale
        End Get
    End Property

    Public ReadOnly Property saldoTarjReg As Double
        Get
            Return importevale
        End Get
    End Property

End Class
