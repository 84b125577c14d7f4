''' <summary>
''' One USD/MXN exchange rate of a BDP, valid from FechaInicio HoraInicio to FechaFin HoraFin.
''' </summary>
Public Class TipoCambio
    Public Property IdBdp As String
    Public Property TipoCambioUSDMXN As Decimal
    Public Property FechaInicio As Date
    Public Property HoraInicio As String
    Public Property FechaFin As Date
    Public Property HoraFin As String
    Public Property Usuario As String
End Class
