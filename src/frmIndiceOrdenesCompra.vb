''' <summary>
''' Lists purchase orders filtered by branch, category, region, zone, supplier, seller, beneficiary
''' flags, client and date range, and lets the caller read the selected row. OnLoad fills the filter
''' combos from one DataSet whose tables are picked by the index fields, and changing region or zone
''' queries that DataSet again to rebind the dependent combos. Refrescar gathers the filter values,
''' widens the dates to whole days and hands the resulting table to BindGrid. Client lookup goes
''' through a modal search form whose events are wired here and unwired when it closes; the chosen
''' key is written into txtIdCliente, which triggers the description lookup.
''' </summary>
Public Class frmIndiceOrdenesCompra
    Private _utils As UtilsBdp
    Private _ordenCompra As OrdenCompraController
    Private _catalogo As CatalogoController
    ''' <summary>
    ''' Positions of the tables inside the DataSet returned by OrdenesCompraIndiceFiltros.
    ''' CargaFiltros and the region and zone handlers all index by these, so they must match the
    ''' order in which the controller returns its tables.
    ''' </summary>
    Private INDICE_TABLA_CATEGORIAS As Integer = 0
    Private INDICE_TABLA_REGION As Integer = 1
    Private INDICE_TABLA_ZONA As Integer = 2
    Private INDICE_TABLA_SUCURSALES As Integer = 3
    Private INDICE_TABLA_PROVEEDORES As Integer = 4
    Private INDICE_TABLA_VENDEDORES As Integer = 5
    Public Sub New()

        'El llamado es necesario para el diseñador.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _utils = New UtilsBdp()
        _ordenCompra = New OrdenCompraController()
        _catalogo = New CatalogoController()
    End Sub
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The filters are loaded after the base OnLoad has run, once the designer-created controls
        ' exist.
        CargaFiltros()
    End Sub
    Private Sub CargaFiltros()

        ' Each filter control is reset through _utils before its data is bound, so a reload starts
        ' from an empty state.
        _utils.LimpiaActiva(cbSucursal)
        _utils.LimpiaActiva(cbProveedor)
        _utils.LimpiaActiva(cbRegion)
        _utils.LimpiaActiva(cbZona)
        _utils.LimpiaActiva(cbCategoria)
        _utils.LimpiaActiva(cbVendedor)
        ' The range defaults to January 1 of the current year through today. Neither date can go
        ' past December 31 of the current year.
        dtFechaInicioBusqueda.Value = New DateTime(DateTime.Today.Year, 1, 1)
        dtFechaFinBusqueda.Value = DateTime.Today
        dtFechaInicioBusqueda.MinDate = New DateTime(2023, 1, 1)
        dtFechaInicioBusqueda.MaxDate = New DateTime(DateTime.Today.Year, 12, 31)
        ' The end picker copies the start picker's bounds, so both share one allowed window;
        ' nothing here forces the end date to be on or after the start date.
        dtFechaFinBusqueda.MinDate = dtFechaInicioBusqueda.MinDate
        dtFechaFinBusqueda.MaxDate = dtFechaInicioBusqueda.MaxDate

        _utils.LimpiaActiva(txtIdCliente)
        cbxBeneficiarioCliente.Checked = True
        cbxBeneficiarioOtro.Checked = True

        ' The first filter query passes the literal "-01" for both region and zone, with the
        ' current user, instead of a selected value. All six combos are then bound from the tables
        ' of that one DataSet.
        Dim data = _ordenCompra.OrdenesCompraIndiceFiltros("-01", "-01", Glb_Usuario)

        _utils.BindCombobox(cbSucursal, data.Tables(INDICE_TABLA_SUCURSALES))
        _utils.BindCombobox(cbCategoria, data.Tables(INDICE_TABLA_CATEGORIAS))
        _utils.BindCombobox(cbRegion, data.Tables(INDICE_TABLA_REGION))
        _utils.BindCombobox(cbZona, data.Tables(INDICE_TABLA_ZONA))
        _utils.BindCombobox(cbProveedor, data.Tables(INDICE_TABLA_PROVEEDORES))
        _utils.BindCombobox(cbVendedor, data.Tables(INDICE_TABLA_VENDEDORES))

    End Sub
    ''' <summary>
    ''' Runs the search with the current filter values and rebinds the grid. It is public, and none
    ''' of the filter handlers here call it, so changing a filter does not run a search by itself.
    ''' </summary>
    Public Sub Refrescar()
        Dim sucursal As String = _utils.ObtenValorCombo(cbSucursal)
        Dim categoria As String = _utils.ObtenValorCombo(cbCategoria)
        Dim idRegion As String = _utils.ObtenValorCombo(cbRegion)
        Dim idzona As String = _utils.ObtenValorCombo(cbZona)
        Dim idProveedorstr As String = _utils.ObtenValorCombo(cbProveedor)
        ' The supplier is the only filter converted to a number before the call; the other combo
        ' values are passed as strings.
        Dim idProveedor = Integer.Parse(idProveedorstr)
        Dim idVendedor = _utils.ObtenValorCombo(cbVendedor)
        Dim beneficiarioCliente = cbxBeneficiarioCliente.Checked
        Dim beneficiarioOtro = cbxBeneficiarioOtro.Checked
        Dim fechaInicioBusq = dtFechaInicioBusqueda.Value
        Dim fechaFinBusq = dtFechaFinBusqueda.Value
        ' The client filter sent to the search is the description text filled by the client
        ' lookup, not the key typed in txtIdCliente.
        Dim nombreCliente = _utils.ObtenValorTextbox(txtDescripcionCliente)
        ' The picker times are dropped. Start becomes 00:00:00 and end becomes 23:59:59 of their
        ' days, so choosing the same day D in both pickers searches from D 00:00:00 through D
        ' 23:59:59.
        Dim fechaInicio As DateTime = New DateTime(fechaInicioBusq.Year, fechaInicioBusq.Month, fechaInicioBusq.Day, 0, 0, 0)
        Dim fechaFin As DateTime = New DateTime(fechaFinBusq.Year, fechaFinBusq.Month, fechaFinBusq.Day, 23, 59, 59)
        Dim data = _ordenCompra.ObtenIndiceOrdenesCompra(sucursal,
                                                          categoria,
                                                          idRegion,
                                                          idzona,
                                                          fechaInicio,
                                                          fechaFin,
                                                          Glb_Usuario,
                                                          idProveedor,
                                                          idVendedor,
                                                          beneficiarioCliente,
                                                          beneficiarioOtro,
                                                          nombreCliente
                                                          )
        BindGrid(data)
    End Sub
    ''' <summary>
    ''' Clears and reconfigures the grid, then maps each designer column to its field in the result
    ''' table. costoTotal and montoBdp use the N2 format, so under a culture with comma grouping
    ''' 1234.5 displays as 1,234.50.
    ''' </summary>
    Private Sub BindGrid(ByRef data As DataTable)
        _utils.LimpiaGrid(dgvListadoOrdenesCompra)
        _utils.ConfiguraGrid(dgvListadoOrdenesCompra)
        dgvListadoOrdenesCompra.Enabled = True
        dgvListadoOrdenesCompra.Columns("DgvIdBdp").DataPropertyName = "idBdp"
        dgvListadoOrdenesCompra.Columns("DgvIdOrdenCompra").DataPropertyName = "idOrdenCompra"
        dgvListadoOrdenesCompra.Columns("DgvObservaciones").DataPropertyName = "observaciones"
        dgvListadoOrdenesCompra.Columns("DgvIdCategoria").DataPropertyName = "categoria"
        dgvListadoOrdenesCompra.Columns("DgvNombreCategoria").DataPropertyName = "nombreCategoria"
        dgvListadoOrdenesCompra.Columns("DgvIdSolicita").DataPropertyName = "solicita"
        dgvListadoOrdenesCompra.Columns("DgvSucursal").DataPropertyName = "sucursal"
        dgvListadoOrdenesCompra.Columns("DgvRenglones").DataPropertyName = "renglones"
        dgvListadoOrdenesCompra.Columns("DgvCosto").DataPropertyName = "costoTotal"
        dgvListadoOrdenesCompra.Columns("DgvCosto").DefaultCellStyle.Format = "N2"
        dgvListadoOrdenesCompra.Columns("DgvMontoBdp").DataPropertyName = "montoBdp"
        dgvListadoOrdenesCompra.Columns("DgvMontoBdp").DefaultCellStyle.Format = "N2"
        ' DataSource is assigned after the DataPropertyName mappings, so the designer columns are
        ' already tied to their fields when the rows arrive.
        dgvListadoOrdenesCompra.DataSource = data
        dgvListadoOrdenesCompra.Enabled = True

    End Sub
    ''' <summary>
    ''' Returns the selection through the ByRef parameters. Both come back empty when the grid has
    ''' no rows or no selected row. Otherwise, idSolicitud gets the order id and idBdp gets the
    ''' idBdp cell, both taken from the first selected row.
    ''' </summary>
    Public Sub ObtenOrdenCompraSeleccionada(ByRef idBdp As String, ByRef idSolicitud As String)
        If dgvListadoOrdenesCompra.Rows.Count = 0 Then
            idBdp = String.Empty
            idSolicitud = String.Empty
            Exit Sub
        End If
        If dgvListadoOrdenesCompra.SelectedRows.Count = 0 Then
            idBdp = String.Empty
            idSolicitud = String.Empty
            Exit Sub
        End If

        idSolicitud = dgvListadoOrdenesCompra.SelectedRows(0).Cells("DgvIdOrdenCompra").Value.ToString()
        idBdp = dgvListadoOrdenesCompra.SelectedRows(0).Cells("DgvIdBdp").Value.ToString()

    End Sub
    Private Sub dgvListadoOrdenesCompra_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvListadoOrdenesCompra.CellContentClick
        ' Header clicks arrive with RowIndex -1 and are ignored, so only a click on the photos
        ' button column of a data row opens the evidence form.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If e.ColumnIndex = dgvListadoOrdenesCompra.Columns("DgvBtnFotosProd").Index Then
            Dim idOrdenCompra = dgvListadoOrdenesCompra.Rows(e.RowIndex).Cells("DgvIdOrdenCompra").Value.ToString()
            ' The form is sized to 80% of the primary screen's width and 60% of its height, so a
            ' 1920x1080 screen gives 1536x648. It is disposed after ShowDialog returns because a
            ' form shown modally is not disposed when it closes.
            Dim frm As New frmEvidenciaCompra(idOrdenCompra) With {
                .Width = CInt(Screen.PrimaryScreen.Bounds.Width * 0.8),
                .Height = CInt(Screen.PrimaryScreen.Bounds.Height * 0.6)
            }
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a region runs the filter query again with the current region and zone, then rebinds
    ''' the zone and seller combos and leaves the others as they are.
    ''' </summary>
    Private Sub cbRegion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbRegion.SelectedValueChanged
        Dim idRegion As String = _utils.ObtenValorCombo(cbRegion)
        Dim idZona As String = _utils.ObtenValorCombo(cbZona)
        Dim data = _ordenCompra.OrdenesCompraIndiceFiltros(idRegion, idZona, Glb_Usuario)
        _utils.BindCombobox(cbZona, data.Tables(INDICE_TABLA_ZONA))
        _utils.BindCombobox(cbVendedor, data.Tables(INDICE_TABLA_VENDEDORES))
    End Sub

    ''' <summary>
    ''' When checked, the client key box is cleared and enabled. When unchecked, both boxes go
    ''' through LimpiaDesactiva. The description box gets LimpiaDesactiva in both branches because
    ''' its text comes only from the lookup.
    ''' </summary>
    Private Sub cbxBeneficiarioCliente_CheckedChanged(sender As Object, e As EventArgs) Handles cbxBeneficiarioCliente.CheckedChanged
        If cbxBeneficiarioCliente.Checked Then
            _utils.LimpiaActiva(txtIdCliente)
            _utils.LimpiaDesactiva(txtDescripcionCliente)
        Else
            _utils.LimpiaDesactiva(txtIdCliente)
            _utils.LimpiaDesactiva(txtDescripcionCliente)
        End If

    End Sub
    ''' <summary>
    ''' Every text change looks the client up by RFC key in the catalog and writes the result into
    ''' the description box. Blank input resets the description box instead.
    ''' </summary>
    Private Sub txtIdCliente_TextChanged(sender As Object, e As EventArgs) Handles txtIdCliente.TextChanged
        Dim idRfcCliente As String = _utils.ObtenValorTextbox(txtIdCliente)
        If String.IsNullOrWhiteSpace(idRfcCliente) Then
            _utils.LimpiaDesactiva(txtDescripcionCliente)
            Exit Sub
        End If

        Dim registroCliente = _catalogo.ObtenCatalogosClave(CatalogoController.Catalogos.ClientesRfc, idRfcCliente)
        txtDescripcionCliente.Text = registroCliente

    End Sub

    ''' <summary>
    ''' Reuses the generic search modal by routing each of its events to a client-specific handler
    ''' here. ShowDialog blocks until the modal closes.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        Dim frmSeleccionCliente As New frmModalBusqueda
        AddHandler frmSeleccionCliente.ModalCargado, AddressOf ClientesModalCargado
        AddHandler frmSeleccionCliente.Buscar, AddressOf ClientesBuscar
        AddHandler frmSeleccionCliente.ElementoSeleccionado, AddressOf ClientesElementoSeleccionado
        AddHandler frmSeleccionCliente.Aceptar, AddressOf Aceptar
        AddHandler frmSeleccionCliente.Cancelar, AddressOf ClientesCancelar
        AddHandler frmSeleccionCliente.Cerrar, AddressOf ClientesCerrar
        frmSeleccionCliente.ShowDialog()
        frmSeleccionCliente.Dispose()
    End Sub
    ''' <summary>
    ''' Runs when the modal loads. It labels the modal for clients and lets the grid generate its
    ''' columns from whatever table the search returns.
    ''' </summary>
    Private Sub ClientesModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label, ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label)

        lblSugerenciaBusqueda.Text = "Nombre/RFC cliente"
        lblPrincipal.Text = "Catálogo de clientes"
        lblRegistro.Text = "Cliente seleccionado:"

        _utils.ConfiguraGrid(grid)
        grid.AutoGenerateColumns = True
    End Sub
    Private Sub ClientesBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        Dim textoBuscado As String = _utils.ObtenValorTextbox(txtSugerenciaBusqueda)
        ' A search longer than 100 characters is rejected with a warning and leaves the grid
        ' unchanged.
        If textoBuscado.Length > 100 Then
            _utils.MuestraMensajeAdvertencia("El campo sugerencia no puede exceder de 100 caracteres", "Error (Búsqueda)")
            Exit Sub
        End If
        Dim data As DataTable = Nothing

        ' A catalog error is shown as a warning, and the grid keeps its previous data.
        Try
            data = _catalogo.ObtenCatalogo(CatalogoController.Catalogos.ClientesRfc, textoBuscado, Glb_Usuario)
        Catch ex As Exception
            _utils.MuestraMensajeAdvertencia("Error: " & ex.Message, "Error (Búsqueda)")
            Exit Sub
        End Try
        grid.DataSource = data
        _utils.ReadOnlyGrid(grid)

    End Sub
    ''' <summary>
    ''' Shows the nombre cell of the first selected row in the modal's record box, so the search
    ''' result must contain a column named nombre.
    ''' </summary>
    Private Sub ClientesElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        Dim descripcion As String = grid.SelectedRows(0).Cells("nombre").Value.ToString()
        txtRegistro.Text = descripcion
    End Sub
    Private Sub Aceptar(ByRef grid As DataGridView)
        If grid.SelectedRows.Count = 0 Then
            _utils.MuestraMensajeAdvertencia("No se seleccionó ningún registro", "Error (Aceptar)")
            Exit Sub
        End If

        ' The first column of the selected row is taken as the client key. Setting txtIdCliente
        ' raises its TextChanged handler, which fetches the description.
        Dim registro As String = grid.SelectedRows(0).Cells(0).Value.ToString()
        txtIdCliente.Text = registro

    End Sub
    Private Sub ClientesCancelar(ByRef sender As Object)
        sender.Close()
    End Sub
    ''' <summary>
    ''' Detaches every handler attached in btnBuscarCliente_Click, so the closed modal no longer
    ''' holds references to this form's methods.
    ''' </summary>
    Private Sub ClientesCerrar(ByRef sender As Object)
        Dim modal = CType(sender, frmModalBusqueda)
        RemoveHandler modal.ModalCargado, AddressOf ClientesModalCargado
        RemoveHandler modal.Buscar, AddressOf ClientesBuscar
        RemoveHandler modal.ElementoSeleccionado, AddressOf ClientesElementoSeleccionado
        RemoveHandler modal.Aceptar, AddressOf Aceptar
        RemoveHandler modal.Cancelar, AddressOf ClientesCancelar
        RemoveHandler modal.Cerrar, AddressOf ClientesCerrar
    End Sub


    ''' <summary>
    ''' A zone change rebinds only the seller combo, using the current region and zone.
    ''' </summary>
    Private Sub cbZona_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbZona.SelectedValueChanged
        Dim idRegion As String = _utils.ObtenValorCombo(cbRegion)
        Dim idZona As String = _utils.ObtenValorCombo(cbZona)
        Dim data = _ordenCompra.OrdenesCompraIndiceFiltros(idRegion, idZona, Glb_Usuario)
        _utils.BindCombobox(cbVendedor, data.Tables(INDICE_TABLA_VENDEDORES))
    End Sub
End Class
