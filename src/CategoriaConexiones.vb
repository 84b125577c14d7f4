''' <summary>
''' Stored procedures of the categories of a BDP.
''' </summary>
Public Class CategoriaConexiones

    Public Function Get_CategoriaCatalogos(ByVal idBdp As String) As DataTable
        ' Returns the first result set of the categories of the given BDP.
        Return Consulta("bdp.CategoriasCatalogo", "@ParCadIdBdp", idBdp)
    End Function

    Public Function Get_TotalSubcategorias(ByVal idCategoria As String) As Int16
        ' Reads the first column of the first row; a procedure that returns no rows makes Rows(0)
        ' throw, and the value is narrowed to Int16 on return.
        Return Consulta("bdp.CategoriaTotalSubcategorias", "@ParCadIdCategoria", idCategoria).Rows(0)(0)
    End Function

    Public Function Get_CategoriaDetalle(ByVal idCategoria As String) As DataTable
        Return Consulta("bdp.CategoriaDetalle", "@ParCadIdCategoria", idCategoria)
    End Function

    ''' <summary>An empty idCategoria inserts a new category.</summary>
    Public Function Write_CategoriaInsertaActualiza(ByVal nombre As String, ByVal idBdp As String, ByVal porcentaje As Decimal, ByVal empresa As String,
                                                    ByVal usuario As String, ByRef msgSalida As String, ByVal idCategoria As String) As Boolean
        ' Parameters are bound by name, so their order here, with the category key first, need not
        ' follow the method's own argument order, where idCategoria comes last.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.CategoriaInsertaActualiza", "@ParCadIdCategoria", idCategoria, "@ParCadNombre", nombre,
                                                     "@ParCadIdBdp", idBdp, "@ParNumPorcentaje", porcentaje, "@ParCadEmpresa", empresa,
                                                     "@ParCadUsuario", usuario), msgSalida)
    End Function

    ''' <summary>Deletes the category and its subcategories.</summary>
    Public Function Write_CategoriaElimina(ByVal idCategoria As String, ByRef msgSalida As String) As Boolean
        ' Only the category key is sent; the message and success bit come back through
        ' EjecutaEscritura.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.CategoriaElimina", "@ParCadIdCategoria", idCategoria), msgSalida)
    End Function

End Class
