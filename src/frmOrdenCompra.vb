''' <summary>
''' A Windows Forms screen that loads one purchase order through OrdenCompraController, shows its
''' request, totals, articles and taxes, and lets the user change the branch or confirm the order.
''' On load, PreparaForma fills the category, branch and beneficiary combos, and then CargaSolicitud
''' fills the fields and both grids when an order id was given. Clicking the detail column of an
''' article row copies that line into the edit fields. Choosing a category refills the
''' subcategories, and choosing "PRORRATEO" as the branch enables a dialog for choosing several
''' branches. Guardar and Confirmar are public, for the caller to run. On success each one runs
''' PreparaForma and then CargaSolicitud again, so the screen shows the stored state.
''' </summary>
Public Class frmOrdenCompra

    Private _utils As UtilsBdp
    Private _idOrdenCompra As String
    Private _idBdp As String
    Private _ordenCompra As OrdenCompraController
    Private _solicitudCont As SolicitudController
    Private _solicitud As Solicitud

    ''' <summary>
    ''' Stores both ids and creates the controllers before OnLoad runs, because PreparaForma and
    ''' CargaSolicitud depend on all of them.
    ''' </summary>
    Sub New(ByVal idBdp As String,
            ByVal idOrdenCompra As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        _idBdp = idBdp
        _idOrdenCompra = idOrdenCompra
        _ordenCompra = New OrdenCompraController()
        _solicitudCont = New SolicitudController()
        _utils = New UtilsBdp()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The combos are filled first so the SelectedValue assignments for branch and category in
        ' CargaSolicitud have bound items to match.
        PreparaForma()
        CargaSolicitud()
    End Sub

    Private Sub PreparaForma()
        _utils.LimpiaDesactivaCombobox(cbCategoria)
        _utils.LimpiaDesactivaCombobox(cbSucursal)
        _utils.LimpiaDesactivaCombobox(cbBeneficiario)

        _utils.BindCombobox(cbCategoria, _solicitudCont.ObtenPosiblesCategorias(_idBdp, Glb_Usuario))
        _utils.BindCombobox(cbBeneficiario, _solicitudCont.ObtenCatalogoBeneficiarios())

        ' Traer las sucursales
        _utils.BindCombobox(cbSucursal, _ordenCompra.ObtenSucursalesParaGasto())

    End Sub

    Private Sub CargaSolicitud()
        ' With a blank order id, nothing is loaded and _solicitud stays Nothing, so the form shows
        ' only the empty combos and grids.
        If (String.IsNullOrWhiteSpace(_idOrdenCompra)) Then
            Return
        End If

        Dim iva As String = String.Empty
        Dim ret As String = String.Empty
        Dim ivaDecimal As Decimal = 0
        Dim retDecimal As Decimal = 0

        ' The controller fills iva and ret as text. If either is left empty or is not numeric in
        ' the current culture, Decimal.Parse throws, and nothing in this method catches it.
        _ordenCompra.CargaDetalleOrdenCompra(_idOrdenCompra, iva, ret)
        ivaDecimal = Decimal.Parse(iva)
        retDecimal = Decimal.Parse(ret)
        ' The request is read from the controller only after the load call, so it reflects that
        ' load.
        _solicitud = _ordenCompra.Solicitud

        txtRenglones.Text = _solicitud.Detalle.Count()
        txtSubtotal.Text = _solicitud.MontoTotal().ToString("N2")
        txtRetenciones.Text = retDecimal.ToString("N2")
        txtImpuestos.Text = ivaDecimal.ToString("N2")
        ' Total is the subtotal plus taxes minus withholdings. For example, 1,000.00 + 160.00 −
        ' 40.00 gives 1,120.00, shown with two decimals in the current culture's format.
        txtTotal.Text = (_solicitud.MontoTotal() + ivaDecimal - retDecimal).ToString("N2")
        txtMonto.Text = _solicitud.MontoBdp.ToString("N2")
        txtRfcProveedor.Text = _solicitud.RfcProveedor
        txtNombreProveedor.Text = _solicitud.NombreProveedor
        cbSucursal.SelectedValue = _solicitud.Sucursal
        cbCategoria.SelectedValue = _solicitud.Categoria
        txtSolicitud.Text = _solicitud.Observaciones
        txtComentarios.Text = _solicitud.Observaciones

        cbxFacturaDolares.Checked = _solicitud.FacturaEnDolares
        txtTipoCambio.Text = _solicitud.TipoCambio
        txtTipoCambioIxrario.Text = _solicitud.TipoCambioIxrario

        lblOrdenCompra.Text = "Orden: " & _solicitud.IdSolicitud
        BindGridDetalle()
        BindGridImpuestos()
    End Sub

    ''' <summary>
    ''' AutoGenerateColumns is off, so only the designer's columns appear, each mapped by
    ''' DataPropertyName to a detail property. Columns("...") returns Nothing for a column name that
    ''' does not exist, and setting a property on it then throws.
    ''' </summary>
    Private Sub BindGridDetalle()
        _utils.LimpiaGrid(dgvArticulos)

        dgvArticulos.AllowUserToAddRows = False
        dgvArticulos.MultiSelect = False
        dgvArticulos.AutoGenerateColumns = False
        dgvArticulos.Columns("DgvArtRen").DataPropertyName = "Renglon"
        dgvArticulos.Columns("DgvArtDescripcion").DataPropertyName = "Descripcion"
        dgvArticulos.Columns("DgvArtCantidad").DataPropertyName = "Cantidad"
        dgvArticulos.Columns("DgvArtCantidad").DefaultCellStyle.Format = "N2"
        dgvArticulos.Columns("DgvArtImporte").DataPropertyName = "Costo"
        dgvArticulos.Columns("DgvArtImporte").DefaultCellStyle.Format = "N2"
        dgvArticulos.Columns("DgvArtAplicaImp").DataPropertyName = "AplicaImpuestos"
        dgvArticulos.Columns("DgvArtAplicaRet").DataPropertyName = "AplicaRetenciones"
        dgvArticulos.Columns("DgvArtImpuestos").DataPropertyName = "Impuestos"
        dgvArticulos.Columns("DgvArtImpuestos").DefaultCellStyle.Format = "N2"
        dgvArticulos.Columns("DgvArtRetenciones").DataPropertyName = "Retenciones"
        dgvArticulos.Columns("DgvArtRetenciones").DefaultCellStyle.Format = "N2"
        dgvArticulos.Columns("DgvArtSubtotal").DataPropertyName = "CostoNeto"
        dgvArticulos.Columns("DgvArtSubtotal").DefaultCellStyle.Format = "N2"

        ' The data source is set after all the mappings, so each column binds to its property from
        ' the start.
        dgvArticulos.DataSource = _solicitud.Detalle
        dgvArticulos.Enabled = True
    End Sub

    Private Sub BindGridImpuestos()
        _utils.LimpiaGrid(dgvImpuestos)

        dgvImpuestos.AllowUserToAddRows = False
        dgvImpuestos.MultiSelect = False
        dgvImpuestos.AutoGenerateColumns = False
        dgvImpuestos.Columns("DgvImpuestosId").DataPropertyName = "ctaContableImp"
        dgvImpuestos.Columns("DgvImpuestosTipo").DataPropertyName = "tipoImp"
        dgvImpuestos.Columns("DgvImpuestosDescripcion").DataPropertyName = "concepto"
        dgvImpuestos.Columns("DgvImpuestosPorcentaje").DataPropertyName = "pctjeImp"

        ' The taxes grid shows whatever list the controller holds after the last
        ' CargaDetalleOrdenCompra call.
        dgvImpuestos.DataSource = _ordenCompra.GridImpuestos
    End Sub

    Private Sub cbSucursal_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbSucursal.SelectedValueChanged
        Dim sucursal As String = _utils.ObtenValorCombo(cbSucursal)

        ' The comparison is exact and case-sensitive, so only the value "PRORRATEO" enables the
        ' branch-selection button.
        If (sucursal.Equals("PRORRATEO")) Then
            btnBuscarSucursales.Enabled = True
        Else
            btnBuscarSucursales.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies one article line into the edit fields. When the line is neither a client beneficiary
    ''' nor a custom one, cbBeneficiario keeps its previous selection.
    ''' </summary>
    Private Sub CargaDetalleArticulo(ByRef solDet As SolicitudDetalle)
        ' cbSubcategoria must already be bound for the current category, otherwise this value has
        ' no item to select.
        cbSubcategoria.SelectedValue = solDet.IdSubcategoria
        txtConcepto.Text = solDet.CtaContableConcepto
        txtDescripcionConcepto.Text = solDet.Concepto

        If (solDet.EsBeneficiarioCliente) Then
            cbBeneficiario.SelectedValue = "CLIENTE"
        Else
            If (solDet.EsBeneficiarioPersonalizado) Then
                cbBeneficiario.SelectedValue = "OTRO"
            End If
        End If

        txtRfcBeneficiario.Text = solDet.RfcCliente
        txtNombreBeneficiario.Text = solDet.DescripcionCliente
        txtCantidad.Text = solDet.Cantidad
        txtDescripcionProducto.Text = solDet.Descripcion
        txtImporteArticulo.Text = solDet.Costo.ToString("N2")
        cbxAplicaImpuestos.Checked = solDet.AplicaImpuestos
        cbxAplicaRetenciones.Checked = solDet.AplicaRetenciones
    End Sub

    Private Sub dgvArticulos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulos.CellContentClick
        'Verifica que se hizo click en la columna, asi evito posibles errores
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = dgvArticulos.Columns("DgvArtDetalle").Index Then
            ' The line is found by its Renglon value rather than by grid row index, so sorting the
            ' grid does not matter. For example, a row showing Renglon 3 loads the detail item
            ' whose Renglon is 3.
            Dim renglon As Integer = Integer.Parse(dgvArticulos.Rows(e.RowIndex).Cells("DgvArtRen").Value)
            ' FirstOrDefault returns Nothing when no line has that number, and the branch below
            ' reports that case.
            Dim solDet As SolicitudDetalle = _solicitud.Detalle.FirstOrDefault(Function(x) x.Renglon = renglon)

            If (solDet Is Nothing) Then
                MsgBox("No se pudo cargar el detalle de la solicitud", MsgBoxStyle.Exclamation, "Error (Carga detalle solicitud)")
            Else
                CargaDetalleArticulo(solDet)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the caller read the branch value currently chosen in the combo.
    ''' </summary>
    Public Function ObtenSucursalSeleccionada() As String
        Return _utils.ObtenValorCombo(cbSucursal)
    End Function

    Public Sub Guardar()
        Dim sucursal As String = _utils.ObtenValorCombo(cbSucursal)
        Dim msg As String = String.Empty

        Try
            ' Only the order id and the chosen branch are sent. The controller fills msg, and msg
            ' is shown on both success and failure.
            If (_ordenCompra.OrdenCompraModifica(_idOrdenCompra, sucursal, msg)) Then

                MsgBox(msg, MsgBoxStyle.Information, "Éxito (Modifica detalle orden compra)")
                PreparaForma()
                CargaSolicitud()
            Else
                MsgBox(msg, MsgBoxStyle.Exclamation, "Error (Modifica detalle orden compra)")
            End If
        Catch ex As Exception
            ' Any exception from the controller is reported in a message box instead of escaping
            ' to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Modifica detalle orden compra)")
        End Try
    End Sub

    Public Sub Confirmar()
        Dim msg As String = String.Empty
        ' The prompt offers only Yes and No, so any answer other than No goes on to the
        ' confirmation.
        If (MsgBox("¿Desea confirmar esta orden de compra? No será posible modificarla después", MsgBoxStyle.YesNo, "Confirmar orden de compra") = MsgBoxResult.No) Then
            Return
        End If

        Try
            If (_ordenCompra.OrdenCompraConfirma(_idOrdenCompra, msg)) Then

                MsgBox(msg, MsgBoxStyle.Information, "Éxito (Confirmar orden compra)")
                ' After confirming, the combos and the order are reloaded so the screen reflects
                ' the stored order.
                PreparaForma()
                CargaSolicitud()
            Else
                MsgBox(msg, MsgBoxStyle.Exclamation, "Éxito (Confirmar orden compra)")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Éxito (Confirmar orden compra)")
        End Try
    End Sub


    Private Sub cbCategoria_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbCategoria.SelectedValueChanged
        ' The subcategories are cleared before every category change, so they never keep items
        ' from the previous category.
        _utils.LimpiaDesactivaCombobox(cbSubcategoria)
        Dim categoria As String = _utils.ObtenValorCombo(cbCategoria)

        ' When the category value is "-01", no subcategories are fetched, and the combo stays as
        ' the line above left it.
        If Not (categoria.Equals("-01")) Then
            _utils.BindCombobox(cbSubcategoria, _solicitudCont.ObtenPosiblesSubcategorias(_idBdp, Glb_Usuario, _utils.ObtenValorCombo(cbCategoria)))
        End If
    End Sub

    Private Sub btnBuscarSucursales_Click(sender As Object, e As EventArgs) Handles btnBuscarSucursales.Click
        Dim frm As New frmEspecifiqueSucursalesGasto(_idOrdenCompra)
        ' The dialog opens modally for this order. It is disposed explicitly afterwards because
        ' closing a form shown with ShowDialog does not dispose it.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub cbxFacturaDolares_CheckedChanged(sender As Object, e As EventArgs) Handles cbxFacturaDolares.CheckedChanged

    End Sub
End Class
