''' <summary>
''' Stored procedures of the ROI justification of a request line.
''' </summary>
Public Class SolicitudItemROIConexiones

    ''' <summary>
    ''' The first line that needs a justification: whether there is one ("True"/"False"), its
    ''' number, concept of expense, description, quantity and subcategory name.
    ''' </summary>
    Public Function InfoROI(ByVal idSolicitud As String) As List(Of String)
        Dim tabla = Consulta("bdp.SolicitudROIInfo", "@ParCadIdSolicitud", idSolicitud)
        If tabla.Rows.Count = 0 Then Return New List(Of String) From {"False", "0", "", "", "", ""}
        Dim dtr = tabla.Rows(0)
        Return New List(Of String) From {"True", dtr("renglon").ToString, dtr("conceptoGasto").ToString, dtr("descripcion").ToString,
                                         dtr("cantidad").ToString, dtr("nombre").ToString}
    End Function

    Public Function Get_ItemsROI(ByVal idSolicitud As String, ByVal renglon As Int16) As DataTable
        Return Consulta("bdp.SolicitudROIItems", "@ParCadIdSolicitud", idSolicitud, "@ParIntRenglon", renglon)
    End Function

    ''' <summary>The articles go as a table-valued parameter.</summary>
    Public Function Write_ItemsROI(ByVal idSolicitud As String, ByVal renglonSolicitud As Int16, ByVal dt As DataTable, ByRef msgSalida As String) As Boolean
        Dim Cm = ComandoProcedimiento("bdp.SolicitudROIGuarda", "@ParCadIdSolicitud", idSolicitud, "@ParIntRenglon", renglonSolicitud)
        AnadeTabla(Cm, "@ParTblItems", "bdp.TipoItemsROI", dt)
        Return EjecutaEscritura(Cm, msgSalida)
    End Function

End Class
