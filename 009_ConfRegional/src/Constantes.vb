''' <summary>
''' How the country flags are laid out on the touch panel, and the answer that confirms a change of
''' the document counters.
''' </summary>
Module Constantes
    Public Const path_Banderas As String = "\Banderas\"
    Public Const tam_minCO_Pais As Integer = 0
    Public Const mostrarLabel_Pais As Boolean = True
    Public Const mostrarFoto_Objeto_Pais As Boolean = True
    Public Const alineamientoTXTLabel_Pais As ContentAlignment = ContentAlignment.BottomCenter
    Public Const modoSizeModeImagenObjeto_Pais As PictureBoxSizeMode = PictureBoxSizeMode.Zoom
    Public Const letraPredeterminada As String = "Microsoft Sans Serif"
    Public Const fontStyleObjeto_Pais As FontStyle = FontStyle.Regular
    Public Const AnchorStyles_objetoPais As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
    ' The counters are changed only when the user answers Yes to the warning.
    Public Const vbContinue As MsgBoxResult = MsgBoxResult.Yes
End Module
