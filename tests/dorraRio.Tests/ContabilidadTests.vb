''' <summary>
''' Checks how ContabilidadController links a BDP's categories and subcategories to account codes.
''' Each test builds its data with DatosPrueba, and repeated calls for 2026 give separate BDPs.
''' Links are created, read and deleted using the flags of the combo entries, and a link the
''' procedure refuses surfaces as an exception carrying the procedure's message.
''' </summary>
Public Class ContabilidadTests

    <Fact>
    Public Sub CreaListaYEliminaRelacionesDeCuentas()
        Dim idBdp = DatosPrueba.NuevoBdp(2026)
        Dim idCategoria = DatosPrueba.NuevaCategoria(idBdp, "PUBLICIDAD")
        Dim idSubcategoria = DatosPrueba.NuevaSubcategoria(idCategoria, "ESPECTACULARES")
        Dim controlador As New ContabilidadController()

        Dim combo = controlador.ObtenComboCategoriasSubcategorias(idBdp)
        ' A category entry comes first, followed by its subcategory with the category name in
        ' parentheses. Entry 1 is therefore the subcategory, and its ValueMember is the
        ' subcategory id.
        Assert.Equal({"PUBLICIDAD", "(PUBLICIDAD) ESPECTACULARES"}, combo.Select(Function(c) c.DisplayMember).ToArray())
        Dim sub1 = combo(1)
        Assert.Equal(idSubcategoria, sub1.ValueMember)

        Dim msg As String = ""
        ' Passing the entry's own flags makes the link a subcategory link rather than a category
        ' link.
        Assert.True(controlador.CreaRelacionCategoriaCuentaContable(idBdp, sub1.IdCategoria, sub1.IdSubcategoria, "6010-002", sub1.EsCategoria, sub1.EsSubcategoria, "ADMIN", msg))
        Dim detalle = controlador.ObtenRelacionCategoriasConCuentaContable(idBdp)
        ' The category without an account comes as a sample row with an empty account.
        Assert.Equal("", detalle.Single(Function(d) d.EsCategoria).CuentaContable)
        Dim relacion = detalle.Single(Function(d) d.EsSubcategoria)
        Assert.Equal("6010-002", relacion.CuentaContable)
        Assert.Equal("PUBLICIDAD", relacion.NombreCuentaContable)

        ' After the delete, the subcategory row is still returned, now with an empty account.
        Assert.True(controlador.EliminaRelacionCategoriaCuentaContable(idBdp, idCategoria, idSubcategoria, "6010-002", False, True, msg))
        Assert.Equal("", controlador.ObtenRelacionCategoriasConCuentaContable(idBdp).Single(Function(d) d.EsSubcategoria).CuentaContable)
    End Sub

    <Fact>
    Public Sub RelacionRechazadaLanzaElMensajeDelProcedimiento()
        Dim idBdp = DatosPrueba.NuevoBdp(2026)
        Dim idCategoria = DatosPrueba.NuevaCategoria(idBdp, "MATERIAL")
        Dim controlador As New ContabilidadController()
        Dim msg As String = ""
        Dim ex = Assert.Throws(Of Exception)(Sub() controlador.CreaRelacionCategoriaCuentaContable(idBdp, idCategoria, "", "9999", True, False, "ADMIN", msg))
        Assert.Equal("La cuenta contable 9999 no existe en el catálogo", ex.Message)
        ' A fresh BDP with no categories makes the combo lookup throw instead of returning an
        ' empty list.
        Assert.Throws(Of Exception)(Sub() controlador.ObtenComboCategoriasSubcategorias(DatosPrueba.NuevoBdp(2026)))
    End Sub

End Class
