''' <summary>
''' Tests purchase orders end to end: each test builds its own request, quotation and order through
''' DatosPrueba and then checks them through the shared OrdenCompraController field and the order
''' screens. Each test uses its own year, 2070 to 2073, because opening a BDP closes every other BDP
''' of that year. The tests cover searching the index, the order in which a branch can be assigned
''' and an order confirmed, splitting the cost between branches so the percentages total 100, and
''' storing and deleting evidence files. Screens are driven with Dialogos, which answers and records
''' their message boxes.
''' </summary>
Public Class OrdenesCompraTests

    Private ReadOnly _ordenCompra As New OrdenCompraController()

    ''' <summary>
    ''' Returns the order id and gives back the request through ByRef, because the tests need its
    ''' category and BDP.
    ''' </summary>
    Private Function NuevaOrden(anio As Integer, ByRef solicitud As Solicitud) As String
        Dim idBdp = ""
        solicitud = DatosPrueba.NuevaSolicitud(anio, idBdp)
        Return DatosPrueba.NuevaOrden(solicitud, idBdp, anio)
    End Function

    <Fact>
    Public Sub OrdenSeBuscaSeAbreSeAsignaSucursalYSeConfirma()
        Dim solicitud As Solicitud = Nothing
        Dim idOrden = NuevaOrden(2070, solicitud)
        ' The search window runs from today to tomorrow, with salesperson V001 and the RFC of the
        ' client NuevaSolicitud puts on each line, so the single row expected is this order.
        Dim indice = _ordenCompra.ObtenIndiceOrdenesCompra("-01", solicitud.Categoria, "-01", "-01", Today, Today.AddDays(1), "ADMIN", 1, "V001", True, False, "CBA030303EF3")
        Dim fila = indice.Rows.Cast(Of DataRow).Single()
        Assert.Equal(idOrden, fila("idOrdenCompra").ToString)
        Assert.Equal({1060D, 100D}, {CDec(fila("costoTotal")), CDec(fila("montoBdp"))})
        ' A window that starts tomorrow leaves out the order created today.
        Assert.Equal(0, _ordenCompra.ObtenIndiceOrdenesCompra("-01", solicitud.Categoria, "-01", "-01", Today.AddDays(1), Today.AddDays(2), "ADMIN", -1, "-01", True, True, "").Rows.Count)

        Dim iva As String = "", ret As String = ""
        _ordenCompra.CargaDetalleOrdenCompra(idOrden, iva, ret)
        ' The tax and retention come back by reference as strings, 160 and 100, while MontoTotal
        ' is the 1000 before taxes.
        Assert.Equal({160D, 100D, 1000D}, {Decimal.Parse(iva), Decimal.Parse(ret), _ordenCompra.Solicitud.MontoTotal})
        Assert.Equal("-01", _ordenCompra.Solicitud.Sucursal)

        Dim msg As String = ""
        ' Confirmation is refused while the branch is still "-01", and modifying to "-01" is
        ' refused too. Only after CUU is assigned does confirmation succeed.
        Assert.False(_ordenCompra.OrdenCompraConfirma(idOrden, msg))
        Assert.False(_ordenCompra.OrdenCompraModifica(idOrden, "-01", msg))
        Assert.True(_ordenCompra.OrdenCompraModifica(idOrden, "CUU", msg), msg)
        Assert.True(_ordenCompra.OrdenCompraConfirma(idOrden, msg), msg)
        ' Once confirmed it can no longer be changed.
        Assert.False(_ordenCompra.OrdenCompraModifica(idOrden, "PRORRATEO", msg))
        Assert.Equal(String.Format("La orden de compra {0} ya fue confirmada; no es posible modificarla", idOrden), msg)
    End Sub

    <Fact>
    Public Sub PantallaDeIndiceListaLasOrdenesDelAnio()
        Dim solicitud As Solicitud = Nothing
        Dim idOrden = NuevaOrden(2073, solicitud)
        Using indice As New frmIndiceOrdenesCompra()
            indice.Show()
            ' Neither date of the search goes past the end of the current year.
            Dim fin = CType(indice.Controls.Find("dtFechaFinBusqueda", True).Single(), DateTimePicker)
            Assert.Equal(New Date(Today.Year, 12, 31), fin.MaxDate)
            indice.Refrescar()
            Dim idBdp As String = "", seleccionada As String = ""
            indice.ObtenOrdenCompraSeleccionada(idBdp, seleccionada)
            Assert.Equal({solicitud.IdBdp, idOrden}, {idBdp, seleccionada})
            indice.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ProrrateoEntreSucursalesDebeSumar100()
        Dim solicitud As Solicitud = Nothing
        Dim idOrden = NuevaOrden(2071, solicitud)
        Dim msg As String = ""
        ' The split is saved right after PRORRATEO is chosen, before the order itself is saved.
        Dim sucursales = _ordenCompra.ObtenRelacionSucursalesGastos(idOrden).Rows.Cast(Of DataRow).ToList()
        Dim relacion = _ordenCompra.CreaTablaRelacionSucursalesGastos()
        ' 60 + 30 = 90, so the save is refused.
        _ordenCompra.AnadeRenglonSucursalGastos(idOrden, sucursales(0)("Id_Sucursal"), sucursales(0)("Id_Region"), 60, relacion)
        _ordenCompra.AnadeRenglonSucursalGastos(idOrden, sucursales(1)("Id_Sucursal"), sucursales(1)("Id_Region"), 30, relacion)
        Assert.False(_ordenCompra.GuardaRelacionSucursalesGastos(idOrden, relacion, msg))
        Assert.Equal("La suma de los porcentajes de las sucursales debe ser 100%", msg)
        ' The screen refuses a total just over 100 itself.
        Using respuestas As New Dialogos(), forma As New frmEspecifiqueSucursalesGasto(idOrden)
            forma.Show()
            Dim filas = Dialogos.Busca(Of DataGridView)(forma, "dgvSucursalesGasto").Rows
            ' 60.5 + 40 = 100.5. The screen rejects this itself, and Dialogos records its message.
            For Each fila In {(0, 60.5D), (1, 40D)}
                filas(fila.Item1).Cells("DgvActivo").Value = True
                filas(fila.Item1).Cells("DgvPctjeGastos").Value = fila.Item2
            Next
            Dialogos.Busca(Of Button)(forma, "btnGuardar").PerformClick()
            Assert.Equal({"Error: La suma de todos los porcentajes activos debe de ser 100%"}, respuestas.Textos)
        End Using

        ' Changing the second row to 40 gives 60 + 40 = 100.
        relacion.Rows(1)("porcentajeGastos") = 40D
        Assert.True(_ordenCompra.GuardaRelacionSucursalesGastos(idOrden, relacion, msg), msg)
        Dim guardada = _ordenCompra.ObtenRelacionSucursalesGastos(idOrden).Rows.Cast(Of DataRow).Where(Function(r) CBool(r("activa"))).ToList()
        ' The net of 1060 is split by percentage: 1060 × 0.60 = 636 and 1060 × 0.40 = 424.
        Assert.Equal({636D, 424D}, guardada.Select(Function(r) Math.Round(CDec(r("totalGastos")), 2)).ToArray())
        ' With a saved split that totals 100, PRORRATEO is accepted as the branch and the order
        ' can be confirmed.
        Assert.True(_ordenCompra.OrdenCompraModifica(idOrden, "PRORRATEO", msg), msg)
        Assert.True(_ordenCompra.OrdenCompraConfirma(idOrden, msg), msg)
    End Sub

    <Fact>
    Public Sub EvidenciaRegresaLosMismosBytesYSeElimina()
        Dim solicitud As Solicitud = Nothing
        Dim idOrden = NuevaOrden(2072, solicitud)
        ' The DataSet holds the evidence kinds in table 0, the stored evidence in table 1 and the
        ' user's flags in table 2.
        Dim lista = _ordenCompra.EvidenciaLista(idOrden, "ADMIN")
        Dim tipos = lista.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray()
        Assert.Equal({"-01", "FACTURA", "FACTURAXML", "ARTICULO1;1", "ARTICULO2;2"}, tipos)
        Assert.False(CBool(lista.Tables(2).Rows(0)("usuarioNormal")))

        ' In VB an upper bound of 7000 gives 7001 bytes. The fixed seed makes the content the same
        ' on every run.
        Dim bytes(7000) As Byte
        Call New Random(11).NextBytes(bytes)
        Dim alerta As String = ""
        Assert.True(_ordenCompra.EvidenciaGuarda(idOrden, 1, "ARTICULO1", "foto.jpg", bytes, "ADMIN", "2072", "", Today, alerta), alerta)
        Dim evidencia = _ordenCompra.EvidenciaLista(idOrden, "ADMIN").Tables(1).Rows.Cast(Of DataRow).Single()
        ' The description CARTEL is the one NuevaSolicitud gives each request line.
        Assert.Equal({"FOTOGRAFIA", "CARTEL", "foto.jpg"}, {evidencia("tipoEvidencia").ToString, evidencia("descripcion").ToString, evidencia("nombreArchivo").ToString})
        Dim folio = CShort(evidencia("folio"))
        Assert.Equal(bytes, _ordenCompra.EvidenciaCargaArchivo(folio))

        Assert.True(_ordenCompra.EvidenciaElimina(folio, alerta), alerta)
        ' Deleting the same folio a second time fails because the row is gone.
        Assert.False(_ordenCompra.EvidenciaElimina(folio, alerta))
        Assert.Equal(0, _ordenCompra.EvidenciaLista(idOrden, "ADMIN").Tables(1).Rows.Count)

        ' The screen stores the invoice's XML as well.
        Dim xml = IO.Path.Combine(IO.Path.GetTempPath(), "factura.xml")
        IO.File.WriteAllText(xml, "<Comprobante Folio=""2072"" />")
        Using respuestas As New Dialogos(), forma As New frmEvidenciaCompra(idOrden)
            forma.Show()
            Dialogos.Busca(Of ComboBox)(forma, "cbArticulo").SelectedValue = "FACTURAXML"
            ' Setting the private field _nombreArchivo directly skips the form's file dialog.
            GetType(frmEvidenciaCompra).GetField("_nombreArchivo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(forma, xml)
            Dialogos.Busca(Of Button)(forma, "btnGuardar").PerformClick()
            Assert.Equal({"Archivo guardado exitosamente"}, respuestas.Textos)
            Assert.Equal({"factura.xml"}, Dialogos.Columna(forma, "dgvArticulos", "DgvArchivo"))
        End Using
    End Sub

End Class
