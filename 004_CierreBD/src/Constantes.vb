Module Constantes
    ''' <summary>
    ''' The start of the connection string of the closing databases (cierres\*.accdb): the path follows.
    ''' </summary>
    Public Const sConexionConNext As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
End Module
