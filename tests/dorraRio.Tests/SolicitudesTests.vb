''' <summary>
''' Exercises purchase requests through SolicitudController and the request screens, against data
''' built by DatosPrueba. Each test creates a request with NuevaSolicitud in its own year or
''' category, so no test depends on another's data. The tests cover saving and reloading lines, the
''' concept and beneficiary catalogues, status changes and cancellation, and sending to quotation,
''' which stops on a missing ROI justification or on lines that can no longer be saved. They also
''' cover attachment bytes and ROI article lists per line. Screens are driven by clicking buttons
''' found with Dialogos.Busca, and messages are read back from a Dialogos instance.
''' </summary>
Public Class SolicitudesTests

    Private ReadOnly _solicitudes As New SolicitudController()

    <Fact>
    Public Sub NuevaSolicitudConLineasSeGuardaYSeReabre()
        Dim idBdp = ""
        Dim solicitud = NuevaSolicitud(2050, idBdp)
        ' The active BDP for 2050 must be the one just created, with its system open.
        Dim bdpDelAnio = _solicitudes.ObtenListaBdpActivos(2050)
        Assert.Equal(idBdp, bdpDelAnio("idBdp").ToString)
        Assert.True(CBool(bdpDelAnio("sistemaAbierto")))

        Dim leida = _solicitudes.CargaSolicitud(solicitud.IdSolicitud)
        Assert.Equal(idBdp, leida.IdBdp)
        Assert.True(leida.UsuarioPuedeModificar)
        Assert.Equal({1S, 2S}, leida.Detalle.Select(Function(d) d.Renglon).ToArray())
        Assert.True(leida.Detalle(1).EsBeneficiarioCliente)
        Assert.Equal("COMERCIAL DEL BAJIO SA DE CV", leida.Detalle(1).DescripcionCliente)
        Assert.Contains(_solicitudes.ObtenIndiceSolicitudes("ADMIN").Rows.Cast(Of DataRow), Function(r) r("idSolicitud").ToString = solicitud.IdSolicitud)

        ' A removed line goes on save; the other keeps its number.
        leida.RemueveDetalle(New SolicitudDetalle With {.IdSolicitud = leida.IdSolicitud, .Renglon = 1})
        leida.AnadeDetalle(New SolicitudDetalle With {.IdSubcategoria = leida.Detalle(0).IdSubcategoria, .Concepto = "X", .CtaContableConcepto = "6010-003",
                                                      .Cantidad = 1, .Descripcion = "OTRO", .DescripcionCliente = "TIENDA"})
        _solicitudes.GuardaDetalleSolicitud(leida, "ADMIN")
        Assert.Equal({2S, 3S}, _solicitudes.CargaSolicitud(solicitud.IdSolicitud).Detalle.Select(Function(d) d.Renglon).ToArray())
    End Sub

    <Fact>
    Public Sub CatalogosDeConceptosYBeneficiarios()
        Dim idCategoria = ""
        Dim subcategorias As String() = Nothing
        Dim idBdp = DatosPrueba.BdpAbiertoConConceptos(2051, idCategoria, subcategorias)
        ' Filtering by "-01" and "MATERIAL" gives 2 concepts, the first on account 6010-003.
        ' Subcategory 1 with no text gives 1 concept.
        Dim conceptos = _solicitudes.CargaCatalogoConceptos(idBdp, idCategoria, "-01", "MATERIAL")
        Assert.Equal(2, conceptos.Rows.Count)
        Assert.Equal("6010-003", conceptos.Rows(0)("cuentaContable"))
        Assert.Equal(1, _solicitudes.CargaCatalogoConceptos(idBdp, idCategoria, subcategorias(1), "").Rows.Count)

        ' Searching beneficiaries for "BAJIO" returns client 1003 first, and its details give the
        ' full company name.
        Dim beneficiarios = New CatalogoController().ObtenCatalogo(CatalogoController.Catalogos.Beneficiarios, "BAJIO", "ADMIN")
        Assert.Equal({"1003", "CLIENTE", "CBA030303EF3"}, {beneficiarios.Rows(0)("id_cliente").ToString, beneficiarios.Rows(0)("cliente"), beneficiarios.Rows(0)("rfc")})
        Assert.Equal("COMERCIAL DEL BAJIO SA DE CV", _solicitudes.CargaDetallesCliente("ADMIN", 1003).Rows(0)("nombre"))
        Assert.Equal("JUAN PEREZ LOPEZ", New CatalogoController().ObtenCatalogosClave(CatalogoController.Catalogos.Vendedores, "V001"))
    End Sub

    <Fact>
    Public Sub CambiosDeEstatusYCancelacion()
        Dim idBdp = ""
        Dim solicitud = NuevaSolicitud(2052, idBdp)
        Dim msg As String = ""
        ' The change states both the current and the target status. Moving from
        ' EnModificacionUsuario to EnCotizacion makes the stored Estado read "3".
        Assert.True(_solicitudes.CambiaEstatus(solicitud.IdSolicitud, EnumEstados.EnModificacionUsuario, EnumEstados.EnCotizacion, False, "ADMIN", msg), msg)
        Assert.Equal("3", _solicitudes.CargaSolicitud(solicitud.IdSolicitud).Estado)
        ' A change to the status the request already has is refused, and msg names both statuses.
        Assert.False(_solicitudes.CambiaEstatus(solicitud.IdSolicitud, EnumEstados.EnCotizacion, EnumEstados.EnCotizacion, False, "ADMIN", msg))
        Assert.Equal("No es posible pasar la solicitud de ""En cotización"" a ""En cotización""", msg)
        ' Lines can no longer be changed, nor the request cancelled by its user.
        Assert.Throws(Of Exception)(Sub() _solicitudes.GuardaDetalleSolicitud(solicitud, "ADMIN"))
        ' While in quotation, saving lines throws and cancelling is refused. Back in
        ' EnModificacionUsuario, cancellation succeeds and Estado reads "4".
        Assert.False(_solicitudes.SolicitudCancela(solicitud.IdSolicitud, "2052", "ADMIN", msg))

        Assert.True(_solicitudes.CambiaEstatus(solicitud.IdSolicitud, EnumEstados.EnCotizacion, EnumEstados.EnModificacionUsuario, False, "ADMIN", msg), msg)
        Assert.True(_solicitudes.SolicitudCancela(solicitud.IdSolicitud, "2052", "ADMIN", msg), msg)
        Assert.Equal("4", _solicitudes.CargaSolicitud(solicitud.IdSolicitud).Estado)
    End Sub

    <Fact>
    Public Sub EnviarACotizacionGuardaLasLineasYSeDetieneSiFaltaElROIOSiNoSeGuardan()
        Dim idCategoria = ""
        Dim subcategorias As String() = Nothing
        Dim idBdp = DatosPrueba.BdpAbiertoConConceptos(2055, idCategoria, subcategorias)
        ' The request starts with one line, from the first subcategory.
        Dim solicitud = NuevaSolicitud(idCategoria, {subcategorias(0)})
        Dim cambiosDeEstatus = 0
        ' The timer closes every frmCambiaEstatus that opens and counts them. The final count of 0
        ' shows that neither send reached a status change.
        Using respuestas As New Dialogos(), forma As New frmSolicitarCompra(solicitud.IdSolicitud, idBdp), reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       For Each abierta In Application.OpenForms.OfType(Of frmCambiaEstatus).ToList()
                                           cambiosDeEstatus += 1
                                           abierta.Close()
                                       Next
                                   End Sub
            reloj.Start()
            forma.Show()
            ' A line that needs an ROI justification, added on the screen and not saved yet.
            Dialogos.Busca(Of ComboBox)(forma, "cbSubcategoria").SelectedValue = subcategorias(1)
            Dialogos.Busca(Of TextBox)(forma, "txtConcepto").Text = "6010-003"
            Dialogos.Busca(Of TextBox)(forma, "txtDescripcionConcepto").Text = "MATERIAL PROMOCIONAL"
            ' The private fields _concepto and _ctaContable are set through reflection alongside
            ' the visible concept boxes, before the line is added.
            GetType(frmSolicitarCompra).GetField("_concepto", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(forma, "MATERIAL PROMOCIONAL")
            GetType(frmSolicitarCompra).GetField("_ctaContable", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(forma, "6010-003")
            Dialogos.Busca(Of TextBox)(forma, "txtCantidad").Text = "1"
            Dialogos.Busca(Of TextBox)(forma, "txtDescripcion").Text = "EXHIBIDOR"
            Dialogos.Busca(Of ComboBox)(forma, "cbBeneficiario").SelectedValue = "OTRO"
            Dialogos.Busca(Of TextBox)(forma, "txtNombreCliente").Text = "TIENDA"
            Dialogos.Busca(Of Button)(forma, "btnAgregarArticulo").PerformClick()

            forma.EnviarACotizacion()
            Assert.Equal("Es necesario que ingrese una justificación ROI, debido a que existen artículos de instalación de equipo", respuestas.Textos.Last())
            ' The send stopped at the ROI check, yet the screen's line was stored: the original
            ' line plus the added one make 2.
            Assert.Equal(2, _solicitudes.CargaSolicitud(solicitud.IdSolicitud).Detalle.Count)

            ' Lines that can no longer be saved stop the send as well.
            Dim msg As String = ""
            ' In EnCotizacion the lines can no longer be saved, so this second send stops as well.
            Assert.True(_solicitudes.CambiaEstatus(solicitud.IdSolicitud, EnumEstados.EnModificacionUsuario, EnumEstados.EnCotizacion, False, "ADMIN", msg), msg)
            forma.EnviarACotizacion()
            Dialogos.Espera()
        End Using
        Assert.Equal(0, cambiosDeEstatus)

        ' Opened for authorisation, the request shows in the detail tab.
        Using respuestas As New Dialogos(), principal As New frmPrincipalSolicitudes()
            principal.Show()
            ' Reviewed for authorisation, the request opens in tabDetalle, where exactly one
            ' embedded frmSolicitarCompra must be visible.
            principal.RevisaSolicitudAutorizacion(solicitud.IdSolicitud)
            Assert.True(Dialogos.Busca(Of TabPage)(principal, "tabDetalle").Controls.OfType(Of frmSolicitarCompra).Single().Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AnexoDeLaLineaRegresaLosMismosBytes()
        Dim idBdp = ""
        Dim solicitud = NuevaSolicitud(2053, idBdp)
        Dim listado = _solicitudes.AnexoListadoArticulos(solicitud.IdSolicitud)
        Dim linea = listado.Rows.Cast(Of DataRow).Single()
        Assert.Equal("plantilla.txt", linea("nombreAnexoPlantilla"))
        ' In VB the array bound is the last index, so this allocates 9001 bytes. The fixed seed 3
        ' makes the content the same on every run.
        Dim bytes(9000) As Byte
        Call New Random(3).NextBytes(bytes)
        Dim msg As String = ""

        Assert.True(_solicitudes.AnexoGuardaArchivo(idBdp, linea("idSubcategoria"), solicitud.IdSolicitud, 1, "plantilla.txt", "foto.jpg", ".jpg", bytes, msg), msg)
        Assert.Equal(bytes, CType(_solicitudes.AnexoDescarga(solicitud.IdSolicitud, 1, False, True, False).Rows(0)("archivoCapturado"), Byte()))
        Assert.Equal("PLANTILLA", Text.Encoding.ASCII.GetString(CType(_solicitudes.AnexoDescarga(solicitud.IdSolicitud, 1, True, False, False).Rows(0)("archivoAnexoPlantilla"), Byte())))
        Assert.Equal(1, _solicitudes.AnexoDescarga(solicitud.IdSolicitud, 0, False, True, True).Rows.Count)

        ' Deleting keeps the line's row and sets its captured file to DBNull. A second delete on
        ' the same line is refused.
        Assert.True(_solicitudes.AnexoElimina(solicitud.IdSolicitud, 1, msg), msg)
        Assert.True(IsDBNull(_solicitudes.AnexoDescarga(solicitud.IdSolicitud, 1, False, True, False).Rows(0)("archivoCapturado")))
        Assert.False(_solicitudes.AnexoElimina(solicitud.IdSolicitud, 1, msg))

        ' Without a template in its subcategory, the screen says there is none to download.
        DatosPrueba.Ejecuta("UPDATE bdp.Subcategorias SET nombreArchivoAnexo = NULL, archivoAnexo = NULL WHERE idSubcategoria = @p0", linea("idSubcategoria"))
        Using respuestas As New Dialogos(), anexos As New frmAnexosSolicitud(Nothing, solicitud.IdSolicitud)
            anexos.Show()
            Dialogos.Busca(Of DataGridView)(anexos, "dgvListadoAnexos").Rows(0).Selected = True
            Dialogos.Busca(Of Button)(anexos, "btnDescargarMuestra").PerformClick()
            Assert.Equal({"Error: La subcategoría no tiene anexo de muestra, No es posible descargar"}, respuestas.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub JustificacionROIDeLaLineaQueLaRequiere()
        Dim idCategoria = ""
        Dim subcategorias As String() = Nothing
        DatosPrueba.BdpAbiertoConConceptos(2054, idCategoria, subcategorias)
        ' Lines 2 and 3 need an ROI justification.
        Dim solicitud = NuevaSolicitud(idCategoria, {subcategorias(0), subcategorias(1), subcategorias(1)})
        Dim roi As New SolicitudItemROIController(solicitud.IdSolicitud, 0)
        Dim info = roi.InfoROI(solicitud.IdSolicitud)
        Assert.Equal({"True", "2"}, {info(0), info(1)})
        Assert.False(_solicitudes.VerificaROINecesarioCapturado(solicitud.IdSolicitud))

        roi = New SolicitudItemROIController(solicitud.IdSolicitud, 2)
        roi.AnadeItem("A100", "ACEITE", "1500", "10")
        roi.AnadeItem("A200", "ACEITE 5W30", "300", "20")
        roi.AnadeItem("A300", "ANTICONGELANTE", "80", "30")
        ' An article given "0" in the third argument is rejected with an exception.
        Assert.Throws(Of Exception)(Function() roi.AnadeItem("A400", "ACEITE", "0", "5"))
        ' Removing an article renumbers the rest from 1.
        Assert.True(roi.EliminaItem(1))
        Assert.Equal({1S, 2S}, roi.Items.Select(Function(i) i.Renglon).ToArray())
        Dim msg As String = ""
        Assert.True(roi.ActualizaJustificacion(msg), msg)
        ' The next one leads to line 3; once both are justified, to line 2 again.
        Assert.Equal("3", roi.InfoROI(solicitud.IdSolicitud)(1))
        Assert.False(_solicitudes.VerificaROINecesarioCapturado(solicitud.IdSolicitud))
        Dim tercera As New SolicitudItemROIController(solicitud.IdSolicitud, 3)
        tercera.AnadeItem("A100", "ACEITE", "1500", "10")
        Assert.True(tercera.ActualizaJustificacion(msg), msg)
        Assert.True(_solicitudes.VerificaROINecesarioCapturado(solicitud.IdSolicitud))
        Assert.Equal("2", roi.InfoROI(solicitud.IdSolicitud)(1))

        ' Reopened, the articles are those of request line 2.
        Dim reabierto As New SolicitudItemROIController(solicitud.IdSolicitud, 2)
        Assert.Equal({"A200", "A300"}, reabierto.Items.Select(Function(i) i.Articulo).ToArray())
        reabierto.AnadeItem("A400", "ACEITE HIDRAULICO", "900", "5")
        ' The reopened line already holds 2 saved articles. Adding A400 makes 3, so the update is
        ' refused with the two-article limit.
        Assert.False(reabierto.ActualizaJustificacion(msg))
        Assert.Equal("La justificación admite como máximo 2 artículos", msg)
    End Sub

End Class
