''' <summary>
''' Turns category rows from CategoriaConexiones into CategoriaBDP objects and wraps category saves
''' and deletions. Reads throw when nothing is found. Writes pass a message variable to the data
''' layer and throw that message when the write reports failure, so callers get either True or an
''' exception. A new category goes through the same save path as a modification, using an empty id.
''' </summary>
Public Class CategoriaController
    Private _catConn As New CategoriaConexiones
    Private _cat As List(Of CategoriaBDP)
    Private _idBdp As String = String.Empty


    Public Function BuscaCategoriasPorBdp(ByRef idBdp As String) As List(Of CategoriaBDP)
        Dim dmt = _catConn.Get_CategoriaCatalogos(idBdp)

        If dmt.Rows.Count = 0 Then
            Throw New Exception("No existen categorías para el registro seleccionado")
        End If

        ' The list is replaced before the rows are mapped. The columns pctjeDescuento, Fum and
        ' totalSubcategorias are assigned as raw Object values, so a value that will not convert
        ' stops the loop partway.
        _cat = New List(Of CategoriaBDP)
        Dim categoria As CategoriaBDP
        For Each dtr As DataRow In dmt.Rows
            categoria = New CategoriaBDP
            categoria.IdCategoria = dtr("id").ToString
            categoria.NombreCategoria = dtr("nombre").ToString
            categoria.PctjeDescuento = dtr("pctjeDescuento")
            categoria.Fum = dtr("Fum")
            categoria.TotalSubcategorias = dtr("totalSubcategorias")
            categoria.IdBdp = idBdp
            _cat.Add(categoria)
        Next

        ' This is set only after every row has mapped. If a conversion throws, _idBdp keeps the
        ' previous id while _cat holds the rows added so far.
        _idBdp = idBdp
        Return _cat
    End Function

    Public Function GetTotalSubcategorias(ByRef idCategoria As String) As Int16
        Return _catConn.Get_TotalSubcategorias(idCategoria)
    End Function

    Public Function GetCategoriaDetalle(ByRef idCategoria As String) As CategoriaBDP
        Dim dmt = _catConn.Get_CategoriaDetalle(idCategoria)
        If dmt.Rows.Count = 0 Then
            Throw New Exception("No existe la categoría buscada")
        End If
        Dim cat As New CategoriaBDP
        ' Only the first row is read and any further rows are ignored. The id comes from the
        ' argument rather than from the row.
        Dim dtr = dmt.Rows(0)
        cat.IdCategoria = idCategoria
        cat.IdBdp = dtr("bdp").ToString
        cat.NombreCategoria = dtr("nombre").ToString
        cat.PctjeDescuento = dtr("porcentaje")
        cat.Empresa = dtr("empresa").ToString
        cat.Usuario = dtr("usuario").ToString
        cat.Activo = dtr("activo")
        Return cat
    End Function

    Public Function GuardaNuevaCategoria(ByRef nombreCategoria As String, ByRef idBdp As String, ByRef porcentaje As Decimal, ByRef empresa As String, ByRef usuario As String) As Boolean
        ' The shared save call distinguishes an insert by this empty id. The id is passed by
        ' reference, but this local is discarded afterwards, so nothing written back reaches the
        ' caller.
        Dim idCategoria As String = String.Empty

        Return GuardaModificacionCategoria(idCategoria, nombreCategoria, idBdp, porcentaje, empresa, usuario)
    End Function

    Public Function GuardaModificacionCategoria(ByRef idCategoria As String, ByRef nombreCategoria As String, ByRef idBdp As String, ByRef porcentaje As Decimal, ByRef empresa As String, ByRef usuario As String) As Boolean
        Dim msg As String = String.Empty

        ' The data layer fills msg by reference. On False that text becomes the exception message,
        ' so this method returns True or throws.
        Dim ok = _catConn.Write_CategoriaInsertaActualiza(nombreCategoria, idBdp, porcentaje, empresa, usuario, msg, idCategoria)

        If Not ok Then
            Throw New Exception(msg)
        End If

        Return ok
    End Function

    Public Function EliminaCategoria(ByRef idCategoria As String) As Boolean
        Dim msg As String = String.Empty
        Dim ok As Boolean = _catConn.Write_CategoriaElimina(idCategoria, msg)
        If Not ok Then
            Throw New Exception(msg)
        End If

        Return ok
    End Function

End Class
