''' <summary>
''' Stored procedures of the BDP records, on the shared Conexiones.Glb_cnnServer connection.
''' </summary>
Public Class BdpConexiones

    ''' <summary>
    ''' Runs a procedure that takes no parameters and returns only its first result set, which is
    ''' how each combo list of the records is read.
    ''' </summary>
    Public Function Get_Combo(ByVal procedimiento As String) As DataTable
        Return Consulta(procedimiento)
    End Function

    Public Function Get_BdpPorAnio(ByVal anio As String, ByVal estatus As String) As DataTable
        ' Year and status go as text; a Nothing argument goes to the procedure as NULL.
        Return Consulta("bdp.BdpListaPorAnio", "@ParCadAnio", anio, "@ParCadEstatus", estatus)
    End Function

    Public Function Get_BdpDetalle(ByVal idBdp As String) As DataTable
        Return Consulta("bdp.BdpDetalle", "@ParCadIdBdp", idBdp)
    End Function

    Public Function Get_Resumen(ByVal idBdp As String) As DataSet
        ' Goes through ConsultaProcedimiento rather than Consulta so that every result set of the
        ' summary is kept, not only table 0.
        Return ConsultaProcedimiento(ComandoProcedimiento("bdp.BdpResumen", "@ParCadIdBdp", idBdp))
    End Function

    ''' <summary>An empty idBdp inserts a new record.</summary>
    Public Function Write_BdpInsertaActualiza(ByVal idBdp As String, ByVal anio As String, ByVal monto As String, ByVal diasValidosPrev As String,
                                              ByVal usuario As String, ByVal empresa As String, ByVal idTipoBdp As String, ByRef msgSalida As String) As Boolean
        ' EjecutaEscritura appends the output parameters @ParBitOpExitosa and @ParCadMsg, fills
        ' msgSalida from the message and returns the success bit.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.BdpInsertaActualiza", "@ParCadIdBdp", idBdp, "@ParCadAnio", anio, "@ParCadMonto", monto,
                                                     "@ParCadDiasValidosPrev", diasValidosPrev, "@ParCadUsuario", usuario, "@ParCadEmpresa", empresa,
                                                     "@ParCadIdTipoBdp", idTipoBdp), msgSalida)
    End Function

    ''' <summary>bdp.BdpElimina, bdp.BdpActiva and bdp.BdpAbreSistema take only the BDP key.</summary>
    Public Function Write_BdpOperacion(ByVal procedimiento As String, ByVal idBdp As String, ByRef msgSalida As String) As Boolean
        ' The caller picks the procedure, so one method serves every write that takes just the
        ' key.
        Return EjecutaEscritura(ComandoProcedimiento(procedimiento, "@ParCadIdBdp", idBdp), msgSalida)
    End Function

End Class
