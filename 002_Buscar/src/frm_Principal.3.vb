' ConfigurarPaneles shows at most one search panel on the form, picked from the code held in
' tabla. It first runs Cargaridentificacionregional, then hides every panel and moves each one
' onto the location of frClientes, so the chosen panel appears in one fixed spot. It then matches
' the upper-cased table code, fills that panel's combo boxes, and makes the panel visible. For
' codes that use the product panel, tipo_programa decides whether the ISBN and brand fields also
' appear.
Partial Public Class frm_Principal
    Inherits Form

    Private Sub ConfigurarPaneles()
        Cargaridentificacionregional()

        ' All panels are hidden before one is chosen. Because they are all stacked at the same
        ' location, any panel left visible would overlap the selected one.
        Me.frClientes.Visible = False
        Me.frEmpleados.Visible = False
        Me.frServicios.Visible = False
        Me.frProductos.Visible = False
        Me.frProveedores.Visible = False
        Me.frPackServicios.Visible = False
        Me.frPackSPA.Visible = False
        Me.frMarca.Visible = False
        Me.frTallas.Visible = False
        Me.frColoresTextil.Visible = False
        Me.frArreglos.Visible = False
        Me.frSecciones.Visible = False
        Me.frFormaPago.Visible = False
        Me.frTemporadas.Visible = False
        Me.frLenguas.Visible = False
        Me.frGeneros.Visible = False
        Me.frAutor.Visible = False
        Me.frEditoriales.Visible = False
        Me.frRazas.Visible = False

        ' frClientes is not moved; it is the anchor whose top-left corner every other panel
        ' copies.
        Me.frEmpleados.Location = frClientes.Location
        Me.frServicios.Location = frClientes.Location
        Me.frProductos.Location = frClientes.Location
        Me.frProveedores.Location = frClientes.Location
        Me.frPackServicios.Location = frClientes.Location
        Me.frPackSPA.Location = frClientes.Location
        Me.frMarca.Location = frClientes.Location
        Me.frTallas.Location = frClientes.Location
        Me.frColoresTextil.Location = frClientes.Location
        Me.frArreglos.Location = frClientes.Location
        Me.frSecciones.Location = frClientes.Location
        Me.frFormaPago.Location = frClientes.Location
        Me.frTemporadas.Location = frClientes.Location
        Me.frAutor.Location = frClientes.Location
        Me.frEditoriales.Location = frClientes.Location
        Me.frGeneros.Location = frClientes.Location
        Me.frLenguas.Location = frClientes.Location
        Me.frRazas.Location = frClientes.Location

        ' UCase makes the match case-insensitive, so "sctrclte" selects the same panel as
        ' "SCTRCLTE". A code that matches no Case leaves every panel hidden.
        Select Case UCase(tabla)
            Case "SCTRCLTE"
                Me.frClientes.Visible = True
            Case "SCTREMPLDOS"
                Me.frEmpleados.Visible = True
            Case "SCTRSRVCS"
                ' Combos are filled before the panel is shown, so it never appears with empty
                ' lists.
                CargarComboSecciones(txtSecServ)
                Me.frServicios.Visible = True
            Case "SCTRPRDCTS"
                CargarComboSecciones(txtSecProd)
                CargarComboProveedores(txtProvProd)
                CargarComboImpuestos(txtTipoImpuestoProd)
                Me.frProductos.Visible = True
                ' Contains is a case-sensitive substring test, so any tipo_programa that includes
                ' "LIBROS" anywhere shows the ISBN label and box.
                If tipo_programa.Contains("LIBROS") Then
                    Me.lblIsbn.Visible = True
                    Me.txtIsbn.Visible = True
                End If
                ' The brand combo is filled and shown only when the program type contains one of
                ' these four words. Or evaluates every Contains call rather than stopping at the
                ' first match, but the result is the same.
                If tipo_programa.Contains("LIBROS") Or tipo_programa.Contains("JUGUETES") Or tipo_programa.Contains("TEXTIL") Or tipo_programa.Contains("MASCOTAS") Then
                    CargarComboMarcas(cbMarca)
                    Me.lblMArca.Visible = True
                    Me.cbMarca.Visible = True
                End If
            Case "SCTRPRVDRS"
                Me.frProveedores.Visible = True
            Case "SCTRPCKSRVCS"
                CargarComboSecciones(cbSeccionPackS)
                Me.frPackServicios.Visible = True
            Case "SCTRPCKSPA"
                CargarComboSecciones(cbSeccionSPA)
                Me.frPackSPA.Visible = True
            ' This code reuses the proveedores panel and only relabels Label40 as "Trabajadores".
            Case "SCTRTRBJDRS"
                Label40.Text = "Trabajadores"
                Me.frProveedores.Visible = True
            Case "SCTRMRCS"
                Me.frMarca.Visible = True
            Case "SCTRARRGLS"
                Me.frArreglos.Visible = True
            Case "SCTRTLLS"
                Me.frTallas.Visible = True
            Case "SCTRCLTLLS"
                Me.frColoresTextil.Visible = True
            ' This branch repeats the SCTRPRDCTS branch step for step: three combos, the product
            ' panel, then the same ISBN and brand checks.
            Case "SCTRLBRS"
                CargarComboSecciones(txtSecProd)
                CargarComboProveedores(txtProvProd)
                CargarComboImpuestos(txtTipoImpuestoProd)
                Me.frProductos.Visible = True
                If tipo_programa.Contains("LIBROS") Then
                    Me.lblIsbn.Visible = True
                    Me.txtIsbn.Visible = True
                End If
                If tipo_programa.Contains("LIBROS") Or tipo_programa.Contains("JUGUETES") Or tipo_programa.Contains("TEXTIL") Or tipo_programa.Contains("MASCOTAS") Then
                    CargarComboMarcas(cbMarca)
                    Me.lblMArca.Visible = True
                    Me.cbMarca.Visible = True
                End If
            ' This is the same product setup, but without the ISBN check, so only the brand fields
            ' can be added here.
            Case "SCTRJGTS"
                CargarComboSecciones(txtSecProd)
                CargarComboProveedores(txtProvProd)
                CargarComboImpuestos(txtTipoImpuestoProd)
                Me.frProductos.Visible = True
                If tipo_programa.Contains("LIBROS") Or tipo_programa.Contains("JUGUETES") Or tipo_programa.Contains("TEXTIL") Or tipo_programa.Contains("MASCOTAS") Then
                    CargarComboMarcas(cbMarca)
                    Me.lblMArca.Visible = True
                    Me.cbMarca.Visible = True
                End If
            ' The textile code shows the product panel with its three combos, and this branch
            ' never makes the ISBN or brand fields visible.
            Case "SCTRTXTLS"
                CargarComboSecciones(txtSecProd)
                CargarComboProveedores(txtProvProd)
                CargarComboImpuestos(txtTipoImpuestoProd)
                Me.frProductos.Visible = True
            Case "SCTRMTRLSCL"

            ' From here on, each catalog code only shows its own panel, with no combos loaded
            ' first.
            Case "SCTRSCCNS"
                Me.frSecciones.Visible = True
            Case "SCTRFRMPGO"
                Me.frFormaPago.Visible = True
            Case "SCTRTMPRDS"
                Me.frTemporadas.Visible = True
            Case "SCTRATRS"
                Me.frAutor.Visible = True
            Case "SCTREDTRLCM"
                Me.frEditoriales.Visible = True
            Case "SCTRGNRS"
                Me.frGeneros.Visible = True
            Case "SCTRLNGCTM"
                Me.frLenguas.Visible = True
            Case "SCTRRZL"
                Me.frRazas.Visible = True
        End Select
    End Sub

End Class
