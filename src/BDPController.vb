''' <summary>
''' BDP records: the combo lists, the records of a year, their detail and the writes. A refused
''' write raises an exception with the procedure's message.
''' </summary>
Public Class BDPController
    Private _conexiones As New BdpConexiones

    Public Function Get_ListaAnios() As DataTable
        Return _conexiones.Get_Combo("bdp.BdpListaAnios")
    End Function

    Public Function Get_EstatusBDP() As DataTable
        Return _conexiones.Get_Combo("bdp.BdpEstatus")
    End Function

    Public Function Get_CatalogoBdpRegistrados() As DataTable
        Return _conexiones.Get_Combo("bdp.BdpCatalogoRegistrados")
    End Function

    Public Function Get_TipoBdp() As DataTable
        Return _conexiones.Get_Combo("bdp.BdpTipos")
    End Function

    ''' <summary>The records of the year; the status "-01" lists them all.</summary>
    Public Function ObtenRegistrosBdpPorAnio(ByVal anio As String, ByVal estatus As String) As List(Of BDP)
        Dim lista As New List(Of BDP)
        For Each dtr As DataRow In _conexiones.Get_BdpPorAnio(anio, estatus).Rows
            Dim registro = LlenaDetalle(New BDP, dtr)
            registro.IdBdp = dtr("idBdp").ToString
            registro.NoCategorias = dtr("noCategorias")
            registro.NoPeriodos = dtr("noPeriodos")
            registro.Fum = dtr("fum")
            registro.Usuario = dtr("usuario").ToString
            registro.Activo = dtr("activo")
            lista.Add(registro)
        Next
        Return lista
    End Function

    Public Function Get_DetalleBdp(ByVal idBdp As String) As BDP
        Dim dmt = _conexiones.Get_BdpDetalle(idBdp)
        If dmt.Rows.Count = 0 Then
            Throw New Exception("No existe el registro de BDP seleccionado")
        End If
        Dim registro = LlenaDetalle(New BDP, dmt.Rows(0))
        registro.IdBdp = idBdp
        Return registro
    End Function

    Private Function LlenaDetalle(ByVal registro As BDP, ByVal dtr As DataRow) As BDP
        registro.Anio = dtr("anio")
        registro.Monto = dtr("monto")
        registro.DiasValidosPrev = dtr("diasValidosPrev")
        registro.IdTipoBdp = dtr("idTipoBdp").ToString
        Return registro
    End Function

    Public Function GuardaNuevoBdp(ByVal anio As String, ByVal monto As String, ByVal diasValidosPrev As String, ByVal usuario As String, ByVal empresa As String, ByVal idTipoBdp As String) As Boolean
        Return GuardaModificacionBdp(String.Empty, anio, monto, diasValidosPrev, usuario, empresa, idTipoBdp)
    End Function

    Public Function GuardaModificacionBdp(ByVal idBdp As String, ByVal anio As String, ByVal monto As String, ByVal diasValidosPrev As String, ByVal usuario As String, ByVal empresa As String, ByVal idTipoBdp As String) As Boolean
        Dim msg As String = String.Empty
        Return Verifica(_conexiones.Write_BdpInsertaActualiza(idBdp, anio, monto, diasValidosPrev, usuario, empresa, idTipoBdp, msg), msg)
    End Function

    ''' <summary>Refused while the record has periods.</summary>
    Public Function EliminaRegistroBdp(ByVal idBdp As String) As Boolean
        Dim msg As String = String.Empty
        Return Verifica(_conexiones.Write_BdpOperacion("bdp.BdpElimina", idBdp, msg), msg)
    End Function

    ''' <summary>Marks the record active; the other records of its year become inactive.</summary>
    Public Function ActivaRegistroBdp(ByVal idBdp As String) As Boolean
        Dim msg As String = String.Empty
        Return Verifica(_conexiones.Write_BdpOperacion("bdp.BdpActiva", idBdp, msg), msg)
    End Function

    ''' <summary>
    ''' Opens the BDP: no more categories or subcategories, no deletion of account relations. The
    ''' procedure's message comes back in salida whatever the result.
    ''' </summary>
    Public Function AbreSistemaBdp(ByVal idBdp As String, ByRef salida As String) As Boolean
        Return _conexiones.Write_BdpOperacion("bdp.BdpAbreSistema", idBdp, salida)
    End Function

    ''' <summary>Table 0: categories with their accounts; table 1: the budget per region.</summary>
    Public Function GetResumenBdp(ByVal idBdp As String) As DataSet
        Return _conexiones.Get_Resumen(idBdp)
    End Function

    Private Function Verifica(ByVal ok As Boolean, ByVal msg As String) As Boolean
        If Not ok Then
            Throw New Exception(msg)
        End If
        Return ok
    End Function

End Class
