''' <summary>
''' One subcategory of a category: its reimbursement percentage (the category's or its own), its
''' attachment and its justification rules.
''' </summary>
Public Class SubcategoriaBDP
    Public Property IdSubcategoria As String
    Public Property IdCategoria As String
    Public Property Nombre As String
    Public Property Descripcion As String
    Public Property AplicaPctjePadre As Boolean
    Public Property AplicaPctjePersonalizado As Boolean
    Public Property PctjeReembolso As Decimal
    Public Property Usuario As String
    Public Property Fum As Date
    Public Property RequiereAnexo As Boolean
    Public Property AnexoCapturado As Boolean
    Public Property NombreAnexo As String
    Public Property RequiereJustificacion As Boolean
    Public Property MaxArticulosJustificacion As Short
End Class
