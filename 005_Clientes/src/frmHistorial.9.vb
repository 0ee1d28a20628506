Partial Public Class frmHistorial

    ' The observation grid's columns that cmdModificarObservacion reads by name.
    Friend WithEvents ColOBS_Texto As New DataGridViewTextBoxColumn With {.Name = "ColOBS_Texto"}
    Friend WithEvents ColOBS_Empleado As New DataGridViewTextBoxColumn With {.Name = "ColOBS_Empleado"}
    Friend WithEvents ColOBS_Fecha_Guardado As New DataGridViewTextBoxColumn With {.Name = "ColOBS_Fecha_Guardado"}

End Class
