''' <summary>
''' Tests quotations of a request through OrdenCompraController and CotizacionController.
''' OrdenCompraController keeps the quotation loaded by CargaCotizacion in Solicitud,
''' SolicitudDetalle and GridImpuestos. Edits and AnadeImpuesto act on that state, and
''' GuardaModificacionesCotizacion saves it, so loading must come before editing and saving.
''' NuevaCotizacion moves a fresh request to EnCotizacion and creates a quotation from supplier "1".
''' The later tests then approve it, attach the files, convert it to a purchase order and check the
''' ROI data built from its lines.
''' </summary>
Public Class CotizacionesTests

    Private ReadOnly _ordenCompra As New OrdenCompraController()
    Private ReadOnly _cotizaciones As New CotizacionController()

    ''' <summary>A request in quotation and a quotation of it from supplier 1.</summary>
    Private Function NuevaCotizacion(anio As Integer, ByRef solicitud As Solicitud) As Short
        ' The test reads the BDP through solicitud.IdBdp instead of this variable.
        Dim idBdp = ""
        solicitud = DatosPrueba.NuevaSolicitud(anio, idBdp)
        Dim msg As String = ""
        ' The request is moved from EnModificacionUsuario to EnCotizacion before the quotation is
        ' created in that state.
        Assert.True(New SolicitudController().CambiaEstatus(solicitud.IdSolicitud, EnumEstados.EnModificacionUsuario, EnumEstados.EnCotizacion, False, "ADMIN", msg), msg)
        Dim folio As String = ""
        Assert.True(_ordenCompra.CreaNuevaCotizacion(solicitud.IdSolicitud, "ADMIN", "1", "MORAL", "1", folio, msg), msg)
        ' The folio comes back as a string through a ByRef argument; CShort throws if it is not
        ' numeric or is beyond the Short range.
        Return CShort(folio)
    End Function

    <Fact>
    Public Sub CotizacionSeCreaSeCapturaYSeGuarda()
        Dim solicitud As Solicitud = Nothing
        Dim folio = NuevaCotizacion(2060, solicitud)
        Dim listado = _ordenCompra.CargaListadoCotizaciones(solicitud.IdSolicitud, -1)
        ' The listing starts with a "-01" row followed by the new folio.
        Assert.Equal({"-01", folio.ToString}, listado.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())

        ' The quotation starts with the request's lines, without amounts.
        _ordenCompra.CargaCotizacion(solicitud.IdSolicitud, folio)
        Assert.Equal("PUBLICIDAD EXTERIOR DEL NORTE SA DE CV", _ordenCompra.Solicitud.NombreProveedor)
        Assert.Equal({1S, 2S}, _ordenCompra.SolicitudDetalle.Select(Function(d) d.Renglon).ToArray())
        ' SolicitudDetalle is the very list of Solicitud.Detalle, so RemueveDetalle on the request
        ' also shortens SolicitudDetalle.
        Assert.Same(_ordenCompra.Solicitud.Detalle, _ordenCompra.SolicitudDetalle)

        _ordenCompra.AnadeImpuesto("2110-001", "IVA 16%", "A", "16")
        _ordenCompra.AnadeImpuesto("2160-001", "RETENCION ISR 10%", "R", "10")
        Dim linea = _ordenCompra.SolicitudDetalle(0)
        ' 100 with 16 of taxes and 10 of retentions gives a net of 100 + 16 − 10 = 106.
        linea.Costo = 100 : linea.Impuestos = 16 : linea.Retenciones = 10 : linea.CostoNeto = 106 : linea.AplicaImpuestos = True : linea.AplicaRetenciones = True
        ' The line gets its own copy of each tax in the grid.
        linea.DetalleImpuestos = _ordenCompra.GridImpuestos.Select(Function(i) New SolicitudDetalleImpuesto With {
            .CtaContableImp = i.CtaContableImp, .TipoImp = i.TipoImp, .Concepto = i.Concepto, .PctjeImp = i.PctjeImp}).ToList()
        linea.VerificaRenglonImpuestos()
        ' Dropping the second line leaves a single line to save, so Single holds after the reload.
        _ordenCompra.Solicitud.RemueveDetalle(_ordenCompra.SolicitudDetalle(1))
        _ordenCompra.Solicitud.FacturaEnDolares = True
        _ordenCompra.Solicitud.TipoCambio = 17.5D
        Dim msg As String = ""
        Assert.True(_ordenCompra.GuardaModificacionesCotizacion(solicitud.IdSolicitud, "ADMIN", msg), msg)

        ' A second controller rereads the quotation from the database, so nothing carries over in
        ' memory.
        Dim releida As New OrdenCompraController()
        releida.CargaCotizacion(solicitud.IdSolicitud, folio)
        ' MontoTotal is 100, the line's cost, not its net of 106.
        Assert.Equal(100D, releida.Solicitud.MontoTotal)
        Assert.Equal({True, True}, {releida.Solicitud.FacturaEnDolares, releida.SolicitudDetalle.Single().AplicaImpuestos})
        Assert.Equal(17.5D, releida.Solicitud.TipoCambio)
        Assert.Equal({"2110-001", "2160-001"}, releida.GridImpuestos.Select(Function(i) i.CtaContableImp).ToArray())
        ' Both saved taxes belong to the only remaining line, renglon 1.
        Assert.Equal({1S, 1S}, releida.SolicitudDetalle.Single().DetalleImpuestos.Select(Function(i) i.Renglon).ToArray())
        Assert.Equal(106D, releida.SolicitudDetalle.Single().CostoNeto)
    End Sub

    <Fact>
    Public Sub IndiceFiltraLasCotizaciones()
        Dim solicitud As Solicitud = Nothing
        Dim folio = NuevaCotizacion(2064, solicitud)
        Dim filtros = _cotizaciones.Filtros("ADMIN", "1", solicitud.Categoria)
        ' The values are sorted so the check does not depend on the order of the rows.
        Assert.Equal({"-01", "11", "12"}, filtros.Tables(1).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).OrderBy(Function(v) v).ToArray())
        Assert.Equal(3, filtros.Tables(3).Rows.Count)

        Dim indice = _cotizaciones.Abc("ADMIN", "1", "11", solicitud.Categoria, "-01", True, False, "CBA030303EF3", 1, "V001")
        Dim fila = indice.Rows.Cast(Of DataRow).Single()
        Assert.Equal({solicitud.IdSolicitud, folio.ToString, "En cotización", "MONTERREY"}, {fila("idSolicitud").ToString, fila("folioCotizacion").ToString, fila("estatus").ToString, fila("zona").ToString})
        ' Changing only the argument from 1 to 2 returns no rows, and so does the next call with
        ' the other flags and empty codes.
        Assert.Equal(0, _cotizaciones.Abc("ADMIN", "1", "11", solicitud.Categoria, "-01", True, False, "CBA030303EF3", 2, "V001").Rows.Count)
        Assert.Equal(0, _cotizaciones.Abc("ADMIN", "1", "11", solicitud.Categoria, "-01", False, True, "", 1, "").Rows.Count)
    End Sub

    <Fact>
    Public Sub AprobadaYAceptadaPorIxrarioGeneraSuOrdenDeCompra()
        Dim solicitud As Solicitud = Nothing
        ' The Short folio widens to Integer for the calls that take an Integer.
        Dim folio As Integer = NuevaCotizacion(2062, solicitud)
        Dim solicitudes As New SolicitudController()
        Dim msg As String = ""
        ' An unapproved quotation is not converted, and msg names its folio.
        Assert.False(_ordenCompra.ConvierteCotizacionEnOrdenCompra(folio, "ADMIN", "2062", msg, 1))
        Assert.Equal(String.Format("La cotización {0} no ha sido aprobada", folio), msg)

        ' Approving one quotation of the request unapproves the others.
        Dim otroFolio As String = ""
        Assert.True(_ordenCompra.CreaNuevaCotizacion(solicitud.IdSolicitud, "ADMIN", "2", "MORAL", "1", otroFolio, msg), msg)
        ' Approving the other folio first and then this one must leave only this one approved.
        Assert.True(_cotizaciones.ApruebaCotizacion("ADMIN", solicitud.IdBdp, solicitud.IdSolicitud, "2062", CInt(otroFolio), msg), msg)
        Assert.True(_cotizaciones.ApruebaCotizacion("ADMIN", solicitud.IdBdp, solicitud.IdSolicitud, "2062", folio, msg), msg)
        Assert.Equal({True, False}, {_cotizaciones.CotizacionAprobada(solicitud.IdSolicitud, folio), _cotizaciones.CotizacionAprobada(solicitud.IdSolicitud, CInt(otroFolio))})

        ' Sent to Ixrario once the attachments are captured; accepted once the authorisation is.
        Assert.False(solicitudes.SolicitudPuedeAvanzarAnexos(solicitud.IdSolicitud))
        ' SolicitudPuedeAvanzarAnexos turns True only after an attachment is saved for the first
        ' line.
        Assert.True(solicitudes.AnexoGuardaArchivo(solicitud.IdBdp, solicitud.Detalle(0).IdSubcategoria, solicitud.IdSolicitud, 1, "plantilla.txt", "foto.jpg", ".jpg", {1, 2, 3}, msg), msg)
        Assert.True(solicitudes.SolicitudPuedeAvanzarAnexos(solicitud.IdSolicitud))
        ' State 5 is given as a number both here and when it is left again.
        Assert.True(solicitudes.CambiaEstatus(solicitud.IdSolicitud, EnumEstados.EnCotizacion, 5, False, "ADMIN", msg), msg)
        Assert.False(_cotizaciones.CotizacionAutorizacionCapturada(solicitud.IdSolicitud, folio))
        ' A small arbitrary array, read back and compared byte for byte.
        Dim imagen As Byte() = {137, 80, 78, 71, 13, 10}
        Assert.True(_cotizaciones.CotizacionAutorizacionGuarda(solicitud.IdSolicitud, folio, "autorizacion.png", ".png", imagen, "ADMIN", msg), msg)
        Assert.Equal(imagen, CType(_cotizaciones.CotizacionAutorizacion(solicitud.IdSolicitud, folio).Rows(0)("archivo"), Byte()))
        Assert.True(solicitudes.CambiaEstatus(solicitud.IdSolicitud, 5, EnumEstados.AutorizadaPorIxrario, False, "ADMIN", msg), msg)

        ' The conversion moves the request to state "15", and converting the same folio a second
        ' time returns False.
        Assert.True(_ordenCompra.ConvierteCotizacionEnOrdenCompra(folio, "ADMIN", "2062", msg, 1), msg)
        Assert.Equal("15", solicitudes.CargaSolicitud(solicitud.IdSolicitud).Estado)
        Assert.False(_ordenCompra.ConvierteCotizacionEnOrdenCompra(folio, "ADMIN", "2062", msg, 1))

        ' A change to the quotation sends the request back to quotation and deletes its order.
        _ordenCompra.CargaCotizacion(solicitud.IdSolicitud, folio)
        ' Saving the reloaded quotation, even with nothing changed, deletes the order, returns the
        ' request to state "3" and says so in msg.
        Assert.True(_ordenCompra.GuardaModificacionesCotizacion(solicitud.IdSolicitud, "ADMIN", msg), msg)
        Assert.Contains("orden de compra fue eliminada", msg)
        Assert.Equal("3", solicitudes.CargaSolicitud(solicitud.IdSolicitud).Estado)
        ' @p0 takes the request id, and the count confirms that no purchase order row remains.
        Assert.Equal(0L, CLng(DatosPrueba.Ejecuta("SELECT COUNT(*) FROM bdp.OrdenesCompra WHERE idSolicitud = @p0", solicitud.IdSolicitud)))
    End Sub

    <Fact>
    Public Sub ArchivoDeLaCotizacionRegresaLosMismosBytesYSuROI()
        Dim solicitud As Solicitud = Nothing
        Dim folio = NuevaCotizacion(2063, solicitud)
        ' Visual Basic array bounds are upper bounds, so bytes(5000) holds 5001 bytes.
        Dim bytes(5000) As Byte
        Call New Random(7).NextBytes(bytes)
        Dim msg As String = ""
        Assert.Equal(0, _ordenCompra.ObtenArchivoCotizacion(solicitud.IdSolicitud, folio).Rows.Count)
        Assert.True(_ordenCompra.SubeArchivoCotizacion(solicitud.IdSolicitud, folio, bytes, "cotizacion.pdf", msg), msg)
        Dim archivo = _ordenCompra.ObtenArchivoCotizacion(solicitud.IdSolicitud, folio).Rows(0)
        ' The file name comes back in the motivoSeleccion column and the bytes in respuesta.
        Assert.Equal("cotizacion.pdf", archivo("motivoSeleccion"))
        Assert.Equal(bytes, CType(archivo("respuesta"), Byte()))

        ' The line whose subcategory requires a justification, against its ROI articles.
        Dim roi As New SolicitudItemROIController(solicitud.IdSolicitud, 2)
        roi.AnadeItem("A100", "ACEITE", "100", "10")
        Assert.True(roi.ActualizaJustificacion(msg), msg)
        _ordenCompra.CargaCotizacion(solicitud.IdSolicitud, folio)
        _ordenCompra.SolicitudDetalle(1).Costo = 500 : _ordenCompra.SolicitudDetalle(1).CostoNeto = 500
        Assert.True(_ordenCompra.GuardaModificacionesCotizacion(solicitud.IdSolicitud, "ADMIN", msg), msg)
        Dim datos = _cotizaciones.CotizacionDatosParaROI(solicitud.IdSolicitud, folio)
        ' The amounts are formatted with F2, so the decimals are compared as text with two places.
        Assert.Equal({"2", "1000.00", "100.00"}, {datos.Tables(0).Rows(0)("renglon").ToString, CDec(datos.Tables(0).Rows(0)("ingresoEstimado")).ToString("F2"), CDec(datos.Tables(0).Rows(0)("roi")).ToString("F2")})
        Assert.Equal("A100", datos.Tables(1).Rows.Cast(Of DataRow).Single()("articulo"))
    End Sub

    <Fact>
    Public Sub ImpuestoRepetidoOSinPorcentajeSeRechaza()
        _ordenCompra.AnadeImpuesto("2110-001", "IVA 16%", "A", "16")
        ' The same account cannot be added twice, and a percentage that is not a number is
        ' refused.
        Assert.Throws(Of Exception)(Sub() _ordenCompra.AnadeImpuesto("2110-001", "IVA 16%", "A", "16"))
        Assert.Throws(Of Exception)(Sub() _ordenCompra.AnadeImpuesto("2160-001", "RETENCION", "R", "diez"))
        ' Removing an account that is not in the grid throws and leaves the single tax in place.
        Assert.Throws(Of Exception)(Sub() _ordenCompra.RemueveImpuesto("2160-001"))
        Assert.Single(_ordenCompra.GridImpuestos)
    End Sub

    ''' <summary>
    ''' The quotation screen itself: its taxes, lines and totals.
    ''' </summary>
    <Fact>
    Public Sub PantallaDeCotizacionCalculaTotalesYRechazaRfcInvalido()
        Dim solicitud As Solicitud = Nothing
        Dim folio = NuevaCotizacion(2061, solicitud)
        Using respuestas As New Dialogos(), forma As New frmSolicitudOrdenCompra(solicitud.IdBdp, solicitud.IdSolicitud)
            forma.Show()
            ' Choosing the folio in the combo loads that quotation into the screen.
            Dialogos.Busca(Of ComboBox)(forma, "cbCotizacion").SelectedValue = folio.ToString
            For Each cuenta In {"2110-001", "2160-001", "2110-002"}
                Dialogos.Busca(Of TextBox)(forma, "txtIdImpuesto").Text = cuenta
                Dialogos.Busca(Of Button)(forma, "btnAgregarImpuesto").PerformClick()
            Next
            ' Removing one tax leaves the others in the grid, where the lines take them from.
            Dim impuestos = Dialogos.Busca(Of DataGridView)(forma, "dgvImpuestos")
            ' Row 2 is the third account added, 2110-002.
            impuestos.Rows(2).Selected = True
            Dialogos.Busca(Of Button)(forma, "btnEliminarImpuesto").PerformClick()
            Assert.Equal(2, impuestos.Rows.Count)

            ' A click on the header of the button columns does nothing; line 1 modified, then a
            ' new line: 100 with 16% and 10% gives 16, 10 and 106.
            Dim articulos = Dialogos.Busca(Of DataGridView)(forma, "dgvArticulos")
            For Each boton In {"DgvBtnModificarArticulos", "DgvBtnEliminarArticulo"}
                ' The handler is private, so it is invoked by reflection with the grid as sender
                ' and row index -1, the header.
                GetType(frmSolicitudOrdenCompra).GetMethod("dgvArticulos_CellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(
                    forma, {articulos, New DataGridViewCellEventArgs(articulos.Columns(boton).Index, -1)})
            Next
            GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(
                articulos, {New DataGridViewCellEventArgs(articulos.Columns("DgvBtnModificarArticulos").Index, 0)})
            Dialogos.Busca(Of TextBox)(forma, "txtImporteArticulo").Text = "20"
            Dialogos.Busca(Of Button)(forma, "btnAgregarArticulo").PerformClick()
            Captura(forma, "TLE010101AB1", "100")
            Dialogos.Busca(Of Button)(forma, "btnAgregarArticulo").PerformClick()
            ' Taxes and retentions come only from the line of 100: 16% gives 16 and 10% gives 10.
            ' The subtotal is 20 + 100 = 120 and the total 120 + 16 − 10 = 126.
            Assert.Equal({"16.00", "10.00", "120.00", "126.00"}, {"txtImpuestos", "txtRetenciones", "txtSubtotal", "txtTotal"}.Select(Function(n) Dialogos.Busca(Of TextBox)(forma, n).Text).ToArray())
            Dim lineas = OrdenCompraDe(forma).SolicitudDetalle
            Assert.Equal({1S, 2S, 3S}, lineas.Select(Function(d) d.Renglon).ToArray())
            Assert.Equal({"MATERIAL PROMOCIONAL", "6010-003"}, {lineas(0).Concepto, lineas(0).CtaContableConcepto})

            ' An RFC in lowercase is refused.
            Captura(forma, "tle010101ab1", "50")
            Dialogos.Busca(Of Button)(forma, "btnAgregarArticulo").PerformClick()
            ' A lowercase RFC shows the error dialog, and no line is added.
            Assert.Equal("Error (Añade artículo)", respuestas.Mensajes.Last())
            Assert.Equal(3, OrdenCompraDe(forma).SolicitudDetalle.Count)
            forma.Close()
        End Using
    End Sub

    Private Shared Function OrdenCompraDe(forma As Form) As OrdenCompraController
        ' Reads the screen's private controller by reflection, so the test sees the same lines the
        ' screen works on.
        Return CType(forma.GetType().GetField("_ordenCompraController", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(forma), OrdenCompraController)
    End Function

    ''' <summary>A new line that takes the taxes and the retentions.</summary>
    Private Shared Sub Captura(forma As Form, rfc As String, importe As String)
        ' Fills a new line with a fixed beneficiary, account 6010-003 as concept and quantity 2,
        ' with both tax boxes checked so the grid's taxes apply.
        Dialogos.Busca(Of TextBox)(forma, "txtRfcBeneficiario").Text = rfc
        Dialogos.Busca(Of TextBox)(forma, "txtNombreBeneficiario").Text = "TIENDA LA ESQUINA"
        Dialogos.Busca(Of TextBox)(forma, "txtConcepto").Text = "6010-003"
        Dialogos.Busca(Of TextBox)(forma, "txtCantidad").Text = "2"
        Dialogos.Busca(Of TextBox)(forma, "txtDescripcionProducto").Text = "LONA"
        Dialogos.Busca(Of TextBox)(forma, "txtImporteArticulo").Text = importe
        Dialogos.Busca(Of CheckBox)(forma, "cbxAplicaImpuestos").Checked = True
        Dialogos.Busca(Of CheckBox)(forma, "cbxAplicaRetenciones").Checked = True
    End Sub

End Class
