''' <summary>
''' Stored procedures of the periods of a BDP. The dates come back as text dd/MM/yyyy, which
''' PeriodoController reads in the es-MX culture.
''' </summary>
Public Class PeriodoConexiones

    Public Function Get_PeriodoCatalogos(ByVal idBdp As String) As DataTable
        Return Consulta("bdp.PeriodosCatalogo", "@ParCadIdBdp", idBdp)
    End Function

    Public Function Get_PeriodoDetalle(ByVal idPeriodo As String) As DataTable
        Return Consulta("bdp.PeriodoDetalle", "@ParCadIdPeriodo", idPeriodo)
    End Function

    ''' <summary>An empty idPeriodo inserts a new period.</summary>
    Public Function Write_PeriodoInsertaActualiza(ByVal idBdp As String, ByVal fechaInicio As DateTime, ByVal fechaFin As DateTime, ByVal fechaMaxima As DateTime,
                                                  ByVal usuario As String, ByVal empresa As String, ByRef msgError As String, ByVal idPeriodo As String) As Boolean
        Return EjecutaEscritura(ComandoProcedimiento("bdp.PeriodoInsertaActualiza", "@ParCadIdPeriodo", idPeriodo, "@ParCadIdBdp", idBdp,
                                                     "@ParDatFechaInicio", fechaInicio.Date, "@ParDatFechaFin", fechaFin.Date,
                                                     "@ParDatFechaMaximaReclamo", fechaMaxima.Date, "@ParCadUsuario", usuario, "@ParCadEmpresa", empresa), msgError)
    End Function

    Public Function Write_PeriodoElimina(ByVal idPeriodo As String, ByRef msgError As String) As Boolean
        Return EjecutaEscritura(ComandoProcedimiento("bdp.PeriodoElimina", "@ParCadIdPeriodo", idPeriodo), msgError)
    End Function

End Class
