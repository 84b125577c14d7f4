''' <summary>
''' Quotations of a purchase request: the one loaded is held in memory (its header and lines in
''' Solicitud, its taxes in GridImpuestos) until it is saved; turning a quotation into a purchase
''' order. A tax that can't be added or removed raises its message; the writes return theirs.
''' </summary>
Public Class OrdenCompraController
    Private _conexiones As New OrdenCompraConexiones
    Private _solicitud As New Solicitud

    Public ReadOnly Property Solicitud As Solicitud
        Get
            Return _solicitud
        End Get
    End Property

    ''' <summary>The lines of the loaded quotation: the same list as Solicitud.Detalle.</summary>
    Public ReadOnly Property SolicitudDetalle As List(Of SolicitudDetalle)
        Get
            Return _solicitud.Detalle
        End Get
    End Property

    ''' <summary>The taxes and retentions the quotation's lines may take.</summary>
    Public Property GridImpuestos As New List(Of SolicitudDetalleImpuesto)

    Public Property FolioSolicitudCotizacion As Integer

    ''' <summary>"-01" and the request's quotation folios as text; folioProveedor other than -1 gives only that folio.</summary>
    Public Function CargaListadoCotizaciones(ByVal idSolicitud As String, ByVal folioProveedor As Integer) As DataTable
        Return _conexiones.Get_ListadoCotizaciones(idSolicitud, folioProveedor)
    End Function

    Public Sub CargaCotizacion(ByVal idSolicitud As String, ByVal folio As Short)
        Dim datos = _conexiones.Get_Cotizacion(idSolicitud, folio)
        If datos.Tables(0).Rows.Count = 0 Then
            Throw New Exception(String.Format("No existe la cotización {0} de la solicitud {1}", folio, idSolicitud))
        End If
        LeeCotizacion(datos, idSolicitud)
        _solicitud.MotivoSeleccion = datos.Tables(0).Rows(0)("motivoSeleccion").ToString
        FolioSolicitudCotizacion = folio
    End Sub

    ''' <summary>Table 0 the header; 1 to 3 the lines, their taxes and the quotation's taxes.</summary>
    Private Sub LeeCotizacion(ByVal datos As DataSet, ByVal id As String)
        Dim dtr = datos.Tables(0).Rows(0)
        _solicitud = New Solicitud With {
            .IdSolicitud = id, .IdBdp = dtr("idBdp").ToString, .Categoria = dtr("idCategoria").ToString,
            .Observaciones = dtr("observaciones").ToString, .Estado = dtr("idEstatus").ToString, .IdProveedor = dtr("idProveedor").ToString,
            .TipoProveedor = dtr("tipoProveedor").ToString, .RfcProveedor = dtr("rfcProveedor").ToString, .NombreProveedor = dtr("nombreProveedor").ToString,
            .FacturaEnDolares = CBool(dtr("facturaEnDolares")), .TipoCambio = dtr("tipoCambio")}
        For Each linea As DataRow In datos.Tables(1).Rows
            Dim renglon = CShort(linea("renglon"))
            _solicitud.Detalle.Add(New SolicitudDetalle With {
                .IdSolicitud = id, .Renglon = renglon, .IdSubcategoria = linea("idSubcategoria").ToString,
                .Concepto = linea("concepto").ToString, .CtaContableConcepto = linea("ctaContableConcepto").ToString, .Cantidad = linea("cantidad"),
                .Descripcion = linea("descripcion").ToString, .Costo = linea("costo"), .AplicaImpuestos = CBool(linea("aplicaImpuestos")),
                .AplicaRetenciones = CBool(linea("aplicaRetenciones")), .Impuestos = linea("impuestos"), .Retenciones = linea("retenciones"),
                .CostoNeto = linea("costoNeto"), .EsBeneficiarioCliente = CBool(linea("esBeneficiarioCliente")),
                .EsBeneficiarioPersonalizado = CBool(linea("esBeneficiarioPersonalizado")), .RfcCliente = linea("rfcCliente").ToString,
                .DescripcionCliente = linea("descripcionCliente").ToString,
                .DetalleImpuestos = LeeImpuestos(datos.Tables(2).Select("renglon = " & renglon))})
        Next
        GridImpuestos = LeeImpuestos(datos.Tables(3).Select())
    End Sub

    Private Shared Function LeeImpuestos(ByVal renglones As DataRow()) As List(Of SolicitudDetalleImpuesto)
        Return renglones.Select(Function(r) New SolicitudDetalleImpuesto With {
            .CtaContableImp = r("ctaContableImp").ToString, .TipoImp = r("tipoImp").ToString, .Concepto = r("concepto").ToString,
            .PctjeImp = r("pctjeImp"), .Renglon = CShort(r("renglon"))}).ToList()
    End Function

    Public Sub AnadeImpuesto(ByVal cuentaCtb As String, ByVal concepto As String, ByVal tipo As String, ByVal porcentaje As String)
        Dim pctje As Decimal
        If String.IsNullOrWhiteSpace(cuentaCtb) OrElse Not Decimal.TryParse(porcentaje, pctje) OrElse pctje <= 0 OrElse pctje > 100 Then
            Throw New Exception("El impuesto/retención no es válido: su cuenta es obligatoria y su porcentaje debe ser mayor a 0 y máximo 100")
        End If
        If GridImpuestos.Any(Function(i) i.CtaContableImp = cuentaCtb) Then
            Throw New Exception(String.Format("El impuesto/retención {0} ya está agregado a la cotización", cuentaCtb))
        End If
        GridImpuestos.Add(New SolicitudDetalleImpuesto With {.CtaContableImp = cuentaCtb, .Concepto = concepto, .TipoImp = tipo, .PctjeImp = pctje})
    End Sub

    ''' <summary>The taxes left go into a new list, so that a grid bound to the old one binds anew (Mono).</summary>
    Public Sub RemueveImpuesto(ByVal cuentaCtb As String)
        Dim restantes = GridImpuestos.Where(Function(i) i.CtaContableImp <> cuentaCtb).ToList()
        If restantes.Count = GridImpuestos.Count Then
            Throw New Exception(String.Format("El impuesto/retención {0} no está agregado a la cotización", cuentaCtb))
        End If
        GridImpuestos = restantes
    End Sub

    ''' <summary>A new quotation of the supplier takes the request's lines, without amounts.</summary>
    Public Function CreaNuevaCotizacion(ByVal idSolicitud As String, ByVal usuario As String, ByVal idProveedor As String, ByVal tipoProveedor As String,
                                        ByVal idEmpresa As String, ByRef folioCotizacion As String, ByRef mensaje As String) As Boolean
        Return _conexiones.Write_CotizacionInserta(idSolicitud, usuario, idProveedor, tipoProveedor, idEmpresa, folioCotizacion, mensaje)
    End Function

    ''' <summary>
    ''' Saves the loaded quotation: its lines with their taxes, its taxes and its currency. A request
    ''' past "En cotización" goes back to it, and its purchase order is deleted.
    ''' </summary>
    Public Function GuardaModificacionesCotizacion(ByVal idSolicitud As String, ByVal usuario As String, ByRef mensaje As String) As Boolean
        Dim detalle As New DataTable
        detalle.Columns.Add("renglon", GetType(Short))
        detalle.Columns.Add("idSubcategoria", GetType(String))
        detalle.Columns.Add("concepto", GetType(String))
        detalle.Columns.Add("ctaContableConcepto", GetType(String))
        detalle.Columns.Add("cantidad", GetType(Integer))
        detalle.Columns.Add("descripcion", GetType(String))
        detalle.Columns.Add("costo", GetType(Decimal))
        detalle.Columns.Add("aplicaImpuestos", GetType(Boolean))
        detalle.Columns.Add("aplicaRetenciones", GetType(Boolean))
        detalle.Columns.Add("impuestos", GetType(Decimal))
        detalle.Columns.Add("retenciones", GetType(Decimal))
        detalle.Columns.Add("costoNeto", GetType(Decimal))
        detalle.Columns.Add("esBeneficiarioCliente", GetType(Boolean))
        detalle.Columns.Add("esBeneficiarioPersonalizado", GetType(Boolean))
        detalle.Columns.Add("rfcCliente", GetType(String))
        detalle.Columns.Add("descripcionCliente", GetType(String))
        Dim impuestosDetalle = TablaImpuestos()
        For Each d In _solicitud.Detalle
            detalle.Rows.Add(d.Renglon, d.IdSubcategoria, d.Concepto, d.CtaContableConcepto, d.Cantidad, d.Descripcion, d.Costo, d.AplicaImpuestos,
                             d.AplicaRetenciones, d.Impuestos, d.Retenciones, d.CostoNeto, d.EsBeneficiarioCliente, d.EsBeneficiarioPersonalizado,
                             d.RfcCliente, d.DescripcionCliente)
            For Each i In d.DetalleImpuestos
                impuestosDetalle.Rows.Add(d.Renglon, i.CtaContableImp, i.TipoImp, i.Concepto, i.PctjeImp)
            Next
        Next
        Dim impuestos = TablaImpuestos()
        For Each i In GridImpuestos
            impuestos.Rows.Add(0, i.CtaContableImp, i.TipoImp, i.Concepto, i.PctjeImp)
        Next
        Return _conexiones.Write_CotizacionGuarda(idSolicitud, FolioSolicitudCotizacion, usuario, _solicitud.FacturaEnDolares, _solicitud.TipoCambio,
                                                  detalle, impuestosDetalle, impuestos, mensaje)
    End Function

    Private Shared Function TablaImpuestos() As DataTable
        Dim tabla As New DataTable
        tabla.Columns.Add("renglon", GetType(Short))
        tabla.Columns.Add("ctaContableImp", GetType(String))
        tabla.Columns.Add("tipoImp", GetType(String))
        tabla.Columns.Add("concepto", GetType(String))
        tabla.Columns.Add("pctjeImp", GetType(Decimal))
        Return tabla
    End Function

    ''' <summary>Columns cuentaCtb, concepto, tipo ("A" tax, "R" retention) and valor (percentage).</summary>
    Public Function CargaCatalogoImpuestos() As DataTable
        Return _conexiones.Get_CatalogoImpuestos(Nothing)
    End Function

    Public Function CargaCatalogoImpuestosDetalle(ByVal cuentaCtb As String) As DataTable
        Return _conexiones.Get_CatalogoImpuestos(cuentaCtb)
    End Function

    Public Function CargaCatalogoProveedores(ByVal sugerencia As String) As DataTable
        Return _conexiones.Get_CatalogoProveedores(sugerencia)
    End Function

    Public Function CargaDetalleProveedor(ByVal usuario As String, ByVal idProveedor As Integer) As DataTable
        Return _conexiones.Get_Proveedor(usuario, idProveedor)
    End Function

    Public Function SubeArchivoCotizacion(ByVal idSolicitud As String, ByVal folio As Integer, ByVal archivo As Byte(), ByVal nombreArchivo As String,
                                          ByRef mensaje As String) As Boolean
        Return _conexiones.Write_ArchivoCotizacion(idSolicitud, folio, archivo, nombreArchivo, mensaje)
    End Function

    ''' <summary>Columns motivoSeleccion (the file's name) and respuesta (its bytes); no row without a file.</summary>
    Public Function ObtenArchivoCotizacion(ByVal idSolicitud As String, ByVal folio As Integer) As DataTable
        Return _conexiones.Get_ArchivoCotizacion(idSolicitud, folio)
    End Function

    ''' <summary>opc 1 generates the purchase order of the quotation (its folio).</summary>
    Public Function ConvierteCotizacionEnOrdenCompra(ByVal folio As String, ByVal usuario As String, ByVal anio As String, ByRef mensaje As String,
                                                     ByVal opc As Integer) As Boolean
        Return _conexiones.Write_ConvierteEnOrdenCompra(folio, usuario, anio, opc, mensaje)
    End Function

#Region "Órdenes de compra"

    ''' <summary>
    ''' Loads the order (its id in Solicitud.IdSolicitud) with the lines and taxes of its quotation;
    ''' iva and ret are its taxes and retentions, as text.
    ''' </summary>
    Public Sub CargaDetalleOrdenCompra(ByVal idOrdenCompra As String, ByRef iva As String, ByRef ret As String)
        Dim datos = _conexiones.Get_OrdenCompra(idOrdenCompra)
        If datos.Tables(0).Rows.Count = 0 Then
            Throw New Exception("No existe la orden de compra " & idOrdenCompra)
        End If
        LeeCotizacion(datos, idOrdenCompra)
        Dim dtr = datos.Tables(0).Rows(0)
        _solicitud.Sucursal = dtr("sucursal").ToString
        _solicitud.TipoCambioIxrario = dtr("tipoCambioIxrario")
        _solicitud.MontoBdp = dtr("montoBdp")
        iva = CDec(dtr("impuestos")).ToString()
        ret = CDec(dtr("retenciones")).ToString()
    End Sub

    ''' <summary>"-01", PRORRATEO and the branches.</summary>
    Public Function ObtenSucursalesParaGasto() As DataTable
        Return _conexiones.Get_SucursalesParaGasto()
    End Function

    Public Function OrdenCompraModifica(ByVal idOrdenCompra As String, ByVal sucursal As String, ByRef msg As String) As Boolean
        Return _conexiones.Write_OrdenCompraModifica(idOrdenCompra, sucursal, msg)
    End Function

    Public Function OrdenCompraConfirma(ByVal idOrdenCompra As String, ByRef msg As String) As Boolean
        Return _conexiones.Write_OrdenCompraConfirma(idOrdenCompra, msg)
    End Function

    ''' <summary>Tables: 0 categories, 1 regions, 2 zones, 3 branches, 4 suppliers, 5 salespeople.</summary>
    Public Function OrdenesCompraIndiceFiltros(ByVal idRegion As String, ByVal idZona As String, ByVal usuario As String) As DataSet
        Return _conexiones.Get_IndiceFiltros(idRegion, idZona, usuario)
    End Function

    Public Function ObtenIndiceOrdenesCompra(ByVal sucursal As String, ByVal categoria As String, ByVal idRegion As String, ByVal idZona As String,
                                             ByVal fechaInicio As DateTime, ByVal fechaFin As DateTime, ByVal usuario As String, ByVal idProveedor As Integer,
                                             ByVal idVendedor As String, ByVal beneficiarioCliente As Boolean, ByVal beneficiarioOtro As Boolean,
                                             ByVal nombreCliente As String) As DataTable
        Return _conexiones.Get_Indice(sucursal, categoria, idRegion, idZona, fechaInicio, fechaFin, usuario, idProveedor, idVendedor,
                                      beneficiarioCliente, beneficiarioOtro, nombreCliente)
    End Function

    ''' <summary>Every branch with its region, whether it takes part in the split, its percentage and cost.</summary>
    Public Function ObtenRelacionSucursalesGastos(ByVal idOrdenCompra As String) As DataTable
        Return _conexiones.Get_SucursalesGasto(idOrdenCompra)
    End Function

    Public Function CreaTablaRelacionSucursalesGastos() As DataTable
        Dim tabla As New DataTable
        tabla.Columns.Add("idOrdenCompra", GetType(String))
        tabla.Columns.Add("idSucursal", GetType(String))
        tabla.Columns.Add("idRegion", GetType(String))
        tabla.Columns.Add("porcentajeGastos", GetType(Decimal))
        Return tabla
    End Function

    Public Sub AnadeRenglonSucursalGastos(ByVal idOrdenCompra As String, ByVal sucursal As String, ByVal idRegion As String, ByVal porcentaje As Decimal,
                                          ByVal tabla As DataTable)
        tabla.Rows.Add(idOrdenCompra, sucursal, idRegion, porcentaje)
    End Sub

    ''' <summary>The split must add up to 100%.</summary>
    Public Function GuardaRelacionSucursalesGastos(ByVal idOrdenCompra As String, ByVal tabla As DataTable, ByRef msg As String) As Boolean
        Return _conexiones.Write_SucursalesGasto(idOrdenCompra, tabla, msg)
    End Function

    ''' <summary>Tables: 0 the evidence types, 1 the order's evidence, 2 the user's role and the files accepted.</summary>
    Public Function EvidenciaLista(ByVal idOrdenCompra As String, ByVal usuario As String) As DataSet
        Return _conexiones.Get_Evidencias(idOrdenCompra, usuario)
    End Function

    Public Function EvidenciaGuarda(ByVal idOrdenCompra As String, ByVal tipoEvidencia As Short, ByVal nombreNormalizado As String, ByVal nombreArchivo As String,
                                    ByVal archivo As Byte(), ByVal usuario As String, ByVal anio As String, ByVal numFactura As String, ByVal fechaFactura As Date,
                                    ByRef alerta As String) As Boolean
        Return _conexiones.Write_Evidencia(idOrdenCompra, tipoEvidencia, nombreNormalizado, nombreArchivo, archivo, usuario, anio, numFactura, fechaFactura, alerta)
    End Function

    Public Function EvidenciaCargaArchivo(ByVal folio As Short) As Byte()
        Return _conexiones.Get_EvidenciaArchivo(folio)
    End Function

    Public Function EvidenciaElimina(ByVal folio As Short, ByRef alerta As String) As Boolean
        Return _conexiones.Write_EvidenciaElimina(folio, alerta)
    End Function

#End Region

#Region "Reclamos"

    ''' <summary>Tables: 0 the BDP years, 1 the periods of the year given ("-01": none).</summary>
    Public Function ReclamoFiltros(ByVal anio As String) As DataSet
        Return _conexiones.Get_ReclamoFiltros(anio)
    End Function

    ''' <summary>The confirmed orders created in the period, to be marked for the claim.</summary>
    Public Function ReclamoCargaOrdenesCompra(ByVal anio As String, ByVal periodo As String) As DataTable
        Return _conexiones.Get_ReclamoOrdenes(anio, periodo)
    End Function

    ''' <summary>Tables: 0 the orders' articles without a photograph, 1 the orders without an invoice.</summary>
    Public Function ReclamoEfectuaValidacion(ByVal ordenes As List(Of String)) As DataSet
        Return _conexiones.Get_ReclamoValidacion(TablaOrdenes(ordenes))
    End Function

    ''' <summary>
    ''' Tables: 0 the categories with their number of orders, 1 the orders (by category, in the same
    ''' order), 2 the photographs of their articles (likewise).
    ''' </summary>
    Public Function ReclamoCargaDatosParaPresentacion(ByVal anio As String, ByVal ordenes As List(Of String)) As DataSet
        Return _conexiones.Get_ReclamoPresentacion(anio, TablaOrdenes(ordenes))
    End Function

    Private Shared Function TablaOrdenes(ByVal ordenes As List(Of String)) As DataTable
        Dim tabla As New DataTable
        tabla.Columns.Add("idOrdenCompra", GetType(String))
        For Each orden In ordenes
            tabla.Rows.Add(orden)
        Next
        Return tabla
    End Function

#End Region

End Class
