''' <summary>
''' One category of a BDP with its discount percentage.
''' </summary>
Public Class CategoriaBDP
    Public Property IdCategoria As String
    Public Property IdBdp As String
    Public Property NombreCategoria As String
    Public Property PctjeDescuento As Decimal
    Public Property Fum As Date
    Public Property TotalSubcategorias As String
    Public Property Empresa As String
    Public Property Usuario As String
    Public Property Activo As Boolean
End Class
