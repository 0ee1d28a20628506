Namespace My.Resources

    ''' <summary>
    ''' The part's own resources (its .resx is not in the repository): only the entries the window reads.
    ''' </summary>
    Friend Module Resources
        ' The reports database; the window builds its connection but does not open it.
        Friend Const BD1 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=Informes.mdb"
        ' Between the program's name and the form's type in the key of its stored colours.
        Friend Const ColoresColumnas As String = "."
        ' The database name is the part of the data file's name after this separator (USR_TIENDA_A gives TIENDA).
        Friend Const nulo As String = "_"
        ' Connection strings (lower case) whose database name is the connection's own.
        Friend Const ConMC As String = "access"
        Friend Const ConSV As String = "mdb"
    End Module

End Namespace
