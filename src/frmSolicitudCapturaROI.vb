''' <summary>
''' Captures the articles of the ROI justification of a request line, with their estimated sale
''' price and volume, through SolicitudItemROIController.
''' </summary>
Public Class frmSolicitudCapturaROI
    ''' <summary>
    ''' The controller is tied to one request id and row number from the constructor. Every add,
    ''' delete and save goes through it, and its Items feed the grid.
    ''' </summary>
    Private _roi As SolicitudItemROIController
    Private _utils As New UtilsBdp
    Private _catalogo As New CatalogoController

    ''' <summary>
    ''' When puedeModificar is False, the four editing buttons are disabled but close stays enabled,
    ''' so the justification can still be viewed.
    ''' </summary>
    Public Sub New(ByVal idSolicitud As String, ByVal renglon As Int16, ByVal conceptoGasto As String, ByVal nombre As String, ByVal descripcion As String, ByVal puedeModificar As Boolean)
        InitializeComponent()
        ' The controller is created before Load runs, so BindGrid already has items to show.
        _roi = New SolicitudItemROIController(idSolicitud, renglon)
        lblTitulo.Text = String.Format("Justificación ROI de la solicitud {0}, artículo {1}", idSolicitud, renglon)
        txtConceptoGasto.Text = conceptoGasto
        txtNombre.Text = nombre
        txtDescripcion.Text = descripcion
        btnAgregar.Enabled = puedeModificar
        btnEliminar.Enabled = puedeModificar
        btnGuardar.Enabled = puedeModificar
        btnBuscarArticulo.Enabled = puedeModificar
    End Sub

    Private Sub frmSolicitudCapturaROI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindGrid()
    End Sub

    Private Sub BindGrid()
        ' Clearing DataSource first forces the grid to rebuild its rows. ToList gives the grid a
        ' separate list, so later changes to Items appear only after BindGrid runs again.
        dgvArticulos.DataSource = Nothing
        dgvArticulos.DataSource = _roi.Items.ToList()
    End Sub

    Private Sub txtArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtArticulo.TextChanged
        Dim articulo As String = _utils.ObtenValorTextbox(txtArticulo)
        ' The catalog is queried on every keystroke. An empty code clears the description without
        ' calling the catalog.
        txtDescripcionArticulo.Text = If(articulo = "", "", _catalogo.ObtenCatalogosClave(CatalogoController.Catalogos.Articulos, articulo))
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Try
            ' All four values are passed as text and checked by AnadeItem. If it throws, the
            ' message is shown and the inputs are kept so the user can correct them.
            _roi.AnadeItem(_utils.ObtenValorTextbox(txtArticulo), _utils.ObtenValorTextbox(txtDescripcionArticulo),
                           _utils.ObtenValorTextbox(txtPrecioVenta), _utils.ObtenValorTextbox(txtVolumenEstimado))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Agregar artículo ROI)")
            Exit Sub
        End Try
        ' Clearing the article code raises txtArticulo_TextChanged, which also empties
        ' txtDescripcionArticulo.
        txtArticulo.Text = String.Empty
        txtPrecioVenta.Text = String.Empty
        txtVolumenEstimado.Text = String.Empty
        BindGrid()
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If dgvArticulos.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún artículo", MsgBoxStyle.Exclamation, "Error (Eliminar artículo ROI)")
            Exit Sub
        End If
        ' The item is identified by the Renglon cell of the first selected row. CShort throws if
        ' that value is not numeric or exceeds 32767.
        _roi.EliminaItem(CShort(dgvArticulos.SelectedRows(0).Cells("Renglon").Value))
        BindGrid()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim mensaje As String = String.Empty
        Try
            ' ActualizaJustificacion fills mensaje by reference. The same text is shown as
            ' information when it returns True and as a warning when it returns False.
            If _roi.ActualizaJustificacion(mensaje) Then
                MsgBox(mensaje, MsgBoxStyle.Information, "Éxito (Justificación ROI)")
            Else
                MsgBox(mensaje, MsgBoxStyle.Exclamation, "Error (Justificación ROI)")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Justificación ROI)")
        End Try
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub btnBuscarArticulo_Click(sender As Object, e As EventArgs) Handles btnBuscarArticulo.Click
        ' A plain search dialog is wired up with this form's handlers. Because a new dialog is
        ' created on each click, handlers never pile up on one instance.
        Dim modal As New frmModalBusqueda()
        AddHandler modal.ModalCargado, AddressOf ArticulosModalCargado
        AddHandler modal.Buscar, AddressOf ArticulosBuscar
        AddHandler modal.ElementoSeleccionado, AddressOf ArticulosElementoSeleccionado
        AddHandler modal.Aceptar, AddressOf ArticulosAceptar
        AddHandler modal.Cancelar, AddressOf ArticulosCancelar
        modal.ShowDialog()
    End Sub

    Private Sub ArticulosModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label,
                                      ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label)
        lblPrincipal.Text = "Búsqueda de artículos"
        lblSugerenciaBusqueda.Text = "Clave/Nombre:"
        lblRegistro.Text = "Artículo:"
        ' Columns are generated from whatever the article catalog returns, so no column
        ' definitions are kept here.
        grid.AutoGenerateColumns = True
    End Sub

    Private Sub ArticulosBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        ' The article catalog is filtered by the suggestion text and by the current user.
        grid.DataSource = _catalogo.ObtenCatalogo(CatalogoController.Catalogos.Articulos, _utils.ObtenValorTextbox(txtSugerenciaBusqueda), Glb_Usuario)
    End Sub

    Private Sub ArticulosElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        ' The dialog shows the article's Nombre, while ArticulosAceptar copies its Articulo code.
        If grid.SelectedRows.Count > 0 Then txtRegistro.Text = grid.SelectedRows(0).Cells("Nombre").Value.ToString
    End Sub

    Private Sub ArticulosAceptar(ByRef grid As DataGridView)
        ' Setting txtArticulo raises its TextChanged handler, which looks up and fills the article
        ' description.
        If grid.SelectedRows.Count > 0 Then txtArticulo.Text = grid.SelectedRows(0).Cells("Articulo").Value.ToString
    End Sub

    Private Sub ArticulosCancelar(ByRef sender As Object)
        ' The sender is the search dialog itself, so casting it to Form closes only that dialog.
        CType(sender, Form).Close()
    End Sub

End Class
