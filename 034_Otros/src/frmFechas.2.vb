' What 006_ClientesConDeuda's paid-debt history uses: the constructor it calls and the chosen range under its names.
Partial Public Class frmFechas

    ' The caller passes False and the window asks for both dates; the flag has no other use in the code.
    Public Sub New(ByVal opcion As Boolean)
        InitializeComponent()
    End Sub

    Public ReadOnly Property dFechaDesde As Date
        Get
            Return FromDate
        End Get
    End Property

    Public ReadOnly Property dFechaHasta As Date
        Get
            Return UntilDate
        End Get
    End Property

End Class
