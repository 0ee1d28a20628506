Imports System.Globalization

Namespace FacturacionElectronica
Public Class GeneralFunctions
    ''' <summary>
    ''' The decimal separator of the current culture, which the CH documents put in place of '.'.
    ''' </summary>
    Public Shared Function GetDecSeparator() As String
        Return CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    End Function
End Class
End Namespace
