''' <summary>
''' Tests budget assignment within a BDP: each test creates a BDP of 100000 for its own year with
''' BDPController, then adds the category PUBLICIDAD and the subcategory RADIO through DatosPrueba.
''' PresupuestoController assigns amounts down from region to category to subcategory. A child
''' cannot take more than its parent has available, and a parent cannot drop below what it has
''' already given out. Other tests open the BDP and check what it then forbids, and read its summary
''' of accounts and budget.
''' </summary>
Public Class PresupuestoTests

    Private Function NuevoBdpConCategoria(anio As Integer, ByRef idCategoria As String, ByRef idSubcategoria As String) As String
        Dim bdp As New BDPController()
        bdp.GuardaNuevoBdp(anio.ToString, "100000", "30", "ADMIN", "1", "NAC")
        ' The id is taken as the last BDP listed for the year, so this relies on the new one being
        ' listed last among any that earlier runs left with the same year.
        Dim id = bdp.ObtenRegistrosBdpPorAnio(anio.ToString, "-01").Last().IdBdp
        idCategoria = DatosPrueba.NuevaCategoria(id, "PUBLICIDAD")
        idSubcategoria = DatosPrueba.NuevaSubcategoria(idCategoria, "RADIO")
        Return id
    End Function

    <Fact>
    Public Sub PresupuestoPorRegionCategoriaYSubcategoria()
        Dim idCategoria = "", idSubcategoria = ""
        Dim id = NuevoBdpConCategoria(2040, idCategoria, idSubcategoria)
        Dim presupuesto As New PresupuestoController(id)
        Assert.Equal({"-01", "1", "2", "3"}, presupuesto.GetRegiones().Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).OrderBy(Function(v) v).ToArray())

        Dim lista = presupuesto.GetPresupuesto(id, "1", "ADMIN")
        ' The three entries for region 1 include exactly one region entry.
        Assert.Equal(3, lista.Count)
        Assert.True(presupuesto.GuardaMonto(lista.Single(Function(p) p.EsRegion), 60000D, "ADMIN"))
        ' The budget is reloaded after each save so that the next Obten* lookup works from the
        ' amounts just stored.
        presupuesto.GetPresupuesto(id, "1", "ADMIN")
        Assert.True(presupuesto.GuardaMonto(presupuesto.ObtenCategoria("1", idCategoria), 25000D, "ADMIN"))
        presupuesto.GetPresupuesto(id, "1", "ADMIN")
        Assert.True(presupuesto.GuardaMonto(presupuesto.ObtenSubcategoria("1", idCategoria, idSubcategoria), 10000D, "ADMIN"))

        lista = presupuesto.GetPresupuesto(id, "1", "ADMIN")
        Dim region = presupuesto.ObtenRegion("1")
        ' Of 60000, the category took 25000, leaving 35000 available.
        Assert.Equal({60000D, 35000D, 25000D}, {region.Monto, region.MontoDisponible, region.MontoAsignadoHijos})
        Dim categoria = presupuesto.ObtenCategoria("1", idCategoria)
        ' Of 25000, the subcategory took 10000, leaving 15000.
        Assert.Equal({25000D, 15000D, 10000D}, {categoria.Monto, categoria.MontoDisponible, categoria.MontoAsignadoHijos})

        presupuesto.InicializaDatosGlobales(id, "ADMIN")
        ' Region 1 holds 60000 of the 100000, leaving 40000, with nothing frozen.
        Assert.Equal({100000D, 40000D, 60000D, 0D}, {presupuesto.MontoTotalBdp, presupuesto.MontoDisponibleBdp, presupuesto.MontoAsignadoBdp, presupuesto.MontoCongeladoBdp})
    End Sub

    <Fact>
    Public Sub MontoRechazadoSiExcedeAlPadreOQuedaBajoLoAsignado()
        Dim idCategoria = "", idSubcategoria = ""
        Dim id = NuevoBdpConCategoria(2041, idCategoria, idSubcategoria)
        Dim presupuesto As New PresupuestoController(id)
        presupuesto.GetPresupuesto(id, "2", "ADMIN")
        ' 150000 is more than the 100000 available in the whole BDP. The message shows the limit
        ' with thousands separators and two decimals.
        Dim ex = Assert.Throws(Of Exception)(Sub() presupuesto.GuardaMonto(presupuesto.ObtenRegion("2"), 150000D, "ADMIN"))
        Assert.Equal("El monto excede lo disponible para asignar: 100,000.00", ex.Message)

        presupuesto.GuardaMonto(presupuesto.ObtenRegion("2"), 50000D, "ADMIN")
        presupuesto.GuardaMonto(presupuesto.ObtenCategoria("2", idCategoria), 30000D, "ADMIN")
        ' 20000 is less than the 30000 the region has already given to its category.
        ex = Assert.Throws(Of Exception)(Sub() presupuesto.GuardaMonto(presupuesto.ObtenRegion("2"), 20000D, "ADMIN"))
        Assert.Equal("El monto no puede ser menor a lo ya asignado o comprometido: 30,000.00", ex.Message)
    End Sub

    <Fact>
    Public Sub AbrirElBdpCierraCategoriasYEliminacionDeCuentas()
        Dim idCategoria = "", idSubcategoria = ""
        Dim id = NuevoBdpConCategoria(2042, idCategoria, idSubcategoria)
        Dim cuentas As New ContabilidadController()
        Dim msg As String = ""
        ' The account is linked to the category alone: the subcategory is empty and the flags are
        ' True, False, the opposite of the summary test.
        cuentas.CreaRelacionCategoriaCuentaContable(id, idCategoria, "", "6010-001", True, False, "ADMIN", msg)

        Dim bdp As New BDPController()
        Assert.True(bdp.AbreSistemaBdp(id, msg))
        Assert.StartsWith("Sistema BDP abierto", msg)
        ' Opening a BDP that is already open fails with its own message.
        Assert.False(bdp.AbreSistemaBdp(id, msg))
        Assert.Equal("El sistema BDP ya se encuentra abierto", msg)

        ' While the BDP is open, adding categories or subcategories and removing accounts each
        ' throw.
        Dim ex = Assert.Throws(Of Exception)(Sub() Call New CategoriaController().GuardaNuevaCategoria("EVENTOS", id, 10D, "1", "ADMIN"))
        Assert.Equal("El sistema BDP está abierto: no es posible añadir categorías", ex.Message)
        ex = Assert.Throws(Of Exception)(Sub() Call New SubcategoriaController().GuardaNuevaSubcategoria(idCategoria, "TV", "X", True, False, 0D, False, "1", "ADMIN", False, 0))
        Assert.Equal("El sistema BDP está abierto: no es posible añadir subcategorías", ex.Message)
        ex = Assert.Throws(Of Exception)(Sub() cuentas.EliminaRelacionCategoriaCuentaContable(id, idCategoria, "", "6010-001", True, False, msg))
        Assert.Equal("El sistema BDP está abierto: no es posible eliminar cuentas contables", ex.Message)
        ' Accounts can still be added.
        Assert.True(cuentas.CreaRelacionCategoriaCuentaContable(id, idCategoria, "", "6010-002", True, False, "ADMIN", msg))
    End Sub

    <Fact>
    Public Sub ResumenDeCuentasYDePresupuesto()
        Dim idCategoria = "", idSubcategoria = ""
        Dim id = NuevoBdpConCategoria(2043, idCategoria, idSubcategoria)
        Dim msg As String = ""
        Call New ContabilidadController().CreaRelacionCategoriaCuentaContable(id, idCategoria, idSubcategoria, "6010-003", False, True, "ADMIN", msg)
        Dim presupuesto As New PresupuestoController(id)
        presupuesto.GetPresupuesto(id, "3", "ADMIN")
        presupuesto.GuardaMonto(presupuesto.ObtenRegion("3"), 5000D, "ADMIN")

        ' The summary holds account links in table 0 and amounts per region in table 1.
        Dim resumen = New BDPController().GetResumenBdp(id)
        Dim cuenta = resumen.Tables(0).Rows(0)
        Assert.Equal({"PUBLICIDAD", "RADIO", "6010-003", "MATERIAL PROMOCIONAL"}, {cuenta("nombreCategoria"), cuenta("nombreSubcategoria"), cuenta("id_cuentactb"), cuenta("nombreCtaContable")})
        Dim fila = resumen.Tables(1).Rows(0)
        Assert.Equal("SUR", fila("Region"))
        Assert.Equal(5000D, CDec(fila("monto")))
        ' Nothing has been assigned below region 3, so its available amount equals its 5000.
        Assert.Equal(5000D, CDec(fila("montoDisponible")))
        For Each columna In {"nombreCategoria", "nombre", "montoCongelado", "montoUtilizado", "montoAsignadoHijos"}
            Assert.True(resumen.Tables(1).Columns.Contains(columna), columna)
        Next
    End Sub

End Class
