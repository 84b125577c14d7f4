''' <summary>
''' The captured data of one BDP record: year, amount, days valid before a claim and type.
''' </summary>
Public Class BdpDetalle
    Public Property Anio As Integer
    Public Property Monto As Decimal
    Public Property DiasValidosPrev As Integer
    Public Property IdTipoBdp As String
End Class
