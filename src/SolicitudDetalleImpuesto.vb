''' <summary>
''' A tax ("A") or retention ("R") of a quotation line: its account, concept and percentage of the
''' line's amount.
''' </summary>
Public Class SolicitudDetalleImpuesto
    Public Property CtaContableImp As String
    Public Property TipoImp As String
    Public Property Concepto As String
    Public Property PctjeImp As Decimal
    Public Property Renglon As Short
End Class
