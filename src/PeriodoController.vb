''' <summary>
''' Turns period rows from PeriodoConexiones into PeriodoBDP objects, and passes saves and deletes
''' on to that data layer. Listing by BDP id and fetching one period's detail use the same
''' column-to-property mapping, and both parse the date text with the es-MX culture. New periods go
''' through the same write call as edits, with an empty period id. When a write returns False, it is
''' turned into an exception that carries the data layer's error text.
''' </summary>
Public Class PeriodoController
    Private _perConn As New PeriodoConexiones
    ''' <summary>
    ''' Replaced by a new list on each ListaPeriodosDeBdp call, so lists returned earlier are not
    ''' changed by later calls.
    ''' </summary>
    Private _listaPeriodos As New List(Of PeriodoBDP)
    Public Function ListaPeriodosDeBdp(ByRef idBdp As String) As List(Of PeriodoBDP)
        Dim dtPeriodos As DataTable
        dtPeriodos = _perConn.Get_PeriodoCatalogos(idBdp)
        _listaPeriodos = New List(Of PeriodoBDP)
        Dim f As PeriodoBDP
        For Each dRow As DataRow In dtPeriodos.Rows
            f = New PeriodoBDP
            f.IdPeriodo = dRow("idPeriodo")
            ' es-MX reads dates day first, so text such as 05/03 parses as the fifth of March; any
            ' unparsable value throws and aborts the whole list.
            f.FechaInicio = Date.Parse(dRow("fechaInicioPeriodo").ToString, System.Globalization.CultureInfo.CreateSpecificCulture("es-MX"))
            f.FechaFin = Date.Parse(dRow("fechaFinPeriodo").ToString, System.Globalization.CultureInfo.CreateSpecificCulture("es-MX"))
            f.FechaMaximaParaReclamo = Date.Parse(dRow("fechaMaximaReclamo").ToString, System.Globalization.CultureInfo.CreateSpecificCulture("es-MX"))
            ' Finalizado and Activo take the raw column value by implicit conversion, so a DBNull
            ' here fails the conversion.
            f.Finalizado = dRow("periodoFinalizado")
            f.Empresa = dRow("empresa").ToString
            f.Usuario = dRow("usuario").ToString
            f.Activo = dRow("activo")
            ' CStr on a DBNull throws at once, whereas ToString would give empty text that
            ' Date.Parse then rejects.
            f.Fum = Date.Parse(CStr(dRow("Fum")), System.Globalization.CultureInfo.CreateSpecificCulture("es-MX"))
            _listaPeriodos.Add(f)
        Next
        Return _listaPeriodos
    End Function
    Public Function GetDetallePeriodo(ByRef idPeriodo As String) As PeriodoBDP
        Dim dtPeriodo As DataTable
        dtPeriodo = _perConn.Get_PeriodoDetalle(idPeriodo)
        ' Only the first row is read; when there are no rows, the caller gets the Spanish
        ' not-found message.
        If dtPeriodo.Rows.Count = 0 Then
            Throw New Exception("No se encontró el período seleccionado")
        End If
        Dim f As PeriodoBDP
        Dim dRow As DataRow = dtPeriodo.Rows(0)
        f = New PeriodoBDP
        f.IdBdp = dRow("idBDP").ToString
        f.FechaInicio = Date.Parse(dRow("fechaInicioPeriodo").ToString, System.Globalization.CultureInfo.CreateSpecificCulture("es-MX"))
        f.FechaFin = Date.Parse(dRow("fechaFinPeriodo").ToString, System.Globalization.CultureInfo.CreateSpecificCulture("es-MX"))
        f.FechaMaximaParaReclamo = Date.Parse(dRow("fechaMaximaReclamo").ToString, System.Globalization.CultureInfo.CreateSpecificCulture("es-MX"))
        f.Finalizado = dRow("periodoFinalizado")
        f.Empresa = dRow("empresa").ToString
        f.Usuario = dRow("usuario").ToString
        f.Activo = dRow("activo")
        f.Fum = Date.Parse(CStr(dRow("Fum")), System.Globalization.CultureInfo.CreateSpecificCulture("es-MX"))
        ' Taken from the argument here, while the list method reads it from the idPeriodo column.
        f.IdPeriodo = idPeriodo
        Return f
    End Function
    Public Function GuardaNuevoPeriodo(ByRef idBdp As String, ByRef fechaInicio As DateTime, ByRef fechaFin As DateTime,
                                       ByRef fechaMaxima As DateTime, ByRef usuario As String, ByRef empresa As String) As Boolean
        ' The empty id lets a new period reuse the edit path; anything the write call puts back
        ' into it is not returned to the caller.
        Dim idPeriodo As String = String.Empty
        Return GuardaCambioPeriodo(idPeriodo, idBdp, fechaInicio, fechaFin, fechaMaxima, usuario, empresa)
    End Function
    Public Function GuardaCambioPeriodo(ByRef idPeriodo As String, ByRef idBdp As String, ByRef fechaInicio As DateTime,
                         ByRef fechaFin As DateTime, ByRef fechaMaxima As DateTime, ByRef usuario As String, ByRef empresa As String) As Boolean
        Dim msgError As String = String.Empty
        Dim respuesta As Boolean
        respuesta = _perConn.Write_PeriodoInsertaActualiza(idBdp, fechaInicio, fechaFin, fechaMaxima, usuario, empresa, msgError, idPeriodo)
        ' The error text filled in by the data layer becomes the exception message, so this method
        ' returns only True.
        If Not respuesta Then
            Throw New Exception(msgError)
        End If
        Return respuesta
    End Function
    Public Function EliminaPeriodo(ByRef idPeriodo As String) As Boolean
        Dim msgError As String = String.Empty
        Dim respuesta As Boolean
        respuesta = _perConn.Write_PeriodoElimina(idPeriodo, msgError)
        ' Same pattern as saving: a failed delete surfaces as an exception carrying the data
        ' layer's message.
        If Not respuesta Then
            Throw New Exception(msgError)
        End If
        Return respuesta
    End Function
End Class
