''' <summary>
''' Stored procedures of the subcategories of a category and of their attachment file.
''' </summary>
Public Class SubcategoriaConexiones

    ''' <summary>
    ''' Only reads: it runs the catalogue procedure through Consulta with the category id and
    ''' returns the table.
    ''' </summary>
    Public Function Write_GetSubcategoriasCatalogo(ByVal idCategoria As String) As DataTable
        Return Consulta("bdp.SubcategoriasCatalogo", "@ParCadIdCategoria", idCategoria)
    End Function

    ''' <summary>
    ''' One subcategory by id; the caller reads the fields that SubcategoriaBDP holds from this
    ''' table.
    ''' </summary>
    Public Function Get_SubcategoriaDetalle(ByVal idSubcategoria As String) As DataTable
        Return Consulta("bdp.SubcategoriaDetalle", "@ParCadIdSubcategoria", idSubcategoria)
    End Function

    ''' <summary>An empty idSubcategoria inserts a new subcategory.</summary>
    Public Function Write_SubcategoriasInsertaActualiza(ByVal idCategoria As String, ByVal nombre As String, ByVal descripcion As String, ByVal pctjePadre As Boolean,
                                                        ByVal pctjePropio As Boolean, ByVal pctjeReem As Decimal, ByVal requiereAnexo As Boolean, ByVal idEmpresa As String,
                                                        ByVal usuario As String, ByVal requiereJustificacion As Boolean, ByVal maxArticulos As Int16,
                                                        ByRef msgSalida As String, ByVal idSubcategoria As String) As Boolean
        ' idSubcategoria comes last in the signature, after the ByRef msgSalida, but goes first to
        ' the procedure; pctjePadre and pctjePropio are the two percentage choices, pctjeReem the
        ' subcategory's own percentage, and maxArticulos an Int16 like
        ' SubcategoriaBDP.MaxArticulosJustificacion.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.SubcategoriaInsertaActualiza", "@ParCadIdSubcategoria", idSubcategoria, "@ParCadIdCategoria", idCategoria,
                                                     "@ParCadNombre", nombre, "@ParCadDescripcion", descripcion, "@ParBitAplicaPctjePadre", pctjePadre,
                                                     "@ParBitAplicaPctjePropio", pctjePropio, "@ParNumPctjeReembolso", pctjeReem,
                                                     "@ParBitRequiereAnexo", requiereAnexo, "@ParCadIdEmpresa", idEmpresa, "@ParCadUsuario", usuario,
                                                     "@ParBitRequiereJustificacion", requiereJustificacion,
                                                     "@ParIntMaxArticulosJustificacion", maxArticulos), msgSalida)
    End Function

    Public Function Write_EliminaSubcategoria(ByVal idSubcategoria As String, ByRef msgSalida As String) As Boolean
        ' Returns the outcome of the write, with the procedure's message placed in msgSalida.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.SubcategoriaElimina", "@ParCadIdSubcategoria", idSubcategoria), msgSalida)
    End Function

    ''' <summary>
    ''' The file dialog filters: result set 0 for the subcategory attachments, result set 1 for the
    ''' attachments of purchase requests.
    ''' </summary>
    Public Function Get_AnexosFiltros() As DataSet
        ' The command takes no parameters and the whole DataSet is returned, so callers must pick
        ' Tables(0) or Tables(1) themselves.
        Return ConsultaProcedimiento(ComandoProcedimiento("bdp.AnexosFiltros"))
    End Function

    Public Function Write_Anexo(ByVal idBdp As String, ByVal idCategoria As String, ByVal idSubcategoria As String, ByVal nombreArchivo As String,
                                ByVal extension As String, ByVal archivo() As Byte, ByVal usuario As String, ByRef msgSalida As String) As Boolean
        ' The file travels whole as the byte array in @ParBinArchivo, keyed by BDP, category and
        ' subcategory together.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.SubcategoriaAnexoGuarda", "@ParCadIdBdp", idBdp, "@ParCadIdCategoria", idCategoria,
                                                     "@ParCadIdSubcategoria", idSubcategoria, "@ParCadNombreArchivo", nombreArchivo,
                                                     "@ParCadExtension", extension, "@ParBinArchivo", archivo, "@ParCadUsuario", usuario), msgSalida)
    End Function

    Public Function Delete_Anexo(ByVal idBdp As String, ByVal idCategoria As String, ByVal idSubcategoria As String, ByRef msgSalida As String) As Boolean
        ' Uses the same BDP, category and subcategory triple as Write_Anexo, so all three must
        ' match the stored attachment for it to be removed.
        Return EjecutaEscritura(ComandoProcedimiento("bdp.SubcategoriaAnexoElimina", "@ParCadIdBdp", idBdp, "@ParCadIdCategoria", idCategoria,
                                                     "@ParCadIdSubcategoria", idSubcategoria), msgSalida)
    End Function

    Public Function Get_AnexoDescarga(ByVal idBdp As String, ByVal idCategoria As String, ByVal idSubcategoria As String) As DataTable
        ' Keyed by the same triple as Write_Anexo, so it finds only a file saved with those exact
        ' ids.
        Return Consulta("bdp.SubcategoriaAnexoDescarga", "@ParCadIdBdp", idBdp, "@ParCadIdCategoria", idCategoria,
                        "@ParCadIdSubcategoria", idSubcategoria)
    End Function

End Class
