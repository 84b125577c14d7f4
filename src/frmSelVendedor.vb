''' <summary>
''' The search of salespeople of the projections' history: the one accepted is left in
''' sId_VendedorSel and sNombre_VendedorSel (cancelling leaves them as they were).
''' </summary>
Public Class frmSelVendedor
    Inherits frmModalBusqueda

    ''' <summary>
    ''' Both helpers belong to this form instance and are used only by the search handler.
    ''' </summary>
    Private ReadOnly _catalogo As New CatalogoController()
    Private ReadOnly _utils As New UtilsBdp()

    Private Sub VendedoresModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label,
                                       ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label) Handles MyBase.ModalCargado
        lblPrincipal.Text = "Búsqueda de vendedores"
        lblSugerenciaBusqueda.Text = "Clave/Nombre:"
        lblRegistro.Text = "Vendedor:"
        grid.AutoGenerateColumns = True
    End Sub

    Private Sub VendedoresBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView) Handles MyBase.Buscar
        ' The results depend on the suggestion text and on the logged-in user, because Glb_Usuario
        ' is passed to the catalog query.
        grid.DataSource = _catalogo.ObtenCatalogo(CatalogoController.Catalogos.Vendedores, _utils.ObtenValorTextbox(txtSugerenciaBusqueda), Glb_Usuario)
    End Sub

    Private Sub VendedoresElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox) Handles MyBase.ElementoSeleccionado
        ' The search box shows the Vendedor name. Aceptar additionally stores the IdVendedor
        ' column.
        If grid.SelectedRows.Count > 0 Then txtRegistro.Text = grid.SelectedRows(0).Cells("Vendedor").Value.ToString
    End Sub

    Private Sub VendedoresAceptar(ByRef grid As DataGridView) Handles MyBase.Aceptar
        ' With no row selected, accepting leaves both selection variables unchanged.
        If grid.SelectedRows.Count > 0 Then
            sId_VendedorSel = grid.SelectedRows(0).Cells("IdVendedor").Value.ToString
            sNombre_VendedorSel = grid.SelectedRows(0).Cells("Vendedor").Value.ToString
        End If
    End Sub

    Private Sub VendedoresCancelar(ByRef sender As Object) Handles MyBase.Cancelar
        Close()
    End Sub

End Class
