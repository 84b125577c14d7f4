' Drives the startup and loading of a form that captures and reviews quotes for a purchase
' request. The constructors store the request, the optional supplier folio and the controllers.
' OnLoad then runs PreparaForma, which fills the combos and caches the request, and
' AplicaPermisos, which hides buttons by profile and permission. Picking an entry in cbCotizacion
' drives everything after that. The value "-01" disables the supplier, item and tax sections and
' clears the mode flags; any other value loads that quote through _ordenCompraController and
' rebinds both grids. BotonesAcciones ties the three action buttons' Enabled state to the
' _estoyConsultandoDetalle flag.
Partial Public Class frmSolicitudOrdenCompra
    Inherits System.Windows.Forms.Form

    Private _estoyIngresandoCVE As Boolean

    ''' <summary>
    ''' Sets every supplier field to empty except _empresaProveedor, which takes the global company
    ''' name, so the form starts with no supplier chosen until a quote is loaded.
    ''' </summary>
    Public Sub New(idBdp As String, idSolicitud As String)
        InitializeComponent()
        _utils = New UtilsBdp()
        _idBdp = idBdp
        _idSolicitud = idSolicitud
        _idProveedor = String.Empty
        _tipoProveedor = String.Empty
        _empresaProveedor = Glb_NombreEmpresa
        _rfcProveedor = String.Empty
        _nombreProveedor = String.Empty
        _ordenCompraController = New OrdenCompraController()
        _solicitudController = New SolicitudController()
        ' PreparaForma compares this value with -1 and also passes it unchanged to
        ' CargaListadoCotizaciones when building the quote list.
        _folioProveedor = -1
    End Sub

    Public Sub New(idBdp As String, idSolicitud As String, folio As Integer)
        ' Chains to the two-argument constructor and then replaces the -1 folio. As a result,
        ' PreparaForma hides the new and cancel buttons and filters the quote list by this folio.
        Me.New(idBdp, idSolicitud)
        _folioProveedor = folio
    End Sub

    Private Sub AplicaPermisos()
        ' The profile is trimmed and upper-cased before comparing, so " incluyente " also matches.
        ' Under any other profile this method changes nothing.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call EvaluarAcciones(Me.Name, Nothing, Me.btnGuardarCotizacion, Me.btnDescargarAnexos, Nothing)
            Call EvaluarAcciones(Me.Name, Nothing, Me.btnMarcarSolicitudEnviadaChevron, Nothing, Nothing)
            Call EvaluarAcciones(Me.Name, Nothing, Me.btnMarcarCotizacionComoAceptada, Nothing, Nothing)
            Call EvaluarAcciones(Me.Name, Nothing, Me.btnSubirArchivo, Me.btnConsultarArchivo, Nothing)

            ' These checks run after the EvaluarAcciones calls, so a False permission hides the
            ' button even if those calls left it visible.
            If (ChecaPermisoDeUsuario(Glb_Usuario, "BDP_DESCARGARANEXOS") = False) Then
                Me.btnDescargarAnexos.Visible = False
            End If

            ' Lacking this permission hides the upload, view and save buttons together.
            If (ChecaPermisoDeUsuario(Glb_Usuario, "BDP_CAPTURARCOTIZACION") = False) Then
                Me.btnSubirArchivo.Visible = False
                Me.btnConsultarArchivo.Visible = False
                Me.btnGuardarCotizacion.Visible = False
            End If

            If (ChecaPermisoDeUsuario(Glb_Usuario, "BDP_COTIZACIONIXRARIO") = False) Then
                Me.btnMarcarCotizacionComoAceptada.Visible = False
                Me.btnMarcarSolicitudEnviadaChevron.Visible = False
            End If

        End If
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' The base OnLoad raises Load before the form is filled. Permissions come last, after
        ' PreparaForma has applied its own visibility rules.
        MyBase.OnLoad(e)
        PreparaForma()
        AplicaPermisos()
    End Sub

    ''' <summary>
    ''' Returns an empty string when the combo is Nothing or has no items yet; otherwise it returns
    ''' the selected value read through _utils.
    ''' </summary>
    Public Function CotizacionSeleccionada() As String
        If cbCotizacion IsNot Nothing AndAlso cbCotizacion.Items.Count > 0 Then
            Return _utils.ObtenValorCombo(cbCotizacion)
        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' Leaves the field text in place. HabilitaDatosGeneralesCotizacion re-enables the three
    ''' supplier controls but not btnBuscarSucursales.
    ''' </summary>
    Private Sub DesactivaDatosGeneralCotizacion()
        Me.btnBuscarSucursales.Enabled = False
        Me.txtRfcProveedor.Enabled = False
        Me.txtNombreProveedor.Enabled = False
        Me.btnBuscarProveedor.Enabled = False
    End Sub

    Private Sub HabilitaDatosGeneralesCotizacion()
        Me.txtNombreProveedor.Enabled = True
        Me.txtRfcProveedor.Enabled = True
        Me.btnBuscarProveedor.Enabled = True
    End Sub

    ''' <summary>
    ''' CargaDatosCotizacion calls this just before HabilitaSeccionImpuestos, so the previous
    ''' quote's taxes are cleared from the inputs and the grid before rebinding.
    ''' </summary>
    Private Sub DesactivaSeccionImpuestos()
        Me.rbImpuesto.Enabled = False
        Me.rbRetencion.Enabled = False
        _utils.LimpiaDesactivaTextbox(Me.txtIdImpuesto)
        _utils.LimpiaDesactivaTextbox(Me.txtDescripcionImpuesto)
        Me.btnBuscarImpuesto.Enabled = False
        _utils.LimpiaDesactivaTextbox(Me.txtPorcentaje)
        Me.btnAgregarImpuesto.Enabled = False
        Me.btnEliminarImpuesto.Enabled = False
        _utils.LimpiaGrid(Me.dgvImpuestos)
        Me.dgvImpuestos.Enabled = False
    End Sub

    Private Sub HabilitaSeccionImpuestos()
        Me.rbImpuesto.Enabled = True
        Me.rbRetencion.Enabled = True
        Me.txtIdImpuesto.Enabled = True
        Me.txtDescripcionImpuesto.Enabled = True
        Me.btnBuscarImpuesto.Enabled = True
        ' txtPorcentaje stays disabled even when the rest of the section opens, and both radio
        ' buttons are reset to unchecked.
        Me.txtPorcentaje.Enabled = False
        Me.btnEliminarImpuesto.Enabled = True
        Me.btnAgregarImpuesto.Enabled = True
        Me.dgvImpuestos.Enabled = True

        Me.rbImpuesto.Checked = False
        Me.rbRetencion.Checked = False
    End Sub

    ''' <summary>
    ''' Also resets _estoyModificandoArticulo, so no item edit stays flagged after the section is
    ''' cleared.
    ''' </summary>
    Private Sub DesactivaCapturaArticulos()
        _utils.LimpiaDesactivaTextbox(Me.txtImpuestos)
        _utils.LimpiaDesactivaTextbox(Me.txtRenglones)
        _utils.LimpiaDesactivaTextbox(Me.txtSubtotal)
        _utils.LimpiaDesactivaTextbox(Me.txtRetenciones)
        _utils.LimpiaDesactivaTextbox(Me.txtMonto)
        _utils.LimpiaDesactivaTextbox(Me.txtTotal)
        _utils.LimpiaDesactivaCombobox(Me.cbSubcategoria)
        _utils.LimpiaDesactivaTextbox(Me.txtConcepto)
        _utils.LimpiaDesactivaTextbox(Me.txtDescripcionConcepto)
        _utils.LimpiaDesactivaCombobox(Me.cbBeneficiario)
        _utils.LimpiaDesactivaTextbox(Me.txtRfcBeneficiario)
        _utils.LimpiaDesactivaTextbox(Me.txtNombreBeneficiario)
        _utils.LimpiaDesactivaTextbox(Me.txtCantidad)
        _utils.LimpiaDesactivaTextbox(Me.txtDescripcionProducto)
        _utils.LimpiaDesactivaTextbox(Me.txtImporteArticulo)

        Me.cbxAplicaImpuestos.Enabled = False
        Me.cbxAplicaRetenciones.Enabled = False
        _utils.LimpiaGrid(Me.dgvArticulos)
        _estoyModificandoArticulo = False
    End Sub

    Private Sub HabilitaCapturaArticulos()
        Me.txtImpuestos.Enabled = True
        Me.txtRenglones.Enabled = True
        Me.txtSubtotal.Enabled = True
        Me.txtRetenciones.Enabled = True
        Me.txtMonto.Enabled = True
        Me.txtTotal.Enabled = True
        ' Subcategories are fetched for the category currently selected in cbCategoria, so
        ' cbCategoria must be set before this runs, as CargaDatosCotizacion does.
        _utils.BindCombobox(Me.cbSubcategoria,
                            _solicitudController.ObtenPosiblesSubcategorias(_idBdp, Glb_Usuario, _utils.ObtenValorCombo(Me.cbCategoria)))
        Me.txtConcepto.Enabled = True
        Me.txtDescripcionConcepto.Enabled = True
        Me.cbBeneficiario.Enabled = True
        Me.txtRfcBeneficiario.Enabled = True
        Me.txtNombreBeneficiario.Enabled = True
        Me.txtNombreBeneficiario.Enabled = True
        Me.txtCantidad.Enabled = True
        Me.txtDescripcionProducto.Enabled = True
        Me.txtImporteArticulo.Enabled = True
        Me.cbxAplicaImpuestos.Enabled = True
        Me.cbxAplicaRetenciones.Enabled = True
        ' Both apply-checkboxes are unchecked on every call, whatever the previous state was.
        Me.cbxAplicaImpuestos.Checked = False
        Me.cbxAplicaRetenciones.Checked = False
        Me.cbSubcategoria.Enabled = True
        _utils.BindCombobox(Me.cbBeneficiario,
                            _solicitudController.ObtenCatalogoBeneficiarios())
    End Sub

    Private Sub BotonesAcciones()
        ' True after CargaDatosCotizacion sets the flag; False after the "-01" branch of the
        ' cbCotizacion handler clears it.
        If _estoyConsultandoDetalle = True Then
            Me.btnGuardarCotizacion.Enabled = True
            Me.btnMarcarCotizacionComoAceptada.Enabled = True
            Me.btnMarcarSolicitudEnviadaChevron.Enabled = True
        Else
            Me.btnGuardarCotizacion.Enabled = False
            Me.btnMarcarCotizacionComoAceptada.Enabled = False
            Me.btnMarcarSolicitudEnviadaChevron.Enabled = False
        End If
    End Sub

    Private Sub PreparaForma()
        ' Binding this combo first provides the quote list that drives the rest of the form.
        _utils.BindCombobox(Me.cbCotizacion,
                            _ordenCompraController.CargaListadoCotizaciones(_idSolicitud, _folioProveedor))

        ' Si se entra por el folio del proveedor, no se permite crear ni cancelar cotizaciones
        If _folioProveedor <> -1 Then
            Me.btnNuevaCotizacion.Visible = False
            Me.btnCancelarCotizacion.Visible = False
        End If

        _utils.BindCombobox(Me.cbCategoria,
                            _solicitudController.ObtenPosiblesCategorias(_idBdp, Glb_Usuario))

        Dim infoSolicitud As Solicitud
        infoSolicitud = _solicitudController.CargaSolicitud(_idSolicitud)
        ' The category is selected by value after cbCategoria has been bound above. The loaded
        ' request is kept in _infoSolicitud for later use.
        Me.cbCategoria.SelectedValue = infoSolicitud.Categoria
        Me.txtSolicitud.Text = _idSolicitud
        ' cbSucursal and its search button stay visible only while the request is in the
        ' AutorizadaPorIxrario state.
        If infoSolicitud.Estado <> EnumEstados.AutorizadaPorIxrario Then
            Me.cbSucursal.Visible = False
            Me.btnBuscarSucursales.Visible = False
        End If
        _infoSolicitud = infoSolicitud

        ' Cancel and ROI start disabled regardless of the request's state.
        Me.btnCancelarCotizacion.Enabled = False
        Me.btnROI.Enabled = False
    End Sub

    Private Sub CargaDatosCotizacion()
        Dim idCotizacion As Int16
        Dim infoSolicitud As Solicitud

        Try
            ' The "-01" value returns before any mode flag changes.
            If _utils.ObtenValorCombo(Me.cbCotizacion).Equals("-01") Then
                Return
            End If

            ' The flags switch to viewing mode before parsing. They therefore stay set even if the
            ' parsed value is below 1 or the parse throws.
            _estoyCreandoDetalle = False
            _estoyConsultandoDetalle = True

            ' A non-numeric value, or one outside the Int16 range such as "40000", throws and is
            ' caught below and shown in a MsgBox. A value of "0" parses to 0 and exits at the next
            ' check.
            idCotizacion = Int16.Parse(_utils.ObtenValorCombo(Me.cbCotizacion))

            If idCotizacion < 1 Then
                Exit Sub
            End If

            ' The lines below and the two Bind methods read the controller's Solicitud,
            ' SolicitudDetalle and GridImpuestos after this call.
            _ordenCompraController.CargaCotizacion(_idSolicitud, idCotizacion)

            infoSolicitud = _ordenCompraController.Solicitud
            Me.txtRfcProveedor.Text = infoSolicitud.IdProveedor
            Me.txtSubtotal.Text = infoSolicitud.MontoTotal
            ' The category is set here, before HabilitaCapturaArticulos, so the subcategory list
            ' matches the loaded quote's category.
            Me.cbCategoria.SelectedValue = infoSolicitud.Categoria
            Me.txtSolicitud.Text = infoSolicitud.IdSolicitud
            _idProveedor = infoSolicitud.IdProveedor
            _tipoProveedor = infoSolicitud.TipoProveedor
            _empresaProveedor = Glb_NombreEmpresa
            _rfcProveedor = infoSolicitud.RfcProveedor
            _nombreProveedor = infoSolicitud.NombreProveedor

            Me.txtRfcProveedor.Text = _rfcProveedor
            Me.txtRfcProveedor.Enabled = False
            Me.txtNombreProveedor.Text = _nombreProveedor
            Me.txtNombreProveedor.Enabled = False

            cbxDolares.Checked = infoSolicitud.FacturaEnDolares
            txtTipoCambio.Text = infoSolicitud.TipoCambio

            ' cbxCotizacion is checked exactly when MotivoSeleccion holds non-whitespace text.
            If (String.IsNullOrWhiteSpace(infoSolicitud.MotivoSeleccion)) Then
                cbxCotizacion.Checked = False
            Else
                cbxCotizacion.Checked = True
            End If

            ' Each disable-then-enable pair clears the previous quote's values before the section
            ' is reopened and its grid rebound.
            DesactivaCapturaArticulos()
            HabilitaCapturaArticulos()
            BindGridDetalle()

            DesactivaSeccionImpuestos()
            HabilitaSeccionImpuestos()
            BindGridImpuestos()

            ' Totals are recalculated only after both grids have been bound.
            RecalculaTotales()

            Me.btnGuardarCotizacion.Enabled = True
        Catch ex As Exception
            ' On failure, the controls keep whatever state the steps completed before the
            ' exception left them in.
            MsgBox("Error al cargar cotización: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Carga cotización)")
        End Try
    End Sub

    Private Sub BindGridDetalle()
        _utils.LimpiaGrid(Me.dgvArticulos)
        Me.dgvArticulos.AllowUserToAddRows = False
        Me.dgvArticulos.MultiSelect = False
        ' With AutoGenerateColumns off, only the designer columns appear, each mapped by property
        ' name. N2 shows two decimals, so 1234.5 displays as 1,234.50 under a culture with comma
        ' grouping.
        Me.dgvArticulos.AutoGenerateColumns = False
        Me.dgvArticulos.Columns("DgvArtRen").DataPropertyName = "Renglon"
        Me.dgvArticulos.Columns("DgvArtDescripcion").DataPropertyName = "Descripcion"
        Me.dgvArticulos.Columns("DgvArtCantidad").DataPropertyName = "Cantidad"
        Me.dgvArticulos.Columns("DgvArtCantidad").DefaultCellStyle.Format = "N2"
        Me.dgvArticulos.Columns("DgvArtImporte").DataPropertyName = "Costo"
        Me.dgvArticulos.Columns("DgvArtImporte").DefaultCellStyle.Format = "N2"
        Me.dgvArticulos.Columns("DgvArtAplicaImp").DataPropertyName = "AplicaImpuestos"
        Me.dgvArticulos.Columns("DgvArtAplicaRet").DataPropertyName = "AplicaRetenciones"
        Me.dgvArticulos.Columns("DgvArtImpuestos").DataPropertyName = "Impuestos"
        Me.dgvArticulos.Columns("DgvArtImpuestos").DefaultCellStyle.Format = "N2"
        Me.dgvArticulos.Columns("DgvArtRetenciones").DataPropertyName = "Retenciones"
        Me.dgvArticulos.Columns("DgvArtRetenciones").DefaultCellStyle.Format = "N2"
        Me.dgvArticulos.Columns("DgvArtSubtotal").DataPropertyName = "CostoNeto"
        Me.dgvArticulos.Columns("DgvArtSubtotal").DefaultCellStyle.Format = "N2"
        Me.dgvArticulos.DataSource = _ordenCompraController.SolicitudDetalle
        Me.dgvArticulos.Enabled = True
    End Sub

    Private Sub BindGridImpuestos()
        _utils.LimpiaGrid(Me.dgvImpuestos)
        Me.dgvImpuestos.AllowUserToAddRows = False
        Me.dgvImpuestos.MultiSelect = False
        Me.dgvImpuestos.AutoGenerateColumns = False
        Me.dgvImpuestos.Columns("DgvImpuestosId").DataPropertyName = "ctaContableImp"
        Me.dgvImpuestos.Columns("DgvImpuestosTipo").DataPropertyName = "tipoImp"
        Me.dgvImpuestos.Columns("DgvImpuestosDescripcion").DataPropertyName = "concepto"
        Me.dgvImpuestos.Columns("DgvImpuestosPorcentaje").DataPropertyName = "pctjeImp"
        ' Enabled is not set here because HabilitaSeccionImpuestos has already enabled the grid.
        Me.dgvImpuestos.DataSource = _ordenCompraController.GridImpuestos
    End Sub

    Private Sub cbCotizacion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbCotizacion.SelectedValueChanged
        If _utils.ObtenValorCombo(Me.cbCotizacion).Equals("-01") Then
            ' Disables all three sections and clears all four mode flags before BotonesAcciones
            ' runs, so the action buttons end up disabled.
            DesactivaDatosGeneralCotizacion()
            DesactivaCapturaArticulos()
            DesactivaSeccionImpuestos()
            _estoyConsultandoDetalle = False
            _estoyCreandoDetalle = False
            _estoyModificandoArticulo = False
            _estoyAnadiendoArticulo = False
            BotonesAcciones()
        Else
            ' CargaDatosCotizacion sets _estoyConsultandoDetalle first, which lets BotonesAcciones
            ' then enable the action buttons.
            CargaDatosCotizacion()
            BotonesAcciones()
        End If
    End Sub

    Private Sub cbxAplicaImpuestos_CheckedChanged(sender As Object, e As EventArgs) Handles cbxAplicaImpuestos.CheckedChanged

    End Sub

    Private Sub cbSucursal_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbSucursal.SelectedValueChanged

    End Sub
End Class
