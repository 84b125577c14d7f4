''' <summary>
''' Stored procedures of the purchase requests, their lines, attachments and status changes.
''' </summary>
Public Class SolicitudConexiones

    ''' <summary>
    ''' The year goes as an integer here, while the other procedures that take a year receive it as
    ''' text.
    ''' </summary>
    Public Function Get_BdpAnio(ByVal anio As Integer) As DataTable
        Return Consulta("bdp.SolicitudBdpAnio", "@ParIntAnio", anio)
    End Function

    Public Function Get_Categorias(ByVal idBdp As String, ByVal usuario As String) As DataTable
        Return Consulta("bdp.SolicitudCategoriasCombo", "@ParCadIdBdp", idBdp, "@ParCadUsuario", usuario)
    End Function

    Public Function Get_Subcategorias(ByVal idBdp As String, ByVal usuario As String, ByVal idCategoria As String) As DataTable
        Return Consulta("bdp.SolicitudSubcategoriasCombo", "@ParCadIdBdp", idBdp, "@ParCadUsuario", usuario, "@ParCadIdCategoria", idCategoria)
    End Function

    Public Function Get_Indice(ByVal usuario As String) As DataTable
        Return Consulta("bdp.SolicitudIndice", "@ParCadUsuario", usuario)
    End Function

    ''' <summary>Table 0: the header; table 1: the lines.</summary>
    Public Function Get_Solicitud(ByVal idSolicitud As String) As DataSet
        ' ConsultaProcedimiento returns the whole DataSet, so both result sets arrive together
        ' instead of the single table Consulta returns.
        Return ConsultaProcedimiento(ComandoProcedimiento("bdp.SolicitudConsulta", "@ParCadIdSolicitud", idSolicitud))
    End Function

    Public Function Write_SolicitudInserta(ByVal solicitud As Solicitud, ByVal usuario As String, ByRef msgSalida As String) As Boolean
        ' The id is not sent: it comes back from the procedure through the output parameter added
        ' next.
        Dim Cm = ComandoProcedimiento("bdp.SolicitudInserta", "@ParCadIdCategoria", solicitud.Categoria, "@ParCadObservaciones", solicitud.Observaciones,
                                      "@ParDatFechaHoraCreacion", solicitud.FechaHoraCreacion, "@ParCadIdVendedor", solicitud.IdVendedor,
                                      "@ParBitNoAplicaVendedor", solicitud.NoAplicaVendedor, "@ParCadUsuario", usuario)
        ' The output parameter has to be on the command before it runs so that its value can be
        ' read afterwards.
        Cm.Parameters.Add("@ParCadIdSolicitud", SqlDbType.VarChar, 20).Direction = ParameterDirection.Output
        ' EjecutaEscritura runs the command; its Boolean and the message in msgSalida are what
        ' this method passes back.
        Dim ok = EjecutaEscritura(Cm, msgSalida)
        ' The id is read back whether or not the write succeeded, so solicitud.IdSolicitud is
        ' meaningful only when ok is True.
        solicitud.IdSolicitud = Cm.Parameters("@ParCadIdSolicitud").Value.ToString
        Return ok
    End Function

    ''' <summary>The lines go as a table-valued parameter.</summary>
    Public Function Write_SolicitudDetalle(ByVal idSolicitud As String, ByVal usuario As String, ByVal detalle As DataTable, ByRef msgSalida As String) As Boolean
        Dim Cm = ComandoProcedimiento("bdp.SolicitudDetalleGuarda", "@ParCadIdSolicitud", idSolicitud, "@ParCadUsuario", usuario)
        ' A table-valued parameter is matched by column position, so detalle's columns must line
        ' up in order and type with bdp.TipoSolicitudDetalle.
        AnadeTabla(Cm, "@ParTblDetalle", "bdp.TipoSolicitudDetalle", detalle)
        Return EjecutaEscritura(Cm, msgSalida)
    End Function

    ''' <summary>
    ''' Returns only the procedure's output bit; no result set is read.
    ''' </summary>
    Public Function Get_ROICompleto(ByVal idSolicitud As String) As Boolean
        Dim Cm = ComandoProcedimiento("bdp.SolicitudVerificaROI", "@ParCadIdSolicitud", idSolicitud)
        Cm.Parameters.Add("@ParBitROICompleto", SqlDbType.Bit).Direction = ParameterDirection.Output
        ' ExecuteNonQuery is called on the command directly, so any database error propagates as
        ' an exception to the caller.
        Cm.ExecuteNonQuery()
        ' CBool on a DBNull value raises an exception, so the procedure has to set the flag on
        ' every path.
        Return CBool(Cm.Parameters("@ParBitROICompleto").Value)
    End Function

    Public Function Write_SolicitudCancela(ByVal idSolicitud As String, ByVal anio As String, ByVal usuario As String, ByRef msgSalida As String) As Boolean
        Return EjecutaEscritura(ComandoProcedimiento("bdp.SolicitudCancela", "@ParCadIdSolicitud", idSolicitud, "@ParCadAnio", anio, "@ParCadUsuario", usuario), msgSalida)
    End Function

    Public Function Write_CambiaEstatus(ByVal idSolicitud As String, ByVal idEstatusAnterior As Integer, ByVal idEstatusNuevo As Integer, ByVal requiereAutorizacion As Boolean,
                                       ByVal usuario As String, ByRef msgSalida As String) As Boolean
        ' The status ids go as integers, whereas Solicitud.Estado keeps the status id as text.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.SolicitudCambiaEstatus", "@ParCadIdSolicitud", idSolicitud, "@ParIntIdEstatusAnterior", idEstatusAnterior,
                                                     "@ParIntIdEstatusNuevo", idEstatusNuevo, "@ParBitRequiereAutorizacion", requiereAutorizacion,
                                                     "@ParCadUsuario", usuario), msgSalida)
    End Function

    Public Function Get_Conceptos(ByVal idBdp As String, ByVal idCategoria As String, ByVal idSubcategoria As String, ByVal sugerencia As String) As DataTable
        Return Consulta("bdp.SolicitudCatalogoConceptos", "@ParCadIdBdp", idBdp, "@ParCadIdCategoria", idCategoria, "@ParCadIdSubcategoria", idSubcategoria,
                        "@ParCadSugerencia", sugerencia)
    End Function

    Public Function Get_Cliente(ByVal usuario As String, ByVal idCliente As Integer) As DataTable
        Return Consulta("bdp.SolicitudClienteDetalle", "@ParCadUsuario", usuario, "@ParIntIdCliente", idCliente)
    End Function

    Public Function Get_AnexosCompletos(ByVal idSolicitud As String) As Boolean
        Dim Cm = ComandoProcedimiento("bdp.SolicitudAnexosCompletos", "@ParCadIdSolicitud", idSolicitud)
        ' Same pattern as Get_ROICompleto: a Bit output added before ExecuteNonQuery and read
        ' after it, and CBool raises if the procedure leaves it NULL.
        Cm.Parameters.Add("@ParBitAnexosCompletos", SqlDbType.Bit).Direction = ParameterDirection.Output
        Cm.ExecuteNonQuery()
        Return CBool(Cm.Parameters("@ParBitAnexosCompletos").Value)
    End Function

    Public Function Get_AnexosListado(ByVal idSolicitud As String) As DataTable
        Return Consulta("bdp.SolicitudAnexosListado", "@ParCadIdSolicitud", idSolicitud)
    End Function

    Public Function Write_Anexo(ByVal idBdp As String, ByVal idSubcategoria As String, ByVal idSolicitud As String, ByVal renglon As Short, ByVal nombreAnexoPlantilla As String,
                                ByVal nombreAnexoCapturado As String, ByVal extension As String, ByVal archivo As Byte(), ByRef msgSalida As String) As Boolean
        ' The user comes from the global Glb_Usuario rather than a parameter; renglon ties the
        ' attachment to one line of the request.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.SolicitudAnexoGuarda", "@ParCadIdBdp", idBdp, "@ParCadIdSubcategoria", idSubcategoria,
                                                     "@ParCadIdSolicitud", idSolicitud, "@ParIntRenglon", renglon,
                                                     "@ParCadNombreAnexoPlantilla", nombreAnexoPlantilla, "@ParCadNombreAnexoCapturado", nombreAnexoCapturado,
                                                     "@ParCadExtension", extension, "@ParBinArchivo", archivo, "@ParCadUsuario", Glb_Usuario), msgSalida)
    End Function

    Public Function Get_AnexoDescarga(ByVal idSolicitud As String, ByVal renglon As Short, ByVal plantilla As Boolean, ByVal capturado As Boolean, ByVal todos As Boolean) As DataTable
        Return Consulta("bdp.SolicitudAnexoDescarga", "@ParCadIdSolicitud", idSolicitud, "@ParIntRenglon", renglon, "@ParBitPlantilla", plantilla,
                        "@ParBitCapturado", capturado, "@ParBitTodos", todos)
    End Function

    Public Function Delete_Anexo(ByVal idSolicitud As String, ByVal renglon As Short, ByRef msgSalida As String) As Boolean
        ' Only the request and the line number identify what is removed; no attachment name is
        ' sent.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.SolicitudAnexoElimina", "@ParCadIdSolicitud", idSolicitud, "@ParIntRenglon", renglon), msgSalida)
    End Function

End Class
