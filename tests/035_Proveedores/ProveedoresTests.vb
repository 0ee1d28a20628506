Imports Xunit

Public Class ProveedoresTests

    ''' <summary>
    ''' The supplier file's field initializers read its hidden numbers (Helpers.BlobReader), so the
    ''' window stops as a host makes it, before any job: that is where every job of the part stops.
    ''' </summary>
    <Fact>
    Public Sub La_ficha_para_al_hacerse_en_los_numeros_ocultos()
        Dim con = Conexion()
        Dim ex = Assert.ThrowsAny(Of Exception)(Function() New Proveedores.frm_Principal(con, "1", "1", New Utilidades.Redimensionar(con, "1", "1"), ""))
        Assert.IsType(Of TypeInitializationException)(ex)
        Assert.Contains("EmbeddedIntReader", ex.Message)
    End Sub

End Class
