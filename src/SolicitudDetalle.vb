''' <summary>
''' One line of a purchase request: the concept of expense of a subcategory, quantity,
''' description and beneficiary; in a quotation also its amount, taxes and retentions.
''' </summary>
Public Class SolicitudDetalle
    Public Property IdSolicitud As String
    Public Property Renglon As Short
    Public Property IdSubcategoria As String
    Public Property Concepto As String
    Public Property CtaContableConcepto As String
    Public Property Cantidad As Integer
    Public Property Descripcion As String
    Public Property EsBeneficiarioCliente As Boolean
    Public Property EsBeneficiarioPersonalizado As Boolean
    Public Property IdCliente As String
    Public Property RfcCliente As String
    Public Property DescripcionCliente As String
    Public Property Costo As Decimal
    Public Property AplicaImpuestos As Boolean
    Public Property AplicaRetenciones As Boolean
    Public Property Impuestos As Decimal
    Public Property Retenciones As Decimal
    Public Property CostoNeto As Decimal
    Public Property DetalleImpuestos As New List(Of SolicitudDetalleImpuesto)

    ''' <summary>The line's taxes take its number (those of a new line come with 0).</summary>
    Public Sub VerificaRenglonImpuestos()
        For Each impuesto In DetalleImpuestos
            impuesto.Renglon = Renglon
        Next
    End Sub
End Class
