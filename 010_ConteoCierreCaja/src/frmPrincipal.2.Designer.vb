Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkTotalizado As CheckBox
    Friend WithEvents LocucionVoz1 As LocucionVoz.LocucionVoz
    Friend WithEvents LocucionVozMini1 As LocucionVoz.LocucionVozMini
    Friend WithEvents lblDll As Label
    Friend WithEvents ct_Otros As TextBox
    Friend WithEvents Label10 As Label
End Class
