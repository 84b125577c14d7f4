''' <summary>
''' The search of articles of the sales projection: the code accepted is left in Glb_Articulo
''' (cancelling leaves it as it was).
''' </summary>
Public Class frmSelArticulo
    Inherits frmModalBusqueda

    Private ReadOnly _catalogo As New CatalogoController()
    Private ReadOnly _utils As New UtilsBdp()

    ''' <summary>
    ''' AutoGenerateColumns makes the grid take its columns from whatever ObtenCatalogo returns, so
    ''' the "Nombre" and "Articulo" cells read below exist only if that result has those columns.
    ''' </summary>
    Private Sub ArticulosModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label,
                                      ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label) Handles MyBase.ModalCargado
        lblPrincipal.Text = "Búsqueda de artículos"
        lblSugerenciaBusqueda.Text = "Clave/Nombre:"
        lblRegistro.Text = "Artículo:"
        grid.AutoGenerateColumns = True
    End Sub

    Private Sub ArticulosBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView) Handles MyBase.Buscar
        ' Each search replaces the grid's data source with a new result, filtered by the search
        ' box text and by Glb_Usuario.
        grid.DataSource = _catalogo.ObtenCatalogo(CatalogoController.Catalogos.Articulos, _utils.ObtenValorTextbox(txtSugerenciaBusqueda), Glb_Usuario)
    End Sub

    Private Sub ArticulosElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox) Handles MyBase.ElementoSeleccionado
        If grid.SelectedRows.Count > 0 Then txtRegistro.Text = grid.SelectedRows(0).Cells("Nombre").Value.ToString
    End Sub

    Private Sub ArticulosAceptar(ByRef grid As DataGridView) Handles MyBase.Aceptar
        ' Only the first selected row is read; with no row selected, Glb_Articulo keeps its
        ' previous value.
        If grid.SelectedRows.Count > 0 Then Glb_Articulo = grid.SelectedRows(0).Cells("Articulo").Value.ToString
    End Sub

    Private Sub ArticulosCancelar(ByRef sender As Object) Handles MyBase.Cancelar
        ' Cancelling only closes the form, without touching Glb_Articulo.
        Close()
    End Sub

End Class
