''' <summary>
''' Drives a quotation index screen. On load it fills the region and category combos from one
''' Filtros DataSet, and picking a region or category reloads the dependent zone or subcategory
''' combo from the same call, with the other argument set to "-01". Typing a vendor, supplier or
''' client id looks up text in CatalogoController and writes it to the matching description or RFC
''' box. Refrescar gathers every filter, asks the controller's Abc for a DataTable and hands it to
''' BindGrid, while ObtenerId, ObtenerBdp and ObtenerFolioCotizacion read the first selected grid
''' row for callers. Three search buttons each open a frmModalBusqueda, hook six handlers to its
''' events and unhook them in the matching Cerrar handler; an accepted row is written into an id
''' textbox, whose TextChanged handler then runs the lookup.
''' </summary>
Public Class frmIndiceCotizaciones
    ''' <summary>
    ''' Source of the filter DataSets and of the quotation table shown in the grid.
    ''' </summary>
    Private _controller As CotizacionController

    ''' <summary>
    ''' Shared helper for combos, textboxes, grids and warning messages, used by every handler in
    ''' the form.
    ''' </summary>
    Private _utils As UtilsBdp

    ''' <summary>
    ''' Resolves typed ids to descriptions and feeds the search modals' grids.
    ''' </summary>
    Private _catalogo As CatalogoController

    ''' <summary>
    ''' The three helpers are created here because OnLoad and the control event handlers use them as
    ''' soon as the form shows.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _controller = New CotizacionController()
        _utils = New UtilsBdp()
        _catalogo = New CatalogoController()

    End Sub

    ''' <summary>
    ''' The base call raises Load first, so any Load subscribers run before the filters are filled,
    ''' once per form load.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        CargaFiltros()
    End Sub


    Private Sub CargaFiltros()
        ' One call returns several tables; this form reads table 0 as regions and table 2 as
        ' categories here, table 1 in CargaZonas and table 3 in CargaSubcategoria. Here both the
        ' region and category arguments are "-01".
        Dim ds As DataSet = _controller.Filtros(Glb_Usuario, "-01", "-01")

        Dim dtRegion As DataTable = ds.Tables(0)
        Dim dtCategoria As DataTable = ds.Tables(2)

        ' If this changes the check state, cbxCliente_CheckedChanged runs and also disables
        ' txtRfcCliente.
        cbxCliente.Checked = True
        cbxPersonalizado.Checked = True

        _utils.LimpiaActiva(txtIdCliente)
        _utils.LimpiaActiva(txtIdProveedor)
        _utils.LimpiaActiva(txtIdVendedor)
        ' cbCategoria and cbRegion have SelectedValueChanged handlers, so any selection change
        ' made while binding reaches CargaSubcategoria and CargaZonas.
        _utils.BindCombobox(cbCategoria, dtCategoria)
        _utils.BindCombobox(cbRegion, dtRegion)

        ' These boxes receive text only from the TextChanged lookups below, so they start empty.
        _utils.LimpiaDesactiva(txtDescripcionVendedor)
        _utils.LimpiaDesactiva(txtDescripcionProveedor)
        _utils.LimpiaDesactiva(txtRfcCliente)

    End Sub
    ''' <summary>
    ''' Reloads the subcategory combo for the chosen category, reading table 3 of the Filtros
    ''' result.
    ''' </summary>
    Private Sub CargaSubcategoria()
        Dim categoria As String = _utils.ObtenValorCombo(cbCategoria)

        ' Example: with category "-01" the subcategory combo is only reset with no query. With any
        ' other value, that value goes as the third Filtros argument and table 3 is bound.
        If categoria.Equals("-01") Then
            _utils.LimpiaActiva(cbSubcategoria)
        Else
            Dim ds As DataTable = _controller.Filtros(Glb_Usuario, "-01", categoria).Tables(3)
            _utils.BindCombobox(cbSubcategoria, ds)

        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CargaSubcategoria: the region value goes as the second Filtros argument and
    ''' table 1 supplies the zones.
    ''' </summary>
    Private Sub CargaZonas()
        Dim region As String = _utils.ObtenValorCombo(cbRegion)

        If region.Equals("-01") Then
            _utils.LimpiaActiva(cbZona)
        Else
            Dim ds As DataTable = _controller.Filtros(Glb_Usuario, region, "-01").Tables(1)
            _utils.BindCombobox(cbZona, ds)
        End If

    End Sub

    Private Sub cbCategoria_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbCategoria.SelectedValueChanged
        CargaSubcategoria()
    End Sub

    Private Sub cbRegion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbRegion.SelectedValueChanged
        CargaZonas()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so each character typed triggers a catalog lookup.
    ''' </summary>
    Private Sub txtIdVendedor_TextChanged(sender As Object, e As EventArgs) Handles txtIdVendedor.TextChanged
        Dim idVendedor As String = _utils.ObtenValorTextbox(txtIdVendedor)

        ' A blank id clears the description instead of querying the catalog.
        If String.IsNullOrWhiteSpace(idVendedor) Then
            _utils.LimpiaDesactiva(txtDescripcionVendedor)
            Exit Sub
        End If

        ' The returned string is shown as-is, with no check for a missing match.
        Dim ds As String = _catalogo.ObtenCatalogosClave(CatalogoController.Catalogos.Vendedores, idVendedor)

        txtDescripcionVendedor.Text = ds
    End Sub

    Private Sub txtIdProveedor_TextChanged(sender As Object, e As EventArgs) Handles txtIdProveedor.TextChanged
        Dim idProvedor As String = _utils.ObtenValorTextbox(txtIdProveedor)

        If String.IsNullOrWhiteSpace(idProvedor) Then
            _utils.LimpiaDesactiva(txtDescripcionProveedor)
            Exit Sub
        End If

        ' The lookup uses the ProveedoresRfc catalog, while the supplier search modal queries
        ' Proveedores.
        Dim ds As String = _catalogo.ObtenCatalogosClave(CatalogoController.Catalogos.ProveedoresRfc, idProvedor)

        txtDescripcionProveedor.Text = ds

    End Sub
    Private Sub txtIdCliente_TextChanged(sender As Object, e As EventArgs) Handles txtIdCliente.TextChanged
        Dim idCliente As String = _utils.ObtenValorTextbox(txtIdCliente)

        If String.IsNullOrWhiteSpace(idCliente) Then
            _utils.LimpiaDesactiva(txtRfcCliente)

            Exit Sub
        End If

        ' The text written here is what Refrescar later sends to Abc. The client filter therefore
        ' travels as this looked-up RFC, not as the typed id.
        Dim ds As String = _catalogo.ObtenCatalogosClave(CatalogoController.Catalogos.ClientesRfc, idCliente)

        txtRfcCliente.Text = ds

    End Sub

    ''' <summary>
    ''' Public so a caller can rerun the search with the current filters. It always ends in
    ''' BindGrid, even after a failed query.
    ''' </summary>
    Public Sub Refrescar()
        Dim categoria As String = _utils.ObtenValorCombo(cbCategoria)
        Dim subcategoria As String = _utils.ObtenValorCombo(cbSubcategoria)
        Dim region As String = _utils.ObtenValorCombo(cbRegion)
        Dim zona As String = _utils.ObtenValorCombo(cbZona)

        Dim idVendedor As String = _utils.ObtenValorTextbox(txtIdVendedor)
        Dim idProveedor As String = _utils.ObtenValorTextbox(txtIdProveedor)
        ' Only the RFC box is read for the client; txtIdCliente itself is not passed on.
        Dim rfcCliente As String = _utils.ObtenValorTextbox(txtRfcCliente)

        Dim personalizado As Boolean = cbxPersonalizado.Checked
        Dim cliente As Boolean = cbxCliente.Checked

        Dim dt As DataTable = Nothing
        Try
            ' IIf returns Object, and assigning it back to a String converts it. Example: ""
            ' becomes "0", while "123" stays "123". idVendedor gets no such default.
            idProveedor = IIf(String.IsNullOrEmpty(idProveedor), 0, idProveedor)
            dt = _controller.Abc(Glb_Usuario, region, zona, categoria, subcategoria, cliente, personalizado, rfcCliente, idProveedor, idVendedor)
        Catch ex As Exception
            ' On failure the grid is still rebound below with Nothing, which empties it, and the
            ' warning shows the exception text.
            dt = Nothing

            _utils.MuestraMensajeAdvertencia("Error al cargar: " & ex.Message, "Error (Búsqueda cotizaciones)")
        End Try

        BindGrid(dt)

    End Sub
    ''' <summary>
    ''' Returns an empty string when no row is selected; otherwise it returns the hidden idSolicitud
    ''' cell of the first selected row.
    ''' </summary>
    Public Function ObtenerId() As String
        If dgvCotizacionesIndice.SelectedRows.Count = 0 Then
            Return String.Empty
        End If

        Return dgvCotizacionesIndice.SelectedRows(0).Cells("DgvIdSolicitud").Value.ToString()

    End Function

    Public Function ObtenerBdp() As String
        If dgvCotizacionesIndice.SelectedRows.Count = 0 Then
            Return String.Empty
        End If

        Return dgvCotizacionesIndice.SelectedRows(0).Cells("DgvIdBdp").Value.ToString()

    End Function


    ''' <summary>
    ''' Uses -1 as the no-selection marker. A folio value that is not a valid integer makes
    ''' Integer.Parse throw.
    ''' </summary>
    Public Function ObtenerFolioCotizacion() As Integer
        If dgvCotizacionesIndice.SelectedRows.Count = 0 Then
            Return -1
        End If

        Return Integer.Parse(CStr(dgvCotizacionesIndice.SelectedRows(0).Cells("DgvFolioCotizacion").Value))

    End Function


    ''' <summary>
    ''' Grid setup runs first, then the column-to-field mapping, and the DataSource is assigned only
    ''' after every designer column knows its DataTable field. The read-only pass comes last, so it
    ''' applies to the bound columns.
    ''' </summary>
    Private Sub BindGrid(ByRef dt As DataTable)
        _utils.ConfiguraGrid(dgvCotizacionesIndice)

        dgvCotizacionesIndice.Columns("DgvIdBdp").DataPropertyName = "idBdp"
        dgvCotizacionesIndice.Columns("DgvIdSolicitud").DataPropertyName = "idSolicitud"
        dgvCotizacionesIndice.Columns("DgvUsuario").DataPropertyName = "usuario"
        dgvCotizacionesIndice.Columns("DgvDescripcion").DataPropertyName = "descripcion"
        dgvCotizacionesIndice.Columns("DgvVendedor").DataPropertyName = "vendedor"
        dgvCotizacionesIndice.Columns("DgvFolioCotizacion").DataPropertyName = "folioCotizacion"
        dgvCotizacionesIndice.Columns("DgvIdEstatus").DataPropertyName = "idEstatus"
        dgvCotizacionesIndice.Columns("DgvEstatus").DataPropertyName = "estatus"
        dgvCotizacionesIndice.Columns("DgvZona").DataPropertyName = "zona"
        dgvCotizacionesIndice.Columns("DgvRegion").DataPropertyName = "region"
        dgvCotizacionesIndice.Columns("DgvProveedor").DataPropertyName = "proveedor"
        dgvCotizacionesIndice.DataSource = dt

        _utils.ReadOnlyGrid(dgvCotizacionesIndice)
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the modal closes, so the handlers below run while this method waits.
    ''' The form is disposed right after.
    ''' </summary>
    Private Sub btnBuscarCliente_Click(sender As Object, e As EventArgs) Handles btnBuscarCliente.Click
        Dim frm As New frmModalBusqueda

        AddHandler frm.ModalCargado, AddressOf ClientesModalCargado
        AddHandler frm.Buscar, AddressOf ClientesBuscar
        AddHandler frm.ElementoSeleccionado, AddressOf ClientesElementoSeleccionado
        AddHandler frm.Aceptar, AddressOf Aceptar
        AddHandler frm.Cancelar, AddressOf ClientesCancelar
        AddHandler frm.Cerrar, AddressOf ClientesCerrar
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    Private Sub ClientesModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label, ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label)

        lblSugerenciaBusqueda.Text = "Nombre/RFC cliente"
        lblPrincipal.Text = "Catálogo de clientes"
        lblRegistro.Text = "Cliente seleccionado:"

        _utils.ConfiguraGrid(grid)
        grid.AutoGenerateColumns = True

    End Sub

    ''' <summary>
    ''' Searches longer than 100 characters are refused before any query. On a query error the grid
    ''' keeps whatever it showed before.
    ''' </summary>
    Private Sub ClientesBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        Dim sugerencia As String = _utils.ObtenValorTextbox(txtSugerenciaBusqueda)

        If sugerencia.Length > 100 Then
            _utils.MuestraMensajeAdvertencia("El campo sugerencia no puede exceder de 100 caracteres", "Error (Búsqueda)")
            Exit Sub
        End If

        Dim dt As DataTable = Nothing
        Try
            dt = _catalogo.ObtenCatalogo(CatalogoController.Catalogos.ClientesRfc, sugerencia, Glb_Usuario)
        Catch ex As Exception
            _utils.MuestraMensajeAdvertencia("Error: " & ex.Message, "Error (Búsqueda)")
            Exit Sub
        End Try

        grid.DataSource = dt
        _utils.ReadOnlyGrid(grid)

    End Sub

    ''' <summary>
    ''' Needs at least one selected row. It copies that row's "nombre" cell into the modal's own
    ''' registro box as a preview.
    ''' </summary>
    Private Sub ClientesElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        Dim idCliente As String = grid.SelectedRows(0).Cells("nombre").Value.ToString()
        txtRegistro.Text = idCliente

    End Sub

    ''' <summary>
    ''' Column 0 of the selected row is taken as the client id. Writing it to txtIdCliente fires
    ''' txtIdCliente_TextChanged, which fills txtRfcCliente. The modal itself is not closed here.
    ''' </summary>
    Private Sub Aceptar(ByRef grid As DataGridView)
        If grid.SelectedRows.Count = 0 Then
            _utils.MuestraMensajeAdvertencia("No se seleccionó ningún registro", "Error (Aceptar)")
            Exit Sub
        End If

        Dim idCliente As String = grid.SelectedRows(0).Cells(0).Value.ToString()

        txtIdCliente.Text = idCliente
    End Sub

    Private Sub ClientesCancelar(ByRef sender As Object)
        ' Late-bound call: sender is typed Object, so Close is resolved at run time.
        sender.Close()
    End Sub

    ''' <summary>
    ''' Unhooks exactly the six handlers that btnBuscarCliente_Click attached, so the modal keeps no
    ''' delegates pointing at this form.
    ''' </summary>
    Private Sub ClientesCerrar(ByRef sender As Object)
        Dim frm As frmModalBusqueda = CType(sender, frmModalBusqueda)

        RemoveHandler frm.ModalCargado, AddressOf ClientesModalCargado
        RemoveHandler frm.Buscar, AddressOf ClientesBuscar
        RemoveHandler frm.ElementoSeleccionado, AddressOf ClientesElementoSeleccionado
        RemoveHandler frm.Aceptar, AddressOf Aceptar
        RemoveHandler frm.Cancelar, AddressOf ClientesCancelar
        RemoveHandler frm.Cerrar, AddressOf ClientesCerrar
    End Sub

    Private Sub cbxCliente_CheckedChanged(sender As Object, e As EventArgs) Handles cbxCliente.CheckedChanged
        ' The RFC box is disabled in both branches; it is only ever filled by the client id
        ' lookup.
        txtRfcCliente.Enabled = False

        If cbxCliente.Checked Then
            _utils.LimpiaActiva(txtIdCliente)
        Else
            _utils.LimpiaDesactiva(txtIdCliente)
        End If
    End Sub

    ''' <summary>
    ''' Same modal flow as the client search, wired to the Proveedor handlers.
    ''' </summary>
    Private Sub btnBUscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBUscarProveedor.Click
        Dim frm As New frmModalBusqueda

        AddHandler frm.ModalCargado, AddressOf ProveedorModalCargado
        AddHandler frm.Buscar, AddressOf ProveedorBuscar
        AddHandler frm.ElementoSeleccionado, AddressOf ProveedorElementoSeleccionado
        AddHandler frm.Aceptar, AddressOf ProveedorAceptar
        AddHandler frm.Cancelar, AddressOf ProveedorCancelar
        AddHandler frm.Cerrar, AddressOf ProveedorCerrar
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the modal's captions for the supplier catalog and lets the grid generate its own
    ''' columns.
    ''' </summary>
    Private Sub ProveedorModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label, ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label)

        lblSugerenciaBusqueda.Text = "Nombre/RFC cliente"
        lblPrincipal.Text = "Catálogo de proveedores"
        lblRegistro.Text = "Proveedor seleccionado:"

        _utils.ConfiguraGrid(grid)
        grid.AutoGenerateColumns = True

    End Sub

    ''' <summary>
    ''' Same 100-character limit and error handling as ClientesBuscar, querying the Proveedores
    ''' catalog.
    ''' </summary>
    Private Sub ProveedorBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        Dim sugerencia As String = _utils.ObtenValorTextbox(txtSugerenciaBusqueda)

        If sugerencia.Length > 100 Then
            _utils.MuestraMensajeAdvertencia("El campo sugerencia no puede exceder de 100 caracteres", "Error (Búsqueda)")
            Exit Sub
        End If

        Dim dt As DataTable = Nothing
        Try
            dt = _catalogo.ObtenCatalogo(CatalogoController.Catalogos.Proveedores, sugerencia, Glb_Usuario)
        Catch ex As Exception
            _utils.MuestraMensajeAdvertencia("Error: " & ex.Message, "Error (Búsqueda)")
            Exit Sub
        End Try

        grid.DataSource = dt
        _utils.ReadOnlyGrid(grid)

    End Sub

    ''' <summary>
    ''' Needs a selected row. It previews that row's "Proveedor" cell in the modal.
    ''' </summary>
    Private Sub ProveedorElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        Dim idProveedor As String = grid.SelectedRows(0).Cells("Proveedor").Value.ToString()
        txtRegistro.Text = idProveedor

    End Sub

    ''' <summary>
    ''' Column 0 becomes the supplier id. Setting txtIdProveedor fires its TextChanged lookup, which
    ''' fills txtDescripcionProveedor.
    ''' </summary>
    Private Sub ProveedorAceptar(ByRef grid As DataGridView)
        If grid.SelectedRows.Count = 0 Then
            _utils.MuestraMensajeAdvertencia("No se seleccionó ningún registro", "Error (Aceptar)")
            Exit Sub
        End If

        Dim idProveedor As String = grid.SelectedRows(0).Cells(0).Value.ToString()

        txtIdProveedor.Text = idProveedor

    End Sub

    Private Sub ProveedorCancelar(ByRef sender As Object)
        sender.Close()
    End Sub

    ''' <summary>
    ''' Removes the six supplier handlers added in btnBUscarProveedor_Click.
    ''' </summary>
    Private Sub ProveedorCerrar(ByRef sender As Object)
        Dim frm As frmModalBusqueda = CType(sender, frmModalBusqueda)

        RemoveHandler frm.ModalCargado, AddressOf ProveedorModalCargado
        RemoveHandler frm.Buscar, AddressOf ProveedorBuscar
        RemoveHandler frm.ElementoSeleccionado, AddressOf ProveedorElementoSeleccionado
        RemoveHandler frm.Aceptar, AddressOf ProveedorAceptar
        RemoveHandler frm.Cancelar, AddressOf ProveedorCancelar
        RemoveHandler frm.Cerrar, AddressOf ProveedorCerrar
    End Sub

    ' VENDEDOR
    Private Sub btnBuscarVendedor_Click(sender As Object, e As EventArgs) Handles btnBuscarVendedor.Click
        ' Same modal flow again, wired to the Vendedor handlers.
        Dim frm As New frmModalBusqueda

        AddHandler frm.ModalCargado, AddressOf VendedorModalCargado
        AddHandler frm.Buscar, AddressOf VendedorBuscar
        AddHandler frm.ElementoSeleccionado, AddressOf VendedorElementoSeleccionado
        AddHandler frm.Aceptar, AddressOf VendedorAceptar
        AddHandler frm.Cancelar, AddressOf VendedorCancelar
        AddHandler frm.Cerrar, AddressOf VendedorCerrar
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub VendedorModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label, ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label)

        lblSugerenciaBusqueda.Text = "Nombre/RFC vendedor"
        lblPrincipal.Text = "Catálogo de vendedores"
        lblRegistro.Text = "Vendedor seleccionado:"

        _utils.ConfiguraGrid(grid)
        grid.AutoGenerateColumns = True

    End Sub

    ''' <summary>
    ''' Same length check and error handling, querying the Vendedores catalog.
    ''' </summary>
    Private Sub VendedorBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        Dim sugerencia As String = _utils.ObtenValorTextbox(txtSugerenciaBusqueda)

        If sugerencia.Length > 100 Then
            _utils.MuestraMensajeAdvertencia("El campo sugerencia no puede exceder de 100 caracteres", "Error (Búsqueda)")
            Exit Sub
        End If

        Dim dt As DataTable = Nothing
        Try
            dt = _catalogo.ObtenCatalogo(CatalogoController.Catalogos.Vendedores, sugerencia, Glb_Usuario)
        Catch ex As Exception
            _utils.MuestraMensajeAdvertencia("Error: " & ex.Message, "Error (Búsqueda)")
            Exit Sub
        End Try

        grid.DataSource = dt
        _utils.ReadOnlyGrid(grid)

    End Sub

    ''' <summary>
    ''' Needs a selected row. It previews that row's "Vendedor" cell in the modal.
    ''' </summary>
    Private Sub VendedorElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        Dim idProveedor As String = grid.SelectedRows(0).Cells("Vendedor").Value.ToString()
        txtRegistro.Text = idProveedor

    End Sub

    ''' <summary>
    ''' Column 0 becomes the vendor id. Setting txtIdVendedor fires its TextChanged lookup, which
    ''' fills txtDescripcionVendedor.
    ''' </summary>
    Private Sub VendedorAceptar(ByRef grid As DataGridView)
        If grid.SelectedRows.Count = 0 Then
            _utils.MuestraMensajeAdvertencia("No se seleccionó ningún registro", "Error (Aceptar)")
            Exit Sub
        End If

        Dim idVendedor As String = grid.SelectedRows(0).Cells(0).Value.ToString()

        txtIdVendedor.Text = idVendedor

    End Sub

    Private Sub VendedorCancelar(ByRef sender As Object)
        ' Late-bound like the other Cancelar handlers; VB's case-insensitive name resolution lets
        ' "close" reach Close.
        sender.close()
    End Sub

    ''' <summary>
    ''' Removes the six vendor handlers added in btnBuscarVendedor_Click.
    ''' </summary>
    Private Sub VendedorCerrar(ByRef sender As Object)
        Dim frm As frmModalBusqueda = CType(sender, frmModalBusqueda)

        RemoveHandler frm.ModalCargado, AddressOf VendedorModalCargado
        RemoveHandler frm.Buscar, AddressOf VendedorBuscar
        RemoveHandler frm.ElementoSeleccionado, AddressOf VendedorElementoSeleccionado
        RemoveHandler frm.Aceptar, AddressOf VendedorAceptar
        RemoveHandler frm.Cancelar, AddressOf VendedorCancelar
        RemoveHandler frm.Cerrar, AddressOf VendedorCerrar
    End Sub

End Class
