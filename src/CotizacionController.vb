''' <summary>
''' Passes calls straight through. Unlike the category controllers, a failed write here returns
''' False with msgSalida instead of throwing.
''' </summary>
Public Class CotizacionController
    ''' <summary>
    ''' Each controller instance creates its own CotizacionConexiones, and every method below
    ''' delegates to this single field, so all calls made through one controller share that
    ''' instance.
    ''' </summary>
    Private _conexiones As New CotizacionConexiones

    ''' <summary>
    ''' Every parameter here and below is declared ByRef and forwarded ByRef, so the connection
    ''' layer can overwrite the caller's variables, not just read them.
    ''' </summary>
    Public Function Filtros(ByRef usuario As String, ByRef region As String, ByRef categoria As String) As DataSet
        Return _conexiones.Filtros(usuario, region, categoria)
    End Function

    ''' <summary>
    ''' All ten filter values are forwarded positionally in the same order; proveedor is an Integer
    ''' and the two beneficiario flags are Booleans, so a reordered signature on either side must be
    ''' matched here.
    ''' </summary>
    Public Function Abc(ByRef usuario As String, ByRef region As String, ByRef zona As String, ByRef categoria As String, ByRef subcategoria As String, ByRef beneficiarioCliente As Boolean, ByRef beneficiarioOtro As Boolean, ByRef rfcCliente As String, ByRef proveedor As Integer, ByRef vendedor As String) As DataTable
        Return _conexiones.Abc(usuario, region, zona, categoria, subcategoria, beneficiarioCliente, beneficiarioOtro, rfcCliente, proveedor, vendedor)
    End Function

    Public Function ApruebaCotizacion(ByRef usuario As String, ByRef idBdp As String, ByRef idSolicitud As String, ByRef anio As String, ByRef folioCotizacion As Integer, ByRef msgSalida As String) As Boolean
        ' Callers must check the result and msgSalida; a rejected approval does not throw.
        Return _conexiones.ApruebaCotizacion(usuario, idBdp, idSolicitud, anio, folioCotizacion, msgSalida)
    End Function

    ''' <summary>
    ''' The Boolean comes back untouched; this check has no msgSalida, unlike the write methods.
    ''' </summary>
    Public Function CotizacionAprobada(ByRef idSolicitud As String, ByRef folioCotizacion As Integer) As Boolean
        Return _conexiones.CotizacionAprobada(idSolicitud, folioCotizacion)
    End Function

    ''' <summary>
    ''' The public name differs from the connection method it calls (CargaDatosROI), so trace both
    ''' names when changing either.
    ''' </summary>
    Public Function CotizacionDatosParaROI(ByRef idSolicitud As String, ByRef folioCotizacion As Integer) As DataSet
        Return _conexiones.CargaDatosROI(idSolicitud, folioCotizacion)
    End Function

    Public Function CotizacionAutorizacion(ByRef idSolicitud As String, ByRef folioCotizacion As Integer) As DataTable
        Return _conexiones.CargaAutorizacion(idSolicitud, folioCotizacion)
    End Function

    Public Function CotizacionAutorizacionGuarda(ByRef idSolicitud As String, ByRef folioCotizacion As Integer, ByRef nombreArchivo As String, ByRef extensionArchivo As String, ByRef archivo As Byte(), ByRef usuario As String, ByRef msgSalida As String) As Boolean
        ' Counts characters, so 200 is accepted and 201 rejected. This is the only check before
        ' saving; a Nothing name throws NullReferenceException.
        If nombreArchivo.Length > 200 Then
            ' This is a plain Exception raised before the connection layer is reached, so an
            ' over-long name throws rather than returning False through msgSalida like the other
            ' failures.
            Throw New Exception("El nombre de archivo no puede exceder de los 200 caracteres")
        End If
        Return _conexiones.AutorizacionGuarda(idSolicitud, folioCotizacion, nombreArchivo, extensionArchivo, archivo, usuario, msgSalida)
    End Function

    ''' <summary>
    ''' The message comes back to the caller only because msgSalida is ByRef.
    ''' </summary>
    Public Function CotizacionAutorizacionElimina(ByRef idSolicitud As String, ByRef folioCotizacion As Integer, ByRef msgSalida As String) As Boolean
        Return _conexiones.AutorizacionElimina(idSolicitud, folioCotizacion, msgSalida)
    End Function

    Public Function CotizacionAutorizacionCapturada(ByRef idSolicitud As String, ByRef folioCotizacion As Integer) As Boolean
        Return _conexiones.AutorizacionCapturada(idSolicitud, folioCotizacion)
    End Function

End Class
