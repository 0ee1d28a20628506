Imports EmbeddedData

Namespace App
    ''' <summary>
    ''' The regional settings' readers of hidden texts and numbers: they hand on to the program's.
    ''' </summary>
    Public NotInheritable Class EmbeddedStringReader
        Public Shared Function ReadString(offset As Integer) As String
            Return StringPool.ReadString(offset)
        End Function
    End Class

    Public NotInheritable Class EmbeddedResourceReader
        Public Shared Function ReadInt32(offset As Integer) As Integer
            Return EmbeddedIntReader.ReadInt32(offset)
        End Function

        Public Shared Function ReadDouble(offset As Integer) As Double
            Return EmbeddedIntReader.ReadDouble(offset)
        End Function
    End Class

    ''' <summary>
    ''' The program's main window, when a host sets it; the settings window falls back to it when it closes.
    ''' </summary>
    Public NotInheritable Class MainWindowHolder
        Public Shared MainForm As Form
    End Class
End Namespace
