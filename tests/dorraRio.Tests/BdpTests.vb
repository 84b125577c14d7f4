''' <summary>
''' Exercises the BDP records and their periods, categories, subcategories and attachments through
''' their controllers and through the capture screens. Each test creates its own BDP with NuevoBdp
''' (or DatosPrueba.NuevoBdp) in a year no other test in this class uses, so listings by year see
''' only that test's records. Writes the procedures refuse reach the test as plain exceptions
''' carrying the procedure's message. Screen checks look up controls by name with Dialogos.Busca,
''' and the Dialogos instance records the texts of the dialogs shown and answers them with Boton.
''' </summary>
Public Class BdpTests

    Private ReadOnly _bdp As New BDPController()

    Private Function NuevoBdp(anio As Integer) As String
        ' Saves with a fixed amount, 30 days and type NAC, then lists the year with "-01" (every
        ' status) and takes the last record, which is expected to be the one just saved; in the
        ' test that saves two BDPs for 2032, the second call must return the second id.
        Assert.True(_bdp.GuardaNuevoBdp(anio.ToString, "1500.50", "30", "ADMIN", "1", "NAC"))
        Return _bdp.ObtenRegistrosBdpPorAnio(anio.ToString, "-01").Last().IdBdp
    End Function

    <Fact>
    Public Sub CapturaEditaYListaPorAnioYEstatus()
        Dim anio = 2031
        Dim id = NuevoBdp(anio)
        ' The modification changes the amount from 1500.50 to 2000, the days from 30 to 45 and the
        ' type from NAC to EXP, and the detail read back must show all three.
        Assert.True(_bdp.GuardaModificacionBdp(id, anio.ToString, "2000", "45", "ADMIN", "1", "EXP"))
        Dim detalle As BdpDetalle = _bdp.Get_DetalleBdp(id)
        ' Year and days are compared as one array so a single assertion covers both integers.
        Assert.Equal({anio, 45}, {detalle.Anio, detalle.DiasValidosPrev})
        Assert.Equal(2000D, detalle.Monto)
        Assert.Equal("EXP", detalle.IdTipoBdp)

        ' "-01" lists every status; "ACT" only the active ones.
        Assert.Contains(_bdp.ObtenRegistrosBdpPorAnio(anio.ToString, "-01"), Function(b) b.IdBdp = id)
        ' The BDP was never activated, so it shows up under "-01" but not under "ACT".
        Assert.DoesNotContain(_bdp.ObtenRegistrosBdpPorAnio(anio.ToString, "ACT"), Function(b) b.IdBdp = id)
        ' The first row of the status catalog holds "-01", the value that stands for all statuses.
        Assert.Equal("-01", _bdp.Get_EstatusBDP().Rows(0)(0))
        Assert.Contains(anio.ToString, _bdp.Get_ListaAnios().Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Sub

    <Fact>
    Public Sub ActivarUnBdpDesactivaLosDemasDelAnio()
        Dim anio = 2032
        Dim primero = NuevoBdp(anio)
        Dim segundo = NuevoBdp(anio)
        ' Both activations succeed, yet Single then requires exactly one active BDP for 2032, the
        ' second one; activating it must have turned the first one off.
        Assert.True(_bdp.ActivaRegistroBdp(primero))
        Assert.True(_bdp.ActivaRegistroBdp(segundo))
        Dim activos = _bdp.ObtenRegistrosBdpPorAnio(anio.ToString, "ACT")
        Assert.Equal(segundo, activos.Single().IdBdp)
    End Sub

    <Fact>
    Public Sub PeriodosYEliminacionRechazadaMientrasLosHaya()
        Dim id = NuevoBdp(2033)
        Dim periodos As New PeriodoController()
        Assert.True(periodos.GuardaNuevoPeriodo(id, #1/1/2033#, #3/31/2033#, #4/30/2033#, "ADMIN", "1"))
        Dim periodo = periodos.ListaPeriodosDeBdp(id).Single()
        Assert.Equal(#3/31/2033#, periodo.FechaFin)
        ' The period is shortened from Mar 31 to Feb 28, and its third date moves from Apr 30 to
        ' Mar 31.
        Assert.True(periodos.GuardaCambioPeriodo(periodo.IdPeriodo, id, #1/1/2033#, #2/28/2033#, #3/31/2033#, "ADMIN", "1"))
        Assert.Equal(#2/28/2033#, periodos.GetDetallePeriodo(periodo.IdPeriodo).FechaFin)

        ' A refused write comes back as an exception with the procedure's message.
        Dim ex = Assert.Throws(Of Exception)(Sub() periodos.GuardaNuevoPeriodo(id, #2/1/2033#, #5/1/2033#, #5/1/2033#, "ADMIN", "1"))
        Assert.Equal("El período se traslapa con otro período del BDP", ex.Message)
        ex = Assert.Throws(Of Exception)(Sub() _bdp.EliminaRegistroBdp(id))
        Assert.Equal("No es posible eliminar el registro de BDP: ya cuenta con períodos", ex.Message)

        ' On the screen, deleting a period asks first.
        Using respuestas As New Dialogos(), forma As New frmAbcBdp()
            forma.Show()
            ' Year 2033 with status "-01" must be chosen before the reload so that the grid lists
            ' this not yet activated BDP.
            Dialogos.Busca(Of ComboBox)(forma, "cbAnio").SelectedValue = "2033"
            Dialogos.Busca(Of ComboBox)(forma, "cbEstatusBDP").SelectedValue = "-01"
            Dialogos.Busca(Of Button)(forma, "btnRecargarListaBdp").PerformClick()
            Dialogos.Busca(Of DataGridView)(forma, "dgvListaBdp").Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("DgvIdBdp").Value.ToString = id).Selected = True
            Dialogos.Busca(Of Button)(forma, "btnPeriodosBdp").PerformClick()
            Dialogos.Busca(Of DataGridView)(forma, "dgvInfoPeriodos").Rows(0).Selected = True
            ' Answering "No" to the confirmation must leave the period in place, and exactly one
            ' dialog text must have been shown.
            respuestas.Boton = "No"
            Dialogos.Busca(Of Button)(forma, "btnEliminarPeriodo").PerformClick()
            Assert.Equal({"¿Está seguro de que desea eliminar el período seleccionado? Esta acción no se podrá deshacer"}, respuestas.Textos)
            Assert.Single(periodos.ListaPeriodosDeBdp(id))
        End Using
        ' Deleting through the controller asks nothing. Once no period is left, the BDP delete
        ' that was refused above succeeds.
        Assert.True(periodos.EliminaPeriodo(periodo.IdPeriodo))
        Assert.Empty(periodos.ListaPeriodosDeBdp(id))
        Assert.True(_bdp.EliminaRegistroBdp(id))
        Assert.DoesNotContain(_bdp.ObtenRegistrosBdpPorAnio("2033", "-01"), Function(b) b.IdBdp = id)

        ' The capture screen keeps the dates within the year of the BDP chosen in its combo.
        Dim otroAnio = NuevoBdp(2037)
        ' The screen opens with a 2036 BDP, and the combo then switches to the 2037 one; the date
        ' limits must follow the BDP chosen in the combo.
        Using captura As New frmCapturaPeriodo(NuevoBdp(2036))
            captura.Show()
            Dialogos.Busca(Of ComboBox)(captura, "cbSeleccionarBDP").SelectedValue = otroAnio
            Assert.Equal({#1/1/2037#, #12/31/2037#}, {Dialogos.Busca(Of DateTimePicker)(captura, "dtFechaInicio").MinDate, Dialogos.Busca(Of DateTimePicker)(captura, "dtFechaFin").MaxDate})
        End Using
    End Sub

    <Fact>
    Public Sub CategoriasYSubcategorias()
        Dim id = NuevoBdp(2034)
        Dim categorias As New CategoriaController()
        ' Looking up the categories of a BDP that has none throws instead of returning an empty
        ' list.
        Assert.Throws(Of Exception)(Sub() categorias.BuscaCategoriasPorBdp(id))
        Assert.True(categorias.GuardaNuevaCategoria("PUBLICIDAD", id, 15D, "1", "ADMIN"))
        Dim categoria = categorias.BuscaCategoriasPorBdp(id).Single()
        Assert.True(categorias.GuardaModificacionCategoria(categoria.IdCategoria, "PROMOCION", id, 12.5D, "1", "ADMIN"))
        Assert.Equal(12.5D, categorias.GetCategoriaDetalle(categoria.IdCategoria).PctjeDescuento)

        Dim subcategorias As New SubcategoriaController()
        Assert.True(subcategorias.GuardaNuevaSubcategoria(categoria.IdCategoria, "VOLANTES", "IMPRESOS", True, False, 0D, True, "1", "ADMIN", True, 3))
        Dim subcategoria = subcategorias.ListaSubcategorias(categoria.IdCategoria).Single()
        ' The new subcategory had the first of its two flags set and percentage 0. The change sets
        ' the second flag with 8, and the detail must then show the custom percentage applied and
        ' 8 as the refund.
        Assert.True(subcategorias.GuardaModificacionSubcategoria(subcategoria.IdSubcategoria, categoria.IdCategoria, "VOLANTES", "IMPRESOS", False, True, 8D, True, "1", "ADMIN", False, 0))
        Dim detalle = subcategorias.CargaSubcategoriaDetalle(subcategoria.IdSubcategoria)
        Assert.True(detalle.AplicaPctjePersonalizado)
        Assert.Equal(8D, detalle.PctjeReembolso)
        Assert.Equal(1, categorias.GetTotalSubcategorias(categoria.IdCategoria))

        ' The percentage rules of the procedure.
        Dim ex = Assert.Throws(Of Exception)(Sub() subcategorias.GuardaNuevaSubcategoria(categoria.IdCategoria, "CARTELES", "X", False, True, 120D, False, "1", "ADMIN", False, 0))
        Assert.Equal("El porcentaje de reembolso debe estar entre 0.1 y 100", ex.Message)
        ' With both flags False and percentage 0, the save is refused as well; only the exception
        ' type is checked here.
        Assert.Throws(Of Exception)(Sub() subcategorias.GuardaNuevaSubcategoria(categoria.IdCategoria, "CARTELES", "X", False, False, 0D, False, "1", "ADMIN", False, 0))

        Assert.True(subcategorias.EliminaSubcategoria(subcategoria.IdSubcategoria))
        Assert.Equal(0, categorias.GetTotalSubcategorias(categoria.IdCategoria))

        ' The capture screens take a whole percentage up to 100, or one with two decimals after a point.
        Using respuestas As New Dialogos(), captura As New frmCapturaSubcategorias(id, categoria.IdCategoria)
            captura.Show()
            Dialogos.Busca(Of TextBox)(captura, "txtNombre").Text = "CARTELES"
            Dialogos.Busca(Of TextBox)(captura, "txtDescripcion").Text = "IMPRESOS"
            Dialogos.Busca(Of RadioButton)(captura, "rbReembolsoPersonalizado").Checked = True
            ' "150" is above 100, and "7,50" uses a comma instead of a point. Both are refused
            ' before saving with the same text, so Textos holds it twice and no subcategory is
            ' created.
            For Each pctje In {"150", "7,50"}
                Dialogos.Busca(Of TextBox)(captura, "txtReembolsoPersonalizado").Text = pctje
                Dialogos.Busca(Of Button)(captura, "btnGuardarSubcategoria").PerformClick()
            Next
            Assert.Equal(Enumerable.Repeat("El campo PORCENTAJE DE REEMBOLSO solo acepta números entre 0.1 y 100", 2), respuestas.Textos)
        End Using
        Assert.Equal(0, categorias.GetTotalSubcategorias(categoria.IdCategoria))
        Using respuestas As New Dialogos(), captura As New frmCapturaCategoria(id)
            captura.Show()
            Dialogos.Busca(Of ComboBox)(captura, "cbBDP").SelectedValue = id
            Dialogos.Busca(Of TextBox)(captura, "txtNombre").Text = "VOLANTES"
            ' "150" is refused and "0.50" is accepted, so only one text is shown and the category
            ' is saved with 0.5.
            For Each pctje In {"150", "0.50"}
                Dialogos.Busca(Of TextBox)(captura, "txtPorcentajeReembolso").Text = pctje
                Dialogos.Busca(Of Button)(captura, "btnGuardarCategoria").PerformClick()
            Next
            Assert.Equal({"El campo PORCENTAJE DESCUENTO solo acepta números decimales entre 0.01 y 100"}, respuestas.Textos)
        End Using
        Assert.Equal(0.5D, categorias.BuscaCategoriasPorBdp(id).Single(Function(c) c.NombreCategoria = "VOLANTES").PctjeDescuento)
        Assert.True(categorias.EliminaCategoria(categoria.IdCategoria))
        ' Once the category is deleted, reading its detail throws.
        Assert.Throws(Of Exception)(Sub() categorias.GetCategoriaDetalle(categoria.IdCategoria))
    End Sub

    <Fact>
    Public Sub AnexoDeSubcategoriaRegresaLosMismosBytes()
        Dim id = NuevoBdp(2035)
        Dim idCategoria = DatosPrueba.NuevaCategoria(id, "MATERIAL")
        Dim idSubcategoria = DatosPrueba.NuevaSubcategoria(idCategoria, "CARTELES")
        Dim subcategorias As New SubcategoriaController()
        ' Visual Basic array bounds are upper bounds, so bytes(20000) holds 20001 bytes.
        Dim bytes(20000) As Byte
        ' The fixed seed 7 gives the same bytes on every run.
        Call New Random(7).NextBytes(bytes)
        Dim msg As String = ""

        Assert.Contains("|", subcategorias.FiltrosAnexos().Tables(0).Rows(0)(0).ToString)
        ' msg is filled by the controller and doubles as the assertion message if the capture
        ' fails.
        Assert.True(subcategorias.AnexoCaptura(id, idCategoria, idSubcategoria, "cartel.pdf", ".pdf", bytes, "ADMIN", msg), msg)
        Dim descarga = subcategorias.AnexoDescarga(id, idCategoria, idSubcategoria)
        Assert.Equal("cartel.pdf", descarga.Rows(0)("nombreArchivo"))
        ' The download must return exactly the stored bytes, and the subcategory listing must then
        ' flag its attachment.
        Assert.Equal(bytes, CType(descarga.Rows(0)("archivo"), Byte()))
        Assert.True(subcategorias.ListaSubcategorias(idCategoria).Single().AnexoCapturado)

        Assert.True(subcategorias.AnexoElimina(id, idCategoria, idSubcategoria, msg), msg)
        Assert.Equal(0, subcategorias.AnexoDescarga(id, idCategoria, idSubcategoria).Rows.Count)
        ' A second delete of the same attachment returns False and explains why in msg instead of
        ' throwing.
        Assert.False(subcategorias.AnexoElimina(id, idCategoria, idSubcategoria, msg))
        Assert.Equal("La subcategoría no tiene archivo anexo", msg)
    End Sub

    <Fact>
    Public Sub ComboSinSeleccionDaMenosCeroUno()
        Dim utils As New UtilsBdp()
        Using cb As New ComboBox(), forma As New Form()
            forma.Controls.Add(cb)
            utils.BindCombobox(cb, _bdp.Get_CatalogoBdpRegistrados())
            ' Index 0 of the bound catalog yields "-01", the same value the combo gives after it
            ' is cleared and disabled.
            cb.SelectedIndex = 0
            Assert.Equal("-01", utils.ObtenValorCombo(cb))
            utils.LimpiaDesactivaCombobox(cb)
            Assert.Equal("-01", utils.ObtenValorCombo(cb))
        End Using
    End Sub

End Class
