Imports System.Data.SqlClient

' The program shares one connection, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Rows the tests need before the program's own screens can create them, written through the
''' program's connection (the SQL Server stand-in and MariaDB).
''' </summary>
Public Module DatosPrueba

    Public Function Ejecuta(sql As String, ParamArray valores() As Object) As Object
        Principal.LeeConfiguracion()
        Dim cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
        ' A value used twice in the SQL, such as @p1 for the two clients of the salesperson, is
        ' passed only once.
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd.ExecuteScalar()
    End Function

    ''' <summary>
    ''' A new salesperson of branch MTY with a client billed 190 litres of A100 (10 cubetas) in the
    ''' month of the year before, and a client without billing in branch CUU.
    ''' </summary>
    Public Function NuevoVendedor(ByRef cliente As String, mes As Date) As String
        ' The backslash binds tighter than Mod, so ticks (100 ns each) are first cut to units of
        ' 100 µs and then wrapped below 100,000,000. For example, 638000000123456789 ticks give
        ' 638000000123456, then 123456, so the id is "T123456". Ids differ only between calls at
        ' least 100 µs apart, and they repeat every 10,000 seconds.
        Dim id = "T" & (Now.Ticks \ 1000 Mod 100000000).ToString()
        ' The VALUES are positional, so they follow the table's column order. The address built
        ' from the id is the one the mail test later looks for.
        Ejecuta("INSERT INTO cli.Vendedores VALUES (@p0, @p1, @p2, 'MTY', '1', 1)", id, "VENDEDOR " & id, id & "@dorrario.example")
        ' The billed client is id & "A". The client without billing is id & "B", and the test that
        ' adds a client picks it by that name.
        cliente = id & "A"
        Ejecuta("INSERT INTO cli.Clientes VALUES (@p0, 'CLIENTE FACTURADO', 'XAXX010101000', 'MTY', @p1), (@p2, 'CLIENTE NUEVO', 'XAXX010101000', 'CUU', @p1)", cliente, id, id & "B")
        ' The billing row has the same month as mes but the year before. Callers pass next month,
        ' so the history the projection reads is next month a year ago: 190 litres of A100.
        Ejecuta("INSERT INTO cli.VentasFacturadas VALUES ('1', 'MTY', @p0, @p1, 'A100', @p2, @p3, 190)", cliente, id, mes.Year - 1, mes.Month)
        Return id
    End Function

    ''' <summary>The messages in the pickup folder of the program's mail settings.</summary>
    Public Function Correos() As String()
        ' The folder comes from the system.net/mailSettings/smtp section. CreateDirectory does
        ' nothing if the folder exists, and it keeps GetFiles from throwing before the first
        ' message is written. Callers compare a list taken before with one taken after to find the
        ' new message.
        Dim carpeta = CType(Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), Net.Configuration.SmtpSection).SpecifiedPickupDirectory.PickupDirectoryLocation
        IO.Directory.CreateDirectory(carpeta)
        Return IO.Directory.GetFiles(carpeta)
    End Function

    Public Function NuevoBdp(anio As Integer) As String
        ' The new BDP always has an amount of 100000 and 30 valid days. Its id comes back as a
        ' string from the same batch.
        Return CStr(Ejecuta("INSERT INTO bdp.Bdp (anio, monto, diasValidosPrev, idTipoBdp, empresa, usuario) VALUES (@p0, 100000, 30, 'NAC', '1', 'ADMIN'); SELECT LAST_INSERT_ID()", anio))
    End Function

    Public Function NuevaCategoria(idBdp As String, nombre As String) As String
        Return CStr(Ejecuta("INSERT INTO bdp.Categorias (idBdp, nombre, pctjeDescuento, empresa, usuario) VALUES (@p0, @p1, 10, '1', 'ADMIN'); SELECT LAST_INSERT_ID()", idBdp, nombre))
    End Function

    Public Function NuevaSubcategoria(idCategoria As String, nombre As String, Optional requiereAnexo As Boolean = False, Optional maxArticulosROI As Integer = -1) As String
        ' With the default maxArticulosROI of -1, requiereJustificacion is false and the maximum
        ' is stored as 0. With 2, the subcategory requires justification and its maximum is 2.
        ' With 0, it requires justification with a maximum of 0. The template file name and
        ' content are written only when requiereAnexo is true; otherwise they are NULL.
        Return CStr(Ejecuta("INSERT INTO bdp.Subcategorias (idCategoria, nombre, descripcion, aplicaPctjePadre, aplicaPctjePropio, empresa, usuario, requiereAnexo, requiereJustificacion, maxArticulosJustificacion, nombreArchivoAnexo, archivoAnexo) VALUES (@p0, @p1, 'PRUEBA', 1, 0, '1', 'ADMIN', @p2, @p3 >= 0, GREATEST(@p3, 0), IF(@p2, 'plantilla.txt', NULL), IF(@p2, 'PLANTILLA', NULL)); SELECT LAST_INSERT_ID()", idCategoria, nombre, requiereAnexo, maxArticulosROI))
    End Function

    ''' <summary>An open BDP with a category whose subcategories have their concept of expense.</summary>
    Public Function BdpAbiertoConConceptos(anio As Integer, ByRef idCategoria As String, ByRef subcategorias As String()) As String
        Dim idBdp = NuevoBdp(anio)
        ' Every BDP of the same year has its abierto and activo flags set to the comparison, so
        ' only the new one is left open and active, and BDPs left by earlier runs with that year
        ' are closed.
        Ejecuta("UPDATE bdp.Bdp SET abierto = (idBdp = @p0), activo = (idBdp = @p0) WHERE anio = @p1", idBdp, anio)
        idCategoria = NuevaCategoria(idBdp, "PUBLICIDAD")
        subcategorias = {NuevaSubcategoria(idCategoria, "CARTELES", requiereAnexo:=True), NuevaSubcategoria(idCategoria, "EXHIBIDORES", maxArticulosROI:=2)}
        For Each idSubcategoria In subcategorias
            ' Each subcategory is linked as a subcategory (esCategoria 0, esSubcategoria 1) to
            ' account 6010-003. This is the same account that NuevaSolicitud puts on each line.
            Ejecuta("INSERT INTO bdp.RelacionCatCtasContables (idBdp, esCategoria, esSubcategoria, idCategoria, idSubcategoria, ctaContable, usuario) VALUES (@p0, 0, 1, @p1, @p2, '6010-003', 'ADMIN')", idBdp, idCategoria, idSubcategoria)
        Next
        Return idBdp
    End Function

    ''' <summary>A saved request with a line per subcategory: 1 needs an attachment, 2 an ROI justification.</summary>
    Public Function NuevaSolicitud(anio As Integer, ByRef idBdp As String) As Solicitud
        Dim idCategoria = ""
        Dim subcategorias As String() = Nothing
        idBdp = DatosPrueba.BdpAbiertoConConceptos(anio, idCategoria, subcategorias)
        Return NuevaSolicitud(idCategoria, subcategorias)
    End Function

    Public Function NuevaSolicitud(idCategoria As String, subcategorias As String()) As Solicitud
        Dim solicitudes As New SolicitudController()
        Dim solicitud As New Solicitud With {.Categoria = idCategoria, .Observaciones = "CARTELES", .FechaHoraCreacion = Now,
                                             .IdSolicitud = "", .IdVendedor = "V001", .NoAplicaVendedor = False}
        Assert.True(solicitudes.GuardaSolicitud(solicitud, "ADMIN"))
        ' The request starts with an empty IdSolicitud and is reloaded by solicitud.IdSolicitud,
        ' so the save is expected to leave the new id on the object. The lines are then added to
        ' the reloaded copy.
        solicitud = solicitudes.CargaSolicitud(solicitud.IdSolicitud)
        ' There is one line per subcategory, in the order given, each for 3 units with client 1003
        ' as beneficiary.
        For Each idSubcategoria In subcategorias
            solicitud.AnadeDetalle(New SolicitudDetalle With {.IdSubcategoria = idSubcategoria, .Concepto = "MATERIAL PROMOCIONAL",
                                   .CtaContableConcepto = "6010-003", .Cantidad = 3, .Descripcion = "CARTEL", .EsBeneficiarioCliente = True,
                                   .IdCliente = "1003", .RfcCliente = "CBA030303EF3", .DescripcionCliente = "COMERCIAL DEL BAJIO SA DE CV"})
        Next
        ' All lines are saved together after they have been added.
        Assert.True(solicitudes.GuardaDetalleSolicitud(solicitud, "ADMIN"))
        Return solicitud
    End Function

    ''' <summary>
    ''' A purchase order made the way the quotation screens make it: a quotation of supplier 1 with
    ''' line 1 at 1,000 plus 16% tax less 10% retention, approved, authorised and converted.
    ''' </summary>
    Public Function NuevaOrden(solicitud As Solicitud, idBdp As String, anio As Integer) As String
        Dim ordenCompra As New OrdenCompraController()
        Dim solicitudes As New SolicitudController()
        Dim msg As String = ""
        ' The message filled by each step becomes the assertion message, so a refused step reports
        ' its reason.
        Assert.True(solicitudes.CambiaEstatus(solicitud.IdSolicitud, EnumEstados.EnModificacionUsuario, EnumEstados.EnCotizacion, False, "ADMIN", msg), msg)
        Dim folio As String = ""
        Assert.True(ordenCompra.CreaNuevaCotizacion(solicitud.IdSolicitud, "ADMIN", "1", "MORAL", "1", folio, msg), msg)
        ' The folio comes back as a string and is loaded as a Short. Taxes and SolicitudDetalle
        ' then refer to this quotation.
        ordenCompra.CargaCotizacion(solicitud.IdSolicitud, CShort(folio))
        ordenCompra.AnadeImpuesto("2110-001", "IVA 16%", "A", "16")
        ordenCompra.AnadeImpuesto("2160-001", "RETENCION ISR 10%", "R", "10")
        Dim linea = ordenCompra.SolicitudDetalle(0)
        linea.Costo = 1000 : linea.Impuestos = 160 : linea.Retenciones = 100 : linea.CostoNeto = 1060
        linea.DetalleImpuestos = ordenCompra.GridImpuestos.ToList()
        Assert.True(ordenCompra.GuardaModificacionesCotizacion(solicitud.IdSolicitud, "ADMIN", msg), msg)
        Dim cotizaciones As New CotizacionController()
        Assert.True(cotizaciones.ApruebaCotizacion("ADMIN", idBdp, solicitud.IdSolicitud, anio.ToString, CInt(folio), msg), msg)
        ' Each status change names the status it leaves, so the sequence EnCotizacion, 13, 14 must
        ' stay in this order.
        Assert.True(solicitudes.CambiaEstatus(solicitud.IdSolicitud, EnumEstados.EnCotizacion, 13, True, "ADMIN", msg), msg)
        Assert.True(solicitudes.CambiaEstatus(solicitud.IdSolicitud, 13, 14, True, "ADMIN", msg), msg)
        Assert.True(ordenCompra.ConvierteCotizacionEnOrdenCompra(folio, "ADMIN", anio.ToString, msg, 1), msg)
        ' The conversion reports only success, so the order id is looked up by the quotation
        ' folio.
        Return CStr(Ejecuta("SELECT idOrdenCompra FROM bdp.OrdenesCompra WHERE folioCotizacion = @p0", folio))
    End Function

End Module
