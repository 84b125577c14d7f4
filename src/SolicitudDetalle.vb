''' <summary>
''' One line of a purchase request: the concept of expense of a subcategory, quantity,
''' description and beneficiary.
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
End Class
