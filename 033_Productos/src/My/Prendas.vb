' The part's own textile queries (My.Resources.Prendas): colour and size lists and the ones assigned to a
' product. Columns are named as the callers read them (NOM_* constants); gc_Campo_Id marks the product id.
Namespace My.Resources
    Friend Class Prendas
        Friend Shared ReadOnly Property TextileFormacionColoresSQL As String
            Get
                Return "SELECT CodColor AS Id, Descripcion AS Nombre, Pantone FROM Color ORDER BY Descripcion"
            End Get
        End Property

        Friend Shared ReadOnly Property TextileFormacionColoresAsignadosSQL As String
            Get
                Return "SELECT c.CodColor AS IdElemento, c.Descripcion AS Nombre, c.Pantone FROM Color AS c INNER JOIN ArticuloColor AS a ON c.CodColor = a.CodColor WHERE a.CodArticulo = @Id ORDER BY c.Descripcion"
            End Get
        End Property

        Friend Shared ReadOnly Property TextileFormacionTallasSQL As String
            Get
                Return "SELECT CodTalla AS Id, Descripcion AS Talla FROM Talla ORDER BY CodTalla"
            End Get
        End Property

        Friend Shared ReadOnly Property TextileFormacionTallasAsignadasSQL As String
            Get
                Return "SELECT t.CodTalla AS IdElemento, t.Descripcion AS Talla FROM Talla AS t INNER JOIN ArticuloTalla AS a ON t.CodTalla = a.CodTalla WHERE a.CodArticulo = @Id ORDER BY t.CodTalla"
            End Get
        End Property
    End Class
End Namespace
