Imports ClosedXML.Excel

Public Class ReclamosTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own
    ''' controller.
    ''' </summary>
    Private ReadOnly _ordenCompra As New OrdenCompraController()

    ''' <summary>
    ''' Confirmed orders of one category of a new BDP, in a period that holds today; each with its
    ''' invoice and the photograph of its article 1 (article 2 has none).
    ''' </summary>
    Private Function OrdenesDelPeriodo(anio As Integer, cuantas As Integer, ByRef idPeriodo As String) As List(Of String)
        Dim idCategoria = ""
        Dim subcategorias As String() = Nothing
        Dim idBdp = DatosPrueba.BdpAbiertoConConceptos(anio, idCategoria, subcategorias)
        ' The period starts yesterday and ends tomorrow, so today falls inside it. @p2 fills both
        ' fechaFin and fechaMaximaReclamo, so the claim deadline is the period's last day.
        ' LAST_INSERT_ID gives the new period's id, which is returned to the caller through the
        ' ByRef parameter.
        idPeriodo = CStr(DatosPrueba.Ejecuta("INSERT INTO bdp.Periodos (idBdp, fechaInicio, fechaFin, fechaMaximaReclamo, empresa, usuario) VALUES (@p0, @p1, @p2, @p2, '1', 'ADMIN'); SELECT LAST_INSERT_ID()",
                                             idBdp, Today.AddDays(-1), Today.AddDays(1)))
        Dim ordenes As New List(Of String)
        Dim msg As String = ""
        ' Each order goes through the same steps in the same order: it is modified, then
        ' confirmed, then given its invoice in slot 0 and its photograph in slot 1. If a step
        ' fails, the assertion shows the controller's msg.
        For i As Integer = 1 To cuantas
            Dim idOrden = DatosPrueba.NuevaOrden(DatosPrueba.NuevaSolicitud(idCategoria, subcategorias), idBdp, anio)
            Assert.True(_ordenCompra.OrdenCompraModifica(idOrden, "CUU", msg), msg)
            Assert.True(_ordenCompra.OrdenCompraConfirma(idOrden, msg), msg)
            ' Invoice numbers run F-1, F-2 and so on. The presentation test later finds the order
            ' rows by this "F-" prefix.
            Assert.True(_ordenCompra.EvidenciaGuarda(idOrden, 0, "FACTURA", "factura.pdf", {1, 2, 3}, "ADMIN", anio.ToString, "F-" & i, Today, msg), msg)
            ' Imagen() rewrites the same temporary PNG on every call, so each order stores a copy
            ' of identical bytes.
            Assert.True(_ordenCompra.EvidenciaGuarda(idOrden, 1, "ARTICULO1", "foto.png", IO.File.ReadAllBytes(Imagen()), "ADMIN", anio.ToString, "", Today, msg), msg)
            ordenes.Add(idOrden)
        Next
        Return ordenes
    End Function

    ''' <summary>
    ''' Saves a blank 40 by 30 bitmap as PNG to a fixed temporary path and returns that path. Each
    ''' call overwrites the file left by the one before. The Using block disposes the bitmap once it
    ''' is saved.
    ''' </summary>
    Private Shared Function Imagen() As String
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "reclamo.png")
        Using mapa As New Drawing.Bitmap(40, 30)
            mapa.Save(ruta, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return ruta
    End Function

    <Fact>
    Public Sub ValidacionDelReclamoCompletaYConFaltantes()
        Dim idPeriodo = ""
        Dim ordenes = OrdenesDelPeriodo(2080, 2, idPeriodo)
        ' The loaded orders come back in the order they were created. The first one starts
        ' unselected and already has its invoice captured.
        Dim cargadas = _ordenCompra.ReclamoCargaOrdenesCompra("2080", idPeriodo)
        Assert.Equal(ordenes, cargadas.Rows.Cast(Of DataRow).Select(Function(r) r("idOrdenCompra").ToString).ToList())
        Assert.Equal({False, True}, {CBool(cargadas.Rows(0)("seleccionada")), CBool(cargadas.Rows(0)("facturaCapturada"))})

        ' Article 2 of each order has no photograph yet.
        Dim validacion = _ordenCompra.ReclamoEfectuaValidacion(ordenes)
        ' Both orders lack the article 2 photograph, so the first table has 2 rows and the second
        ' has none. Once the loop below stores both photographs, both tables are empty.
        Assert.Equal({2, 0}, {validacion.Tables(0).Rows.Count, validacion.Tables(1).Rows.Count})
        Dim msg As String = ""
        For Each orden In ordenes
            Assert.True(_ordenCompra.EvidenciaGuarda(orden, 2, "ARTICULO2", "foto2.png", {9}, "ADMIN", "2080", "", Today, msg), msg)
        Next
        validacion = _ordenCompra.ReclamoEfectuaValidacion(ordenes)
        Assert.Equal({0, 0}, {validacion.Tables(0).Rows.Count, validacion.Tables(1).Rows.Count})
    End Sub

    ''' <summary>The claim screen with the orders of the period loaded and all of them marked.</summary>
    Private Shared Sub CargaYMarca(forma As frmReclamo, anio As String, idPeriodo As String)
        forma.Show()
        Dialogos.Busca(Of ComboBox)(forma, "cbAnio").SelectedValue = anio
        Dialogos.Busca(Of ComboBox)(forma, "cbPeriodo").SelectedValue = idPeriodo
        Dialogos.Busca(Of Button)(forma, "btnConsultar").PerformClick()
        Dialogos.Busca(Of Button)(forma, "btnMarcarTodas").PerformClick()
    End Sub

    <Fact>
    Public Sub PantallaDeReclamoEscribeElLibroDeFaltantes()
        Dim idPeriodo = ""
        Dim orden = OrdenesDelPeriodo(2081, 1, idPeriodo).Single()
        Dim libro = IO.Path.Combine(IO.Path.GetTempPath(), "faltantes.xlsx")
        ' File.Delete does not throw when the file is absent. Deleting first stops a workbook left
        ' by an earlier run from passing the checks below.
        IO.File.Delete(libro)
        Using respuestas As New Dialogos With {.Archivo = libro}, forma As New frmReclamo()
            CargaYMarca(forma, "2081", idPeriodo)
            Dialogos.Busca(Of Button)(forma, "btnValidar").PerformClick()
            Assert.Equal("Éxito (Validación de evidencia faltante)", respuestas.Mensajes.Last())
            forma.Close()
        End Using

        ' The workbook is opened only after the form and the Dialogos object have been disposed at
        ' the end of the Using block above.
        Using leido As New XLWorkbook(libro)
            Assert.Equal({"FOTOGRAFIAS", "FACTURAS"}, leido.Worksheets.Select(Function(h) h.Name).ToArray())
            Dim fotografias = leido.Worksheet("FOTOGRAFIAS")
            ' Row 1 of FOTOGRAFIAS holds the headers. Row 2 holds the single missing photograph:
            ' the order, renglon 2 and article CARTEL. FACTURAS has no row 2 because the invoice
            ' was stored.
            Assert.Equal({"ordenCompra", "renglon", "articulo"}, {1, 2, 3}.Select(Function(c) fotografias.Cell(1, c).GetString()).ToArray())
            Assert.Equal({orden, "2", "CARTEL"}, {1, 2, 3}.Select(Function(c) fotografias.Cell(2, c).GetString()).ToArray())
            Assert.True(leido.Worksheet("FACTURAS").Cell(2, 1).IsEmpty())
        End Using
    End Sub

    <Fact>
    Public Sub PresentacionDeUnaCategoriaConMasDeDiezOrdenes()
        Dim idPeriodo = ""
        ' Eleven orders, one more than a table slide holds.
        Dim ordenes = OrdenesDelPeriodo(2082, 11, idPeriodo)
        Dim presentacion = IO.Path.Combine(IO.Path.GetTempPath(), "reclamo.pptx")
        IO.File.Delete(presentacion)
        Using respuestas As New Dialogos With {.Archivo = presentacion}, forma As New frmReclamo()
            CargaYMarca(forma, "2082", idPeriodo)
            Dialogos.Busca(Of Button)(forma, "btnGenerarPowerPoint").PerformClick()
            forma.Close()
        End Using

        ' Two slides for the eleven orders (ten to a table), then the eleven photographs two by two.
        Dim lineas = IO.File.ReadAllLines(presentacion)
        ' A title is the line right after a "Diapositiva " line. 11 orders at ten per table give 2
        ' slides titled PUBLICIDAD. 11 photographs two to a slide give 6 more, with empty titles,
        ' for 8 slides in all.
        Dim titulos = lineas.Where(Function(l, i) i > 0 AndAlso lineas(i - 1).StartsWith("Diapositiva ")).ToArray()
        Assert.Equal({"PUBLICIDAD", "PUBLICIDAD", "", "", "", "", "", ""}, titulos)
        ' Each order row starts with its invoice number. Field 1 after splitting on "|", trimmed,
        ' is the order id, and the ids must appear in creation order.
        Assert.Equal(ordenes, lineas.Where(Function(l) l.StartsWith("F-")).Select(Function(l) l.Split("|"c)(1).Trim()).ToList())
        Assert.Equal(11, lineas.Count(Function(l) l.StartsWith("Imagen: ")))
    End Sub

End Class
