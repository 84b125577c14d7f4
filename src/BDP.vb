''' <summary>
''' One BDP record as the year's list shows it.
''' </summary>
Public Class BDP
    Inherits BdpDetalle
    Public Property IdBdp As String
    Public Property NoCategorias As Integer
    Public Property NoPeriodos As Integer
    Public Property Fum As Date
    Public Property Usuario As String
    Public Property Activo As Boolean
End Class
