''' <summary>
''' One article of the ROI justification of a request line: its estimated sale price and volume.
''' </summary>
Public Class SolicitudItemROI
    Public Property Renglon As Int16
    Public Property Articulo As String
    Public Property DescripcionArticulo As String
    Public Property PrecioVenta As Decimal
    Public Property VolumenEstimadoVenta As Decimal
End Class
