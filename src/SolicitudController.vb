''' <summary>
''' Purchase requests: the BDP of the year, the combos, loading and saving a request with its
''' lines, status changes and the attachments of its lines. A refused save raises the
''' procedure's message; the other writes return it.
''' </summary>
Public Class SolicitudController
    ''' <summary>
    ''' The one data-access object of the controller; every method below delegates to it, and the
    ''' controller keeps no other state.
    ''' </summary>
    Private _conexiones As New SolicitudConexiones

    ''' <summary>The active BDP of the year: columns idBdp and sistemaAbierto.</summary>
    Public Function ObtenListaBdpActivos(ByVal anio As Integer) As DataRow
        ' Only the first row of the year's result is used, so with several active BDPs the rest
        ' are ignored; with no row, Rows(0) throws IndexOutOfRangeException instead of returning
        ' Nothing.
        Return _conexiones.Get_BdpAnio(anio).Rows(0)
    End Function

    Public Function ObtenPosiblesCategorias(ByVal idBdp As String, ByVal usuario As String) As DataTable
        Return _conexiones.Get_Categorias(idBdp, usuario)
    End Function

    ''' <summary>
    ''' The subcategories depend on the category chosen after ObtenPosiblesCategorias, so the caller
    ''' fills this combo only once a category is selected.
    ''' </summary>
    Public Function ObtenPosiblesSubcategorias(ByVal idBdp As String, ByVal usuario As String, ByVal idCategoria As String) As DataTable
        Return _conexiones.Get_Subcategorias(idBdp, usuario, idCategoria)
    End Function

    ''' <summary>
    ''' Built in memory with no database call, value column first and text second, the layout
    ''' UtilsBdp.BindCombobox expects.
    ''' </summary>
    Public Function ObtenCatalogoBeneficiarios() As DataTable
        Dim tabla As New DataTable
        tabla.Columns.Add("valor")
        tabla.Columns.Add("texto")
        ' The placeholder uses UtilsBdp.SinSeleccion ("-01"), the same value ObtenValorCombo
        ' returns when nothing is selected, so both read as "no beneficiary chosen".
        tabla.Rows.Add(UtilsBdp.SinSeleccion, "-- SELECCIONE --")
        tabla.Rows.Add("CLIENTE", "CLIENTE")
        tabla.Rows.Add("OTRO", "OTRO")
        Return tabla
    End Function

    Public Function ObtenIndiceSolicitudes(ByVal usuario As String) As DataTable
        Return _conexiones.Get_Indice(usuario)
    End Function

    Public Function CargaSolicitud(ByVal idSolicitud As String) As Solicitud
        ' The result must hold the header in table 0 and the lines in table 1.
        Dim datos = _conexiones.Get_Solicitud(idSolicitud)
        If datos.Tables(0).Rows.Count = 0 Then
            ' A missing request becomes an exception naming the id, so callers never receive
            ' Nothing.
            Throw New Exception("No existe la solicitud " & idSolicitud)
        End If
        Dim dtr = datos.Tables(0).Rows(0)
        ' Subcategoria is left as "" because each line carries its own IdSubcategoria;
        ' noAplicaVendedor goes through CBool, so that column must not come back null.
        Dim solicitud As New Solicitud With {
            .IdSolicitud = dtr("idSolicitud").ToString, .IdBdp = dtr("idBdp").ToString, .Categoria = dtr("idCategoria").ToString,
            .Subcategoria = "", .Observaciones = dtr("observaciones").ToString, .FechaHoraCreacion = dtr("fechaHoraCreacion"),
            .IdVendedor = dtr("idVendedor").ToString, .NoAplicaVendedor = CBool(dtr("noAplicaVendedor")), .Estado = dtr("idEstatus").ToString}
        ' Lines are added in the order returned; the quotation fields (Costo, taxes, retentions,
        ' DetalleImpuestos) are not read here and keep their defaults.
        For Each linea As DataRow In datos.Tables(1).Rows
            solicitud.Detalle.Add(New SolicitudDetalle With {
                .IdSolicitud = linea("idSolicitud").ToString, .Renglon = CShort(linea("renglon")), .IdSubcategoria = linea("idSubcategoria").ToString,
                .Concepto = linea("concepto").ToString, .CtaContableConcepto = linea("ctaContableConcepto").ToString, .Cantidad = linea("cantidad"),
                .Descripcion = linea("descripcion").ToString, .EsBeneficiarioCliente = CBool(linea("esBeneficiarioCliente")),
                .EsBeneficiarioPersonalizado = CBool(linea("esBeneficiarioPersonalizado")), .IdCliente = linea("idCliente").ToString,
                .RfcCliente = linea("rfcCliente").ToString, .DescripcionCliente = linea("descripcionCliente").ToString})
        Next
        Return solicitud
    End Function

    ''' <summary>Inserts a new request; its id is written into solicitud.IdSolicitud.</summary>
    Public Function GuardaSolicitud(ByVal solicitud As Solicitud, ByVal usuario As String) As Boolean
        Dim msg As String = String.Empty
        ' A refused insert becomes an exception carrying the procedure's message, so this method
        ' only ever returns True and callers must catch rather than test the result.
        If Not _conexiones.Write_SolicitudInserta(solicitud, usuario, msg) Then
            Throw New Exception(msg)
        End If
        Return True
    End Function

    ''' <summary>Saves the lines held in memory: the ones added and the ones removed.</summary>
    Public Function GuardaDetalleSolicitud(ByVal solicitud As Solicitud, ByVal usuario As String) As Boolean
        ' The columns and their types follow the positional order of Rows.Add below; renglon is
        ' Short and cantidad Integer, as in SolicitudDetalle.
        Dim tabla As New DataTable
        tabla.Columns.Add("renglon", GetType(Short))
        tabla.Columns.Add("idSubcategoria", GetType(String))
        tabla.Columns.Add("concepto", GetType(String))
        tabla.Columns.Add("ctaContableConcepto", GetType(String))
        tabla.Columns.Add("cantidad", GetType(Integer))
        tabla.Columns.Add("descripcion", GetType(String))
        tabla.Columns.Add("esBeneficiarioCliente", GetType(Boolean))
        tabla.Columns.Add("esBeneficiarioPersonalizado", GetType(Boolean))
        tabla.Columns.Add("idCliente", GetType(String))
        tabla.Columns.Add("rfcCliente", GetType(String))
        tabla.Columns.Add("descripcionCliente", GetType(String))
        ' Every line held in Detalle goes into the table, so a line removed from the list is
        ' simply absent; an empty Detalle sends an empty table, and the cost and tax fields are
        ' never sent.
        For Each d In solicitud.Detalle
            tabla.Rows.Add(d.Renglon, d.IdSubcategoria, d.Concepto, d.CtaContableConcepto, d.Cantidad, d.Descripcion, d.EsBeneficiarioCliente,
                           d.EsBeneficiarioPersonalizado, d.IdCliente, d.RfcCliente, d.DescripcionCliente)
        Next
        Dim msg As String = String.Empty
        ' Uses solicitud.IdSolicitud, so for a new request GuardaSolicitud must run first to fill
        ' it; a refusal raises the message as in GuardaSolicitud.
        If Not _conexiones.Write_SolicitudDetalle(solicitud.IdSolicitud, usuario, tabla, msg) Then
            Throw New Exception(msg)
        End If
        Return True
    End Function

    ''' <summary>True when every line that needs an ROI justification has its articles.</summary>
    Public Function VerificaROINecesarioCapturado(ByVal idSolicitud As String) As Boolean
        Return _conexiones.Get_ROICompleto(idSolicitud)
    End Function

    Public Function SolicitudCancela(ByVal idSolicitud As String, ByVal anio As String, ByVal usuario As String, ByRef mensaje As String) As Boolean
        ' Unlike the two Guarda methods, this write and the status, attachment and delete writes
        ' below return False and leave the message in mensaje instead of throwing.
        Return _conexiones.Write_SolicitudCancela(idSolicitud, anio, usuario, mensaje)
    End Function

    Public Function CambiaEstatus(ByVal idSolicitud As String, ByVal idEstatusAnterior As Integer, ByVal idEstatusNuevo As Integer, ByVal requiereAutorizacion As Boolean,
                                  ByVal usuario As String, ByRef mensaje As String) As Boolean
        ' frmCambiaEstatus calls this with the ids and flag taken from its dictionary.
        Return _conexiones.Write_CambiaEstatus(idSolicitud, idEstatusAnterior, idEstatusNuevo, requiereAutorizacion, usuario, mensaje)
    End Function

    ''' <summary>The concepts of expense of the category; the subcategory "-01" takes them all.</summary>
    Public Function CargaCatalogoConceptos(ByVal idBdp As String, ByVal idCategoria As String, ByVal idSubcategoria As String, ByVal sugerencia As String) As DataTable
        Return _conexiones.Get_Conceptos(idBdp, idCategoria, idSubcategoria, sugerencia)
    End Function

    ''' <summary>
    ''' idCliente is an Integer here while SolicitudDetalle.IdCliente is a String, so the caller
    ''' converts it.
    ''' </summary>
    Public Function CargaDetallesCliente(ByVal usuario As String, ByVal idCliente As Integer) As DataTable
        Return _conexiones.Get_Cliente(usuario, idCliente)
    End Function

    ''' <summary>True when every line whose subcategory requires an attachment has it captured.</summary>
    Public Function SolicitudPuedeAvanzarAnexos(ByVal idSolicitud As String) As Boolean
        Return _conexiones.Get_AnexosCompletos(idSolicitud)
    End Function

    Public Function AnexoListadoArticulos(ByVal idSolicitud As String) As DataTable
        Return _conexiones.Get_AnexosListado(idSolicitud)
    End Function

    Public Function AnexoGuardaArchivo(ByVal idBdp As String, ByVal idSubcategoria As String, ByVal idSolicitud As String, ByVal renglon As Short,
                                       ByVal nombreAnexoPlantilla As String, ByVal nombreAnexoCapturado As String, ByVal extension As String,
                                       ByVal archivo As Byte(), ByRef msg As String) As Boolean
        ' The file is saved against the line identified by idSolicitud and renglon; the same pair
        ' is what AnexoDescarga and AnexoElimina use to find it.
        Return _conexiones.Write_Anexo(idBdp, idSubcategoria, idSolicitud, renglon, nombreAnexoPlantilla, nombreAnexoCapturado, extension, archivo, msg)
    End Function

    ''' <summary>
    ''' The template of the line (plantilla), the file captured for it (capturado), or every file
    ''' captured for the request (todos).
    ''' </summary>
    Public Function AnexoDescarga(ByVal idSolicitud As String, ByVal renglon As Short, ByVal plantilla As Boolean, ByVal capturado As Boolean, ByVal todos As Boolean) As DataTable
        Return _conexiones.Get_AnexoDescarga(idSolicitud, renglon, plantilla, capturado, todos)
    End Function

    Public Function AnexoElimina(ByVal idSolicitud As String, ByVal renglon As Short, ByRef msg As String) As Boolean
        ' Removes the captured file of a single line, keyed by request and line number.
        Return _conexiones.Delete_Anexo(idSolicitud, renglon, msg)
    End Function

End Class
