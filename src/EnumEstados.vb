''' <summary>
''' Status ids of a purchase request, as stored in bdp.EstatusSolicitud.
''' </summary>
Public Enum EnumEstados
    EnModificacionUsuario = 1
    EnCotizacion = 3
    CanceladaPorDireccion = 6
    SolicitudRetiradaDelProceso = 7
    AutorizadaPorIxrario = 10
End Enum
