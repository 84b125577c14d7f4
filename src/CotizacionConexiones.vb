''' <summary>
''' Stored procedures of the quotation index, the approval of a quotation, its ROI data and its
''' authorisation file.
''' </summary>
Public Class CotizacionConexiones

    ''' <summary>
    ''' Consulta forwards the alternating name/value pairs unchanged to ComandoProcedimiento and
    ''' returns the DataSet that ConsultaProcedimiento fills from that command; every read method
    ''' below goes through it.
    ''' </summary>
    Private Function Consulta(ByVal procedimiento As String, ByVal ParamArray parametros() As Object) As DataSet
        Return ConsultaProcedimiento(ComandoProcedimiento(procedimiento, parametros))
    End Function

    ''' <summary>
    ''' Verifica serves any procedure that takes only a request id and a quotation folio and answers
    ''' yes or no through one output bit.
    ''' </summary>
    Private Function Verifica(ByVal procedimiento As String, ByVal idSolicitud As String, ByVal folioCotizacion As Integer) As Boolean
        Dim Cm = ComandoProcedimiento(procedimiento, "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folioCotizacion)
        ' The output parameter has to be on the command before it runs so the procedure can set
        ' it; the value is only read after execution.
        Cm.Parameters.Add("@ParBitResultado", SqlDbType.Bit).Direction = ParameterDirection.Output
        Cm.ExecuteNonQuery()
        Return CBool(Cm.Parameters("@ParBitResultado").Value)
    End Function

    ''' <summary>Tables: 0 regions, 1 zones of the region, 2 categories, 3 subcategories of the category.</summary>
    Public Function Filtros(ByVal usuario As String, ByVal region As String, ByVal categoria As String) As DataSet
        Return Consulta("bdp.CotizacionFiltros", "@ParCadUsuario", usuario, "@ParCadIdRegion", region, "@ParCadIdCategoria", categoria)
    End Function

    Public Function Abc(ByVal usuario As String, ByVal region As String, ByVal zona As String, ByVal categoria As String, ByVal subcategoria As String,
                        ByVal beneficiarioCliente As Boolean, ByVal beneficiarioOtro As Boolean, ByVal rfcCliente As String, ByVal proveedor As Integer,
                        ByVal vendedor As String) As DataTable
        ' The ten filters map one to one onto the index procedure's parameters, and only the first
        ' result table is returned, so any further tables the procedure sends are dropped.
        Return Consulta("bdp.CotizacionIndice", "@ParCadUsuario", usuario, "@ParCadIdRegion", region, "@ParCadIdZona", zona, "@ParCadIdCategoria", categoria,
                        "@ParCadIdSubcategoria", subcategoria, "@ParBitBeneficiarioCliente", beneficiarioCliente, "@ParBitBeneficiarioOtro", beneficiarioOtro,
                        "@ParCadRfcCliente", rfcCliente, "@ParIntIdProveedor", proveedor, "@ParCadIdVendedor", vendedor).Tables(0)
    End Function

    Public Function ApruebaCotizacion(ByVal usuario As String, ByVal idBdp As String, ByVal idSolicitud As String, ByVal anio As String,
                                      ByVal folioCotizacion As Integer, ByRef msgSalida As String) As Boolean
        ' Approval goes through EjecutaEscritura, so its Boolean result is returned as is and
        ' msgSalida is handed to that call along with the command.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.CotizacionAprueba", "@ParCadUsuario", usuario, "@ParCadIdBdp", idBdp, "@ParCadIdSolicitud", idSolicitud,
                                                     "@ParCadAnio", anio, "@ParIntFolio", folioCotizacion), msgSalida)
    End Function

    Public Function CotizacionAprobada(ByVal idSolicitud As String, ByVal folioCotizacion As Integer) As Boolean
        ' The approval check and the authorisation check share Verifica and differ only in the
        ' procedure name.
        Return Verifica("bdp.CotizacionAprobada", idSolicitud, folioCotizacion)
    End Function

    ''' <summary>Tables: 0 the lines with their estimated income and ROI, 1 the ROI articles of each line.</summary>
    Public Function CargaDatosROI(ByVal idSolicitud As String, ByVal folioCotizacion As Integer) As DataSet
        Return Consulta("bdp.CotizacionDatosROI", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folioCotizacion)
    End Function

    Public Function CargaAutorizacion(ByVal idSolicitud As String, ByVal folioCotizacion As Integer) As DataTable
        ' The authorisation query is keyed by the same request id and folio pair as the save,
        ' delete and capture check, and only its first table is returned.
        Return Consulta("bdp.CotizacionAutorizacionConsulta", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folioCotizacion).Tables(0)
    End Function

    Public Function AutorizacionGuarda(ByVal idSolicitud As String, ByVal folioCotizacion As Integer, ByVal nombreArchivo As String, ByVal extensionArchivo As String,
                                       ByVal archivo As Byte(), ByVal usuario As String, ByRef msgSalida As String) As Boolean
        Dim Cm = ComandoProcedimiento("bdp.CotizacionAutorizacionGuarda", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folioCotizacion,
                                      "@ParCadNombreArchivo", nombreArchivo, "@ParCadExtension", extensionArchivo, "@ParCadUsuario", usuario)
        ' The file content is added on its own with an explicit VarBinary type and size -1, which
        ' SqlClient sends as varbinary(max), so the declared size does not cut off a large file.
        Cm.Parameters.Add("@ParBinArchivo", SqlDbType.VarBinary, -1).Value = archivo
        Return EjecutaEscritura(Cm, msgSalida)
    End Function

    Public Function AutorizacionElimina(ByVal idSolicitud As String, ByVal folioCotizacion As Integer, ByRef msgSalida As String) As Boolean
        ' Deletion is keyed only by request id and folio, and its result and message come from
        ' EjecutaEscritura, as with saving.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.CotizacionAutorizacionElimina", "@ParCadIdSolicitud", idSolicitud, "@ParIntFolio", folioCotizacion), msgSalida)
    End Function

    Public Function AutorizacionCapturada(ByVal idSolicitud As String, ByVal folioCotizacion As Integer) As Boolean
        Return Verifica("bdp.CotizacionAutorizacionCapturada", idSolicitud, folioCotizacion)
    End Function

End Class
