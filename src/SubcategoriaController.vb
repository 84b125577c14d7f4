''' <summary>
''' Turns DataTable rows from the subcategory data-access object into SubcategoriaBDP objects, and
''' passes save, delete and attachment calls through to that object. The read methods throw when no
''' row comes back. The save and delete paths turn a False result into an exception carrying the
''' data layer's message, while the attachment methods hand the flag and message back unchanged. A
''' new subcategory goes through the same call as an update, with an empty id. _listaSubCat holds
''' the list built by the most recent ListaSubcategorias call.
''' </summary>
Public Class SubcategoriaController

    Private _subCatConn As SubcategoriaConexiones
    Private _listaSubCat As List(Of SubcategoriaBDP)

    Public Sub New()
        _subCatConn = New SubcategoriaConexiones
    End Sub

    ''' <summary>
    ''' Each row becomes one object, and its IdCategoria is the requested category rather than a
    ''' column value. An empty result throws instead of returning an empty list, so callers must
    ''' catch it for categories that have no subcategories.
    ''' </summary>
    Public Function ListaSubcategorias(ByRef idCategoria As String) As List(Of SubcategoriaBDP)
        Dim dt As DataTable = _subCatConn.Write_GetSubcategoriasCatalogo(idCategoria)
        Dim subCat As SubcategoriaBDP

        If dt.Rows.Count = 0 Then
            Throw New Exception("No existen subcategorías para la categoría seleccionada")
        End If

        ' Each call builds a new list and assigns it to the field, so a list returned earlier is
        ' not altered by later calls.
        _listaSubCat = New List(Of SubcategoriaBDP)
        For Each row As DataRow In dt.Rows
            subCat = New SubcategoriaBDP()
            subCat.IdCategoria = idCategoria
            subCat.IdSubcategoria = row("idSubcategoria").ToString
            subCat.Nombre = row("nombre").ToString
            subCat.Descripcion = row("descripcion").ToString()
            ' CBool, CDec and CDate throw on a value they cannot convert, which stops the whole
            ' list from being built.
            subCat.AplicaPctjePadre = CBool(row("aplicaPctjePadre"))
            subCat.AplicaPctjePersonalizado = CBool(row("aplicaPctjePropio"))
            subCat.PctjeReembolso = CDec(row("pctjePersonalizado"))
            subCat.Usuario = row("usuario").ToString()
            subCat.Fum = CDate(row("fecha"))
            subCat.RequiereAnexo = CBool(row("requiereAnexo"))
            subCat.AnexoCapturado = CBool(row("anexoCapturado"))
            subCat.NombreAnexo = row("nombreArchivoAnexo").ToString
            subCat.RequiereJustificacion = CBool(row("requiereJustificacion"))
            ' Int16.Parse works on the value's text, so a count above 32767 throws an overflow.
            subCat.MaxArticulosJustificacion = Int16.Parse(row("maxArticulosJustificacion"))
            _listaSubCat.Add(subCat)
        Next
        Return _listaSubCat
    End Function

    ''' <summary>
    ''' Reads only the first row. Unlike the list method, it does not set Usuario, Fum,
    ''' AnexoCapturado or NombreAnexo, which stay as the new object has them.
    ''' </summary>
    Public Function CargaSubcategoriaDetalle(ByRef idSubcategoriaDetalle As String) As SubcategoriaBDP
        Dim dt As DataTable = _subCatConn.Get_SubcategoriaDetalle(idSubcategoriaDetalle)
        Dim subcatDet As New SubcategoriaBDP

        Dim row As DataRow

        If dt.Rows.Count = 0 Then
            Throw New Exception("No existe la subcategoría seleccionada")
        End If

        row = dt.Rows(0)

        subcatDet.IdSubcategoria = idSubcategoriaDetalle
        subcatDet.IdCategoria = row("idCategoria").ToString
        subcatDet.Nombre = row("nombre").ToString
        subcatDet.Descripcion = row("descripcion").ToString()
        subcatDet.AplicaPctjePadre = CBool(row("aplicaPctjePadre"))
        subcatDet.AplicaPctjePersonalizado = CBool(row("aplicaPctjePropio"))
        subcatDet.PctjeReembolso = CDec(row("pctjePersonalizado"))
        subcatDet.RequiereAnexo = CBool(row("requiereAnexo"))
        subcatDet.RequiereJustificacion = CBool(row("requiereJustificacion"))
        ' The value is parsed as Integer and then narrowed by CShort, so a count above 32767 fails
        ' at CShort rather than at parsing.
        subcatDet.MaxArticulosJustificacion = CShort(Integer.Parse(row("maxArticulosJustificacion")))

        Return subcatDet
    End Function

    ''' <summary>
    ''' Creating a subcategory is the update path with String.Empty passed as idSubcategoria.
    ''' </summary>
    Public Function GuardaNuevaSubcategoria(ByRef idCategoria As String, ByRef nombre As String, ByRef descripcion As String, ByRef pctjePadre As Boolean, ByRef pctjePropio As Boolean, ByRef pctjeReem As Decimal, ByRef requiereAnexo As Boolean, ByRef idEmpresa As String, ByRef usuario As String, ByRef requiereJustificacion As Boolean, ByRef maxArticulos As Int16) As Boolean
        Return GuardaModificacionSubcategoria(String.Empty, idCategoria, nombre, descripcion, pctjePadre, pctjePropio, pctjeReem, requiereAnexo, idEmpresa, usuario, requiereJustificacion, maxArticulos)
    End Function

    Public Function GuardaModificacionSubcategoria(ByRef idSubcategoria As String, ByRef idCategoria As String, ByRef nombre As String, ByRef descripcion As String, ByRef pctjePadre As Boolean, ByRef pctjePropio As Boolean, ByRef pctjeReem As Decimal, ByRef requiereAnexo As Boolean, ByRef idEmpresa As String, ByRef usuario As String, ByRef requiereJustificacion As Boolean, ByRef maxArticulos As Int16) As Boolean
        Dim msgSalida As String = String.Empty
        ' idSubcategoria goes last, after msgSalida, which starts empty; any exception below
        ' carries whatever msgSalida holds after this call.
        Dim resultado As Boolean = _subCatConn.Write_SubcategoriasInsertaActualiza(idCategoria, nombre, descripcion, pctjePadre, pctjePropio, pctjeReem, requiereAnexo, idEmpresa, usuario, requiereJustificacion, maxArticulos, msgSalida, idSubcategoria)

        ' A failed save throws instead of returning False, so the only value a caller ever
        ' receives from this method is True.
        If resultado = False Then
            Throw New Exception(msgSalida)
        End If

        Return resultado
    End Function


    ''' <summary>
    ''' Returns the data layer's DataSet unchanged.
    ''' </summary>
    Public Function FiltrosAnexos() As DataSet
        Return _subCatConn.Get_AnexosFiltros
    End Function

    ''' <summary>
    ''' The attachment methods return the data layer's flag and msgSalida rather than throwing,
    ''' unlike the save and delete methods.
    ''' </summary>
    Public Function AnexoElimina(ByRef idBdp As String, ByRef idCategoria As String, ByRef idSubcategoria As String, ByRef msgSalida As String) As Boolean
        Return _subCatConn.Delete_Anexo(idBdp, idCategoria, idSubcategoria, msgSalida)
    End Function

    Public Function AnexoCaptura(ByRef idBdp As String, ByRef idCategoria As String, ByRef idSubcategoria As String, ByRef nombreArchivo As String, ByRef extensionArchivo As String, ByRef arrBytes() As Byte, ByRef usuario As String, ByRef msgSalida As String) As Boolean
        Return _subCatConn.Write_Anexo(idBdp, idCategoria, idSubcategoria, nombreArchivo, extensionArchivo, arrBytes, usuario, msgSalida)
    End Function

    Public Function AnexoDescarga(ByRef idBdp As String, ByRef idCategoria As String, ByRef idSubcategoria As String) As DataTable
        Return _subCatConn.Get_AnexoDescarga(idBdp, idCategoria, idSubcategoria)
    End Function

    ''' <summary>
    ''' Follows the same throw-on-False rule as the save path, with the data layer's message as the
    ''' exception text.
    ''' </summary>
    Public Function EliminaSubcategoria(ByRef idSubcategoria As String) As Boolean
        Dim msgSalida As String = String.Empty
        Dim resultado As Boolean = _subCatConn.Write_EliminaSubcategoria(idSubcategoria, msgSalida)

        If resultado = False Then
            Throw New Exception(msgSalida)
        End If

        Return resultado
    End Function

End Class
