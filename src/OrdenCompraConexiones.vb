''' <summary>
''' Stored procedures of the quotations of a purchase request and of turning one into a purchase
''' order.
''' </summary>
Public Class OrdenCompraConexiones

    ''' <summary>
    ''' The request id and the supplier folio go to the procedure as a name/value pair each; the
    ''' rows come back as one table.
    ''' </summary>
    Public Function Get_ListadoCotizaciones(ByVal idSolicitud As String, ByVal folioProveedor As Integer) As DataTable
        Return Consulta("bdp.CotizacionListado", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolioProveedor", folioProveedor)
    End Function

    ''' <summary>Tables: 0 the header, 1 the lines, 2 the lines' taxes, 3 the quotation's taxes.</summary>
    Public Function Get_Cotizacion(ByVal idSolicitud As String, ByVal folio As Integer) As DataSet
        Return ConsultaProcedimiento(ComandoProcedimiento("bdp.CotizacionConsulta", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folio))
    End Function

    Public Function Write_CotizacionInserta(ByVal idSolicitud As String, ByVal usuario As String, ByVal idProveedor As String, ByVal tipoProveedor As String,
                                            ByVal idEmpresa As String, ByRef folio As String, ByRef msgSalida As String) As Boolean
        ' The five inputs are built as name/value pairs; the folio is not among them because the
        ' procedure assigns it.
        Dim Cm = ComandoProcedimiento("bdp.CotizacionInserta", "@ParCadIdSolicitud", idSolicitud, "@ParCadUsuario", usuario, "@ParCadIdProveedor", idProveedor,
                                      "@ParCadTipoProveedor", tipoProveedor, "@ParCadIdEmpresa", idEmpresa)
        ' The folio parameter is added as output after the command is built, so the procedure can
        ' fill it during execution.
        Cm.Parameters.Add("@ParIntFolio", SqlDbType.Int).Direction = ParameterDirection.Output
        Dim ok = EjecutaEscritura(Cm, msgSalida)
        ' The output value is read after the write and handed back through the ByRef folio whether
        ' ok is True or False; a database null turns into an empty string through ToString.
        folio = Cm.Parameters("@ParIntFolio").Value.ToString
        ' The caller receives the write's success flag, while the message and the new folio travel
        ' back through the ByRef arguments.
        Return ok
    End Function

    ''' <summary>The lines, their taxes and the quotation's taxes go as table-valued parameters.</summary>
    Public Function Write_CotizacionGuarda(ByVal idSolicitud As String, ByVal folio As Integer, ByVal usuario As String, ByVal facturaEnDolares As Boolean,
                                           ByVal tipoCambio As Decimal, ByVal detalle As DataTable, ByVal impuestosDetalle As DataTable,
                                           ByVal impuestos As DataTable, ByRef msgSalida As String) As Boolean
        ' Here the folio is an Integer, while Write_CotizacionInserta returns it as a String, so
        ' callers convert it between the two calls.
        Dim Cm = ComandoProcedimiento("bdp.CotizacionGuarda", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folio, "@ParCadUsuario", usuario,
                                      "@ParBitFacturaEnDolares", facturaEnDolares, "@ParNumTipoCambio", tipoCambio)
        ' Each table is attached under its own parameter name together with a database type name,
        ' which sets the columns the table must carry.
        AnadeTabla(Cm, "@ParTblDetalle", "bdp.TipoCotizacionDetalle", detalle)
        AnadeTabla(Cm, "@ParTblImpuestosDetalle", "bdp.TipoCotizacionImpuesto", impuestosDetalle)
        ' The per-line taxes and the quotation's taxes are attached with the same type name, so
        ' both tables are expected to share one column layout.
        AnadeTabla(Cm, "@ParTblImpuestos", "bdp.TipoCotizacionImpuesto", impuestos)
        Return EjecutaEscritura(Cm, msgSalida)
    End Function

    Public Function Get_CatalogoImpuestos(ByVal cuentaCtb As String) As DataTable
        Return Consulta("bdp.ImpuestosCatalogo", "@ParCadCuentaCtb", cuentaCtb)
    End Function

    Public Function Get_CatalogoProveedores(ByVal sugerencia As String) As DataTable
        Return Consulta("bdp.ProveedoresCatalogo", "@ParCadSugerencia", sugerencia)
    End Function

    Public Function Get_Proveedor(ByVal usuario As String, ByVal idProveedor As Integer) As DataTable
        Return Consulta("bdp.ProveedorDetalle", "@ParCadUsuario", usuario, "@ParIntIdProveedor", idProveedor)
    End Function

    Public Function Write_ArchivoCotizacion(ByVal idSolicitud As String, ByVal folio As Integer, ByVal archivo As Byte(), ByVal nombreArchivo As String,
                                            ByRef msgSalida As String) As Boolean
        Dim Cm = ComandoProcedimiento("bdp.CotizacionArchivoGuarda", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folio, "@ParCadNombreArchivo", nombreArchivo)
        ' A size of -1 makes the parameter varbinary(max), so the whole file is sent in one value
        ' with no length cap.
        Cm.Parameters.Add("@ParBinArchivo", SqlDbType.VarBinary, -1).Value = archivo
        Return EjecutaEscritura(Cm, msgSalida)
    End Function

    Public Function Get_ArchivoCotizacion(ByVal idSolicitud As String, ByVal folio As Integer) As DataTable
        Return Consulta("bdp.CotizacionArchivoConsulta", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folio)
    End Function

    Public Function Write_ConvierteEnOrdenCompra(ByVal folio As String, ByVal usuario As String, ByVal anio As String, ByVal opcion As Integer,
                                                 ByRef msgSalida As String) As Boolean
        ' The year goes as text and the option as an integer; the command is built and executed in
        ' one expression, and its message comes back through msgSalida.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.CotizacionConvierteEnOrdenCompra", "@ParCadFolio", folio, "@ParCadUsuario", usuario,
                                                     "@ParCadAnio", anio, "@ParIntOpcion", opcion), msgSalida)
    End Function

    ''' <summary>Tables: 0 the order's header, 1 its lines, 2 their taxes, 3 the quotation's taxes.</summary>
    Public Function Get_OrdenCompra(ByVal idOrdenCompra As String) As DataSet
        Return ConsultaProcedimiento(ComandoProcedimiento("bdp.OrdenCompraConsulta", "@ParCadIdOrdenCompra", idOrdenCompra))
    End Function

    Public Function Get_SucursalesParaGasto() As DataTable
        ' The procedure is called with no parameters, so the branches returned do not depend on
        ' any request or order.
        Return Consulta("bdp.SucursalesParaGasto")
    End Function

    Public Function Write_OrdenCompraModifica(ByVal idOrdenCompra As String, ByVal sucursal As String, ByRef msgSalida As String) As Boolean
        ' Only the branch is changed here; the order id selects the row and the message comes back
        ' through msgSalida.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.OrdenCompraModifica", "@ParCadIdOrdenCompra", idOrdenCompra, "@ParCadSucursal", sucursal), msgSalida)
    End Function

    Public Function Write_OrdenCompraConfirma(ByVal idOrdenCompra As String, ByRef msgSalida As String) As Boolean
        ' Confirmation takes only the order id, so any other changes to the order must be written
        ' before this call.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.OrdenCompraConfirma", "@ParCadIdOrdenCompra", idOrdenCompra), msgSalida)
    End Function

    Public Function Get_IndiceFiltros(ByVal idRegion As String, ByVal idZona As String, ByVal usuario As String) As DataSet
        ' The three filters go as one command, and the result stays a DataSet because the
        ' procedure can return several tables.
        Return ConsultaProcedimiento(ComandoProcedimiento("bdp.OrdenesCompraFiltros", "@ParCadIdRegion", idRegion, "@ParCadIdZona", idZona, "@ParCadUsuario", usuario))
    End Function

    Public Function Get_Indice(ByVal sucursal As String, ByVal categoria As String, ByVal idRegion As String, ByVal idZona As String, ByVal fechaInicio As DateTime,
                               ByVal fechaFin As DateTime, ByVal usuario As String, ByVal idProveedor As Integer, ByVal idVendedor As String,
                               ByVal beneficiarioCliente As Boolean, ByVal beneficiarioOtro As Boolean, ByVal nombreCliente As String) As DataTable
        ' All twelve filters are always sent, each as a name followed by its value, so adding a
        ' filter means adding one more pair in that same form; the dates go as DateTime and the
        ' flags as bits.
        Return Consulta("bdp.OrdenesCompraIndice", "@ParCadSucursal", sucursal, "@ParCadIdCategoria", categoria, "@ParCadIdRegion", idRegion,
                        "@ParCadIdZona", idZona, "@ParDatFechaInicio", fechaInicio, "@ParDatFechaFin", fechaFin, "@ParCadUsuario", usuario,
                        "@ParIntIdProveedor", idProveedor, "@ParCadIdVendedor", idVendedor, "@ParBitBeneficiarioCliente", beneficiarioCliente,
                        "@ParBitBeneficiarioOtro", beneficiarioOtro, "@ParCadNombreCliente", nombreCliente)
    End Function

    Public Function Get_SucursalesGasto(ByVal idOrdenCompra As String) As DataTable
        Return Consulta("bdp.OrdenCompraSucursalesGasto", "@ParCadIdOrdenCompra", idOrdenCompra)
    End Function

    Public Function Write_SucursalesGasto(ByVal idOrdenCompra As String, ByVal relacion As DataTable, ByRef msgSalida As String) As Boolean
        Dim Cm = ComandoProcedimiento("bdp.OrdenCompraSucursalesGastoGuarda", "@ParCadIdOrdenCompra", idOrdenCompra)
        ' The branch relation for one order goes as a table-valued parameter, so a whole set of
        ' rows is written in one call.
        AnadeTabla(Cm, "@ParTblRelacion", "bdp.TipoRelacionSucursalesGasto", relacion)
        Return EjecutaEscritura(Cm, msgSalida)
    End Function

    Public Function Get_Evidencias(ByVal idOrdenCompra As String, ByVal usuario As String) As DataSet
        Return ConsultaProcedimiento(ComandoProcedimiento("bdp.EvidenciaLista", "@ParCadIdOrdenCompra", idOrdenCompra, "@ParCadUsuario", usuario))
    End Function

    Public Function Write_Evidencia(ByVal idOrdenCompra As String, ByVal tipoEvidencia As Short, ByVal nombreNormalizado As String, ByVal nombreArchivo As String,
                                    ByVal archivo As Byte(), ByVal usuario As String, ByVal anio As String, ByVal numFactura As String, ByVal fechaFactura As Date,
                                    ByRef msgSalida As String) As Boolean
        ' The invoice number and date are sent together with the file's two names, all as
        ' name/value pairs in one command.
        Dim Cm = ComandoProcedimiento("bdp.EvidenciaGuarda", "@ParCadIdOrdenCompra", idOrdenCompra, "@ParIntTipoEvidencia", tipoEvidencia,
                                      "@ParCadNombreNormalizado", nombreNormalizado, "@ParCadNombreArchivo", nombreArchivo, "@ParCadUsuario", usuario,
                                      "@ParCadAnio", anio, "@ParCadNoFactura", numFactura, "@ParDatFechaFactura", fechaFactura)
        ' As in Write_ArchivoCotizacion, the file bytes are added apart from the pairs, as an
        ' unbounded varbinary.
        Cm.Parameters.Add("@ParBinArchivo", SqlDbType.VarBinary, -1).Value = archivo
        Return EjecutaEscritura(Cm, msgSalida)
    End Function

    Public Function Get_EvidenciaArchivo(ByVal folio As Short) As Byte()
        ' Only the first row's archivo column is read and cast to a byte array; an empty result
        ' makes Rows(0) throw, and a database null makes the cast fail.
        Return CType(Consulta("bdp.EvidenciaArchivo", "@ParIntFolio", folio).Rows(0)("archivo"), Byte())
    End Function

    Public Function Write_EvidenciaElimina(ByVal folio As Short, ByRef msgSalida As String) As Boolean
        ' Deletion takes the folio alone, the same Short key that Get_EvidenciaArchivo uses to
        ' fetch the file.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.EvidenciaElimina", "@ParIntFolio", folio), msgSalida)
    End Function

    Public Function Get_ReclamoFiltros(ByVal anio As String) As DataSet
        ' Only the year is sent, and the procedure's result sets come back together in one
        ' DataSet.
        Return ConsultaProcedimiento(ComandoProcedimiento("bdp.ReclamoFiltros", "@ParCadAnio", anio))
    End Function

    Public Function Get_ReclamoOrdenes(ByVal anio As String, ByVal periodo As String) As DataTable
        ' The year and the period both go as text, and the orders come back as a single table.
        Return Consulta("bdp.ReclamoOrdenesCompra", "@ParCadAnio", anio, "@ParCadIdPeriodo", periodo)
    End Function

    Public Function Get_ReclamoValidacion(ByVal ordenes As DataTable) As DataSet
        ' The command has no scalar parameters, so the order list in the table is the only input.
        Dim Cm = ComandoProcedimiento("bdp.ReclamoValidacion")
        AnadeTabla(Cm, "@ParTblOrdenes", "bdp.TipoOrdenesCompra", ordenes)
        Return ConsultaProcedimiento(Cm)
    End Function

    Public Function Get_ReclamoPresentacion(ByVal anio As String, ByVal ordenes As DataTable) As DataSet
        ' The year is the one scalar parameter; the orders are attached as the same table type
        ' used by Get_ReclamoValidacion, so one table can feed both calls.
        Dim Cm = ComandoProcedimiento("bdp.ReclamoPresentacion", "@ParCadAnio", anio)
        AnadeTabla(Cm, "@ParTblOrdenes", "bdp.TipoOrdenesCompra", ordenes)
        Return ConsultaProcedimiento(Cm)
    End Function

End Class
