''' <summary>
''' Loads the links between categories or subcategories and accounting accounts for one id into two
''' cached lists. It also forwards link creation and deletion to CategoriaCuentaConexiones. Both
''' lists start as Nothing and are filled only by their matching loader, so reading ListaCombo or
''' DetalleTabla before that loader runs throws. Each loader also sets IdBdp to the id it loaded.
''' Both write methods throw the message returned by the data layer whenever it reports failure.
''' </summary>
Public Class ContabilidadController
    Public Property IdBdp As String
    Private _listaCombo As List(Of CategoriaCuenta)
    Private _detalleTabla As List(Of CategoriaCuenta)
    Private _cuentaConexiones As CategoriaCuentaConexiones

    ''' <summary>
    ''' This throws only while _listaCombo is Nothing. Once ObtenComboCategoriasSubcategorias has
    ''' assigned a list, the property returns it even if that load later threw.
    ''' </summary>
    Public ReadOnly Property ListaCombo As List(Of CategoriaCuenta)
        Get

            If _listaCombo Is Nothing Then
                Throw New Exception("No hay ninguna categoría o subcategoria")
            End If

            Return _listaCombo
        End Get
    End Property

    Public ReadOnly Property DetalleTabla As List(Of CategoriaCuenta)
        Get

            If _detalleTabla Is Nothing Then
                Throw New Exception("No hay ninguna categoría o subcategoria")
            End If

            Return _detalleTabla
        End Get
    End Property

    ''' <summary>
    ''' Both constructors leave the lists as Nothing. This one presets IdBdp, but either loader
    ''' overwrites it.
    ''' </summary>
    Public Sub New(idBdp As String)
        Me.IdBdp = idBdp
        _listaCombo = Nothing
        _detalleTabla = Nothing
        _cuentaConexiones = New CategoriaCuentaConexiones
    End Sub

    Public Sub New()
        Me.IdBdp = String.Empty
        _listaCombo = Nothing
        _detalleTabla = Nothing
        _cuentaConexiones = New CategoriaCuentaConexiones
    End Sub

    Public Function ObtenComboCategoriasSubcategorias(idBdp As String) As List(Of CategoriaCuenta)
        ' IdBdp follows the last id loaded.
        Me.IdBdp = idBdp
        ' The new list is assigned before the query runs. If no rows come back, the exception
        ' leaves ListaCombo returning an empty list rather than throwing, and IdBdp already holds
        ' the new id.
        _listaCombo = New List(Of CategoriaCuenta)

        Dim dmt = _cuentaConexiones.Get_ComboCuentasContables(idBdp)
        If dmt.Rows.Count = 0 Then
            Throw New Exception("No hay ninguna categoría o subcategoria")
        End If

        Dim dtr As DataRow
        For Each dtr In dmt.Rows
            ' This uses the six-argument CategoriaCuenta constructor, with esCategoria and
            ' esSubcategoria passed as raw column values.
            _listaCombo.Add(New CategoriaCuenta(dtr("esCategoria"), dtr("esSubcategoria"), _
                                                dtr("idCategoria").ToString, dtr("idSubcategoria").ToString, _
                                                dtr("nombreCategoria").ToString, dtr("nombreSubcategoria").ToString))
        Next


        Return _listaCombo
    End Function

    Public Function ObtenRelacionCategoriasConCuentaContable(idBdp As String) As List(Of CategoriaCuenta)
        Me.IdBdp = idBdp
        ' Unlike the combo loader, an empty result here is not an error. The method returns an
        ' empty list, and DetalleTabla stops throwing from then on.
        _detalleTabla = New List(Of CategoriaCuenta)
        Dim dmt = _cuentaConexiones.Get_ObtenRelacionCuentasContables(idBdp)
        Dim dtr As DataRow
        For Each dtr In dmt.Rows
            ' The nine-argument constructor adds the account number, the esCargo flag and the
            ' account name to the category and subcategory fields.
            _detalleTabla.Add(New CategoriaCuenta(dtr("esCategoria"), dtr("esSubcategoria"), dtr("idCategoria").ToString, dtr("idSubcategoria").ToString, _
                                                  dtr("ctaContable").ToString, dtr("esCargo"), dtr("nombreCategoria").ToString, dtr("nombreSubcategoria").ToString, _
                                                  dtr("nombreCuentaContable").ToString))
        Next

        Return _detalleTabla
    End Function

    Public Function EliminaRelacionCategoriaCuentaContable(ByRef idBdp As String, ByRef idCategoria As String, ByRef idSubcategoria As String, ByRef cuentaContable As String, esCategoria As Boolean, esSubcategoria As Boolean, ByRef msgSalida As String) As Boolean
        ' On success msgSalida reaches the caller by reference. On failure the same text is
        ' thrown.
        Dim ok = _cuentaConexiones.Write_EliminaRelacionCuentasContables(idBdp, idCategoria, idSubcategoria, cuentaContable, esCategoria, esSubcategoria, msgSalida)
        If Not ok Then
            Throw New Exception(msgSalida)
        End If
        Return ok
    End Function

    Public Function CreaRelacionCategoriaCuentaContable(ByRef idBdp As String, ByRef idCategoria As String, ByRef idSubcatgoria As String, ByRef cuentaContable As String, ByRef esCategoria As Boolean, ByRef esSubcategoria As Boolean, ByRef usuario As String, ByRef msgSalida As String) As Boolean
        Dim ok = _cuentaConexiones.Write_RelacionCuentasContablesCreaRelacion(idBdp, idCategoria, idSubcatgoria, cuentaContable, esCategoria, esSubcategoria, usuario, msgSalida)
        If Not ok Then
            Throw New Exception(msgSalida)
        End If
        Return ok
    End Function

End Class
