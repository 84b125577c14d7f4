''' <summary>
''' One period of a BDP, with the last date to file a claim for it.
''' </summary>
Public Class PeriodoBDP
    Public Property IdPeriodo As String
    Public Property IdBdp As String
    Public Property FechaInicio As Date
    Public Property FechaFin As Date
    Public Property FechaMaximaParaReclamo As Date
    Public Property Finalizado As Boolean
    Public Property Empresa As String
    Public Property Usuario As String
    Public Property Activo As Boolean
    Public Property Fum As Date
End Class
