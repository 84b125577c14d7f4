''' <summary>
''' The budget of a region, of a category in a region or of a subcategory: its amount, what is
''' still available, what is frozen and what its children were given.
''' </summary>
Public Class Presupuesto
    Public Property Region As String
    Public Property NombreRegion As String
    Public Property Categoria As String
    Public Property NombreCategoria As String
    Public Property Subcategoria As String
    Public Property NombreSubcategoria As String
    Public Property Monto As Decimal
    Public Property MontoDisponible As Decimal
    Public Property MontoCongelado As Decimal
    Public Property MontoAsignadoHijos As Decimal
    Public Property EsRegion As Boolean
    Public Property EsCategoria As Boolean
    Public Property EsSubcategoria As Boolean
End Class
