' Windows form for creating a purchase request and editing its item lines, then moving the request
' through status changes. On load it fills the category filter, sets which controls are usable
' depending on whether a request id exists, and loads the request with its line list bound to the
' grid. Saving either creates the request header after checking category, description and
' salesperson, or stores the whole line list; after a successful save the load handler runs again
' so the form shows the stored state. Three search modals (concepts, beneficiaries, salespeople)
' share the frmModalBusqueda event set, and their handlers leave results in fields that are copied
' into each new line. Status transitions go through frmCambiaEstatus with a dictionary of old and
' new status ids and labels, and PasaCotizacion hands the request off for quotation.
Imports System.Text.RegularExpressions
Imports dorraRio.CatalogoController
Public Class frmSolicitarCompra
    ''' <summary>
    ''' An empty or blank value means the request has not been stored yet; most methods branch on
    ''' String.IsNullOrWhiteSpace of this field. It is set at construction, or after a successful
    ''' creation in BotonGuardarClickeado.
    ''' </summary>
    Private _idSolicitud As String
    Private _idBdp As String
    ''' <summary>
    ''' Nothing until CargaDatosSolicitud loads it or the creation path builds it. Its Detalle list
    ''' is both the grid's data and what GuardaDetalleSolicitud stores. Lines added or removed in
    ''' the form change only this list until the next save.
    ''' </summary>
    Private _solicitud As Solicitud
    Private _utils As UtilsBdp
    Private _solicitudController As SolicitudController
    Private _solicitudDetalleEnModificacion As SolicitudDetalle
    ''' <summary>
    ''' Built in the constructor from whatever _idSolicitud holds at that moment;
    ''' btnJustificacionROI_Click passes the current id to InfoROI explicitly.
    ''' </summary>
    Private _roi As SolicitudItemROIController
    Private _catalogo As CatalogoController

    ''' <summary>
    ''' Set by BeneficiarioAceptar from the selected grid row; _idCliente is also copied into every
    ''' new line and reset by LimpiaParaNuevaOrden.
    ''' </summary>
    Private _rfcCliente As String
    Private _idCliente As String
    Private _nombreCliente As String
    ''' <summary>
    ''' _concepto and _ctaContable are set by ConceptoAceptar and copied into the next line built in
    ''' btnAgregarArticulo_Click.
    ''' </summary>
    Private _concepto As String
    Private _ctaContable As String
    ''' <summary>
    ''' Recreated on each BindGrid; the add and delete handlers call ResetBindings on it so the grid
    ''' follows the in-memory line list.
    ''' </summary>
    Private _bind As BindingSource

    ''' <summary>
    ''' Raised only from btnCotizaciones_Click, after the status and permission checks pass; the
    ''' containing screen handles it.
    ''' </summary>
    Public Event PasaCotizacion(idBdp As String, idSolicitud As String)

    ''' <summary>
    ''' Constructor for an existing request. It chains to the one-argument constructor first, so
    ''' every field starts at its default, then replaces the empty id so Load takes the edit path.
    ''' </summary>
    Public Sub New(idSolicitud As String, idBdp As String)
        Me.New(idBdp)
        _idSolicitud = idSolicitud
    End Sub

    ''' <summary>
    ''' Constructor for a new request: the id starts empty, so Load shows the creation layout.
    ''' </summary>
    Public Sub New(idBdp As String)
        InitializeComponent()
        _idBdp = idBdp
        _idSolicitud = String.Empty
        _solicitud = Nothing
        _solicitudController = New SolicitudController()
        _utils = New UtilsBdp()
        _idCliente = String.Empty
        _solicitudDetalleEnModificacion = Nothing
        _catalogo = New CatalogoController
        _roi = New SolicitudItemROIController(_idSolicitud, 0)
    End Sub

    ''' <summary>
    ''' Step order matters: categories are bound before CargaDatosSolicitud sets
    ''' cbCategoria.SelectedValue, and the beneficiary combo is bound in ConfiguraFormas. Other
    ''' methods also call this handler with Nothing arguments as a full refresh. An exception in any
    ''' step skips the later steps and shows one message.
    ''' </summary>
    Private Sub frmSolicitarCompra_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            CargaFiltros()
            ConfiguraFormas()
            CargaDatosSolicitud()
            ConfiguraAcordeAPermisos()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Carga detalle solicitud)")
        End Try
    End Sub

    Private Sub CargaFiltros()
        ' Only the categories the controller returns for this BDP and the global user are offered.
        _utils.BindCombobox(cbCategoria, _solicitudController.ObtenPosiblesCategorias(_idBdp, Glb_Usuario))
    End Sub

    ''' <summary>
    ''' With no id, it shows the creation label and the current date and disables adding lines,
    ''' because lines need a stored request. Otherwise it loads the request, copies its header into
    ''' the controls and binds its lines.
    ''' </summary>
    Private Sub CargaDatosSolicitud()
        ' The date is always read-only; for a new request the shown value is only a preview, since
        ' the stored time is taken again at save.
        dtFechaSolicitud.Enabled = False
        If String.IsNullOrWhiteSpace(_idSolicitud) Then
            lblNoSolicitud.Text = "Creando Solicitud"
            dtFechaSolicitud.Value = DateTime.Now
            btnAgregarArticulo.Enabled = False
            Return
        End If

        _solicitud = _solicitudController.CargaSolicitud(_idSolicitud)
        ' The subcategory list depends on the stored category, so it is bound here and not in
        ' CargaFiltros.
        _utils.BindCombobox(cbSubcategoria, _solicitudController.ObtenPosiblesSubcategorias(_idBdp, Glb_Usuario, _solicitud.Categoria))
        btnAgregarArticulo.Enabled = True

        cbCategoria.SelectedValue = _solicitud.Categoria
        txtDescSolicitud.Text = _solicitud.Observaciones
        dtFechaSolicitud.Value = _solicitud.FechaHoraCreacion
        txtIdVendedor.Text = _solicitud.IdVendedor
        ' Setting txtIdVendedor above raises txtIdVendedor_TextChanged, which looks up the name.
        ' Setting the checkbox raises CheckedChanged only when the value changes, and a True value
        ' then clears and disables both salesperson boxes.
        cbxNoSolicitaVendedor.Checked = _solicitud.NoAplicaVendedor

        lblNoSolicitud.Text = "Solicitud: " & _solicitud.IdSolicitud

        BindGrid()
    End Sub

    ''' <summary>
    ''' Maps the grid's fixed columns to SolicitudDetalle property names. DataSource is set to
    ''' Nothing first so the grid drops its previous binding before the new BindingSource is
    ''' attached.
    ''' </summary>
    Private Sub BindGrid()
        _utils.ConfiguraGrid(dgvOrdenCompra)
        dgvOrdenCompra.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgvOrdenCompra.DataSource = Nothing
        _bind = New BindingSource
        ' The binding source wraps the same list object the request holds, so AnadeDetalle changes
        ' appear after ResetBindings without rebinding.
        _bind.DataSource = _solicitud.Detalle
        dgvOrdenCompra.Columns("DgvIdSolicitud").DataPropertyName = "IdSolicitud"
        dgvOrdenCompra.Columns("DgvRenglon").DataPropertyName = "Renglon"
        dgvOrdenCompra.Columns("DgvConcepto").DataPropertyName = "Concepto"
        dgvOrdenCompra.Columns("DgvCantidad").DataPropertyName = "Cantidad"
        dgvOrdenCompra.Columns("DgvCliente").DataPropertyName = "DescripcionCliente"
        dgvOrdenCompra.Columns("DgvDescripcion").DataPropertyName = "Descripcion"
        dgvOrdenCompra.Enabled = True
        dgvOrdenCompra.DataSource = _bind
    End Sub

    ''' <summary>
    ''' For a new request only the header fields stay usable and every line field is cleared and
    ''' disabled. For an existing request the header is locked and the line fields are opened.
    ''' </summary>
    Private Sub ConfiguraFormas()
        If String.IsNullOrWhiteSpace(_idSolicitud) Then
            txtDescSolicitud.Text = String.Empty
            _utils.LimpiaDesactivaCombobox(cbSubcategoria)
            _utils.LimpiaDesactivaTextbox(txtConcepto)
            _utils.LimpiaDesactivaTextbox(txtDescripcionConcepto)
            _utils.LimpiaDesactivaTextbox(txtCantidad)
            _utils.LimpiaDesactivaTextbox(txtDescripcion)
            _utils.LimpiaDesactivaCombobox(cbBeneficiario)
            _utils.LimpiaDesactivaTextbox(txtRfcCliente)
            _utils.LimpiaDesactivaTextbox(txtNombreCliente)
            _utils.LimpiaGrid(dgvOrdenCompra)

            btnBuscarBeneficiario.Enabled = False
            btnBuscarConcepto.Enabled = False
            _utils.LimpiaGrid(dgvOrdenCompra)
            Return
        End If

        ' The header is written only on the creation path of BotonGuardarClickeado, so category
        ' and description cannot be changed after creation.
        cbCategoria.Enabled = False
        txtDescSolicitud.Enabled = False

        btnBuscarBeneficiario.Enabled = True
        btnBuscarConcepto.Enabled = True
        cbSubcategoria.Enabled = True

        cbBeneficiario.Enabled = True
        txtCantidad.Enabled = True
        txtDescripcion.Enabled = True

        ' The salesperson is also part of the header, so it is locked once the request exists.
        txtVendedor.Enabled = False
        txtIdVendedor.Enabled = False
        btnBuscarVendedor.Enabled = False

        _utils.BindCombobox(cbBeneficiario, _solicitudController.ObtenCatalogoBeneficiarios())

        ' Called directly with Nothing arguments to apply the enabling rules for whatever value
        ' the newly bound combo holds; the handler does not read its arguments.
        cbBeneficiario_SelectedValueChanged(Nothing, Nothing)
    End Sub

    Private Sub ConfiguraAcordeAPermisos()
    End Sub

    ''' <summary>True when the request, or its lines, were saved.</summary>
    Public Function BotonGuardarClickeado() As Boolean
        ' Two paths: with no id the header is validated and created; with an id the current line
        ' list is stored.
        If String.IsNullOrWhiteSpace(_idSolicitud) Then
            'Solicitud nueva
            Dim categoria As String = _utils.ObtenValorCombo(cbCategoria)
            ' The text is uppercased before validation so the pattern only has to allow A-Z. It is
            ' written back to the box so the user sees the stored form.
            Dim observacion As String = UCase(_utils.ObtenValorTextbox(txtDescSolicitud))
            Dim vendedor As String = _utils.ObtenValorTextbox(txtVendedor)

            txtDescSolicitud.Text = observacion

            ' "-01" is the combo value these checks treat as no selection.
            If categoria.Equals("-01") Then
                MsgBox("Es necesario que seleccione una categoría", MsgBoxStyle.Exclamation, "Error (Captura solicitud)")
                Return False
            End If

            ' The + quantifier already rejects an empty string, and the length check caps the text
            ' at 500 characters. Example: "compra de papel-2" becomes "COMPRA DE PAPEL-2" and
            ' passes; "PAPEL, TINTA" fails on the comma; accented letters such as Í fail because
            ' they are outside A-Z.
            Dim patternObserva As String = "^[0-9A-Z \-]+$"
            If Not Regex.IsMatch(observacion, patternObserva) OrElse observacion.Length > 500 OrElse observacion.Length < 1 Then
                MsgBox("La descripción de la solicitud solo acepta letras, números, espacios y guión(-) No debe exceder 500 caracteres", MsgBoxStyle.Exclamation, "Error (Captura solicitud)")
                Return False
            End If

            ' This checks the resolved name in txtVendedor, which txtIdVendedor_TextChanged fills
            ' from the catalog, and the id. An id that resolves to no name, or a name typed without
            ' an id, counts as no salesperson.
            If (String.IsNullOrWhiteSpace(vendedor) OrElse String.IsNullOrWhiteSpace(_utils.ObtenValorTextbox(txtIdVendedor))) AndAlso cbxNoSolicitaVendedor.Checked = False Then
                MsgBox("Es necesario especificar el vendedor que solicitó este gasto, o active el checkbox indicando que dicho campo no aplica", MsgBoxStyle.Exclamation, "Error (Captura solicitud)")
                Return False
            End If

            ' A fresh header object is built with an empty id. The success message and the next
            ' step read the new id back from this same object after GuardaSolicitud returns.
            _solicitud = New Solicitud
            _solicitud.Observaciones = observacion
            _solicitud.FechaHoraCreacion = DateTime.Now
            _solicitud.Categoria = categoria
            _solicitud.Subcategoria = ""
            _solicitud.IdSolicitud = ""
            _solicitud.IdVendedor = _utils.ObtenValorTextbox(txtIdVendedor)
            _solicitud.NoAplicaVendedor = cbxNoSolicitaVendedor.Checked

            Try
                ' A False result without an exception shows no message here and falls through to
                ' the final Return False.
                If _solicitudController.GuardaSolicitud(_solicitud, Glb_Usuario) Then
                    MsgBox("Solicitud creada exitosamente con el ID: " & _solicitud.IdSolicitud, MsgBoxStyle.Information, "Éxito (Captura solicitud)")
                    _idSolicitud = _solicitud.IdSolicitud
                    ' Rerunning Load with _idSolicitud now set takes the edit path: the request is
                    ' reloaded from storage and the line fields are unlocked.
                    frmSolicitarCompra_Load(Nothing, Nothing)
                    Return True
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Captura solicitud)")
            End Try
        Else
            'Nuevo detalle
            If Not _solicitud.UsuarioPuedeModificar Then
                MsgBox("No es posible realizar la operación. Esta solicitud ya no está abierta a ser modificada por el usuario", MsgBoxStyle.Exclamation, "Error (Modifica solicitud)")
                Return False
            End If

            Try
                If _solicitudController.GuardaDetalleSolicitud(_solicitud, Glb_Usuario) Then
                    MsgBox("Solicitud " & _solicitud.IdSolicitud & " actualizada exitosamente", MsgBoxStyle.Information, "Éxito (Captura solicitud)")
                    frmSolicitarCompra_Load(Nothing, Nothing)
                    Return True
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Captura solicitud)")
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' Checks run in order: a stored id, at least one line, a successful save, the ROI check, and
    ''' only then the status dialog. Each failed check returns with a message.
    ''' </summary>
    Public Sub EnviarACotizacion()
        Try
            If String.IsNullOrWhiteSpace(_idSolicitud) Then
                MsgBox("No hay ninguna solicitud activa. No es posible realizar esta operación", MsgBoxStyle.Exclamation, "Error (Enviar a cotización")
                Return
            End If

            ' This checks the in-memory list, so lines added but not yet saved count here; the
            ' save below stores them.
            If _solicitud.Detalle Is Nothing OrElse _solicitud.Detalle.Count = 0 Then
                MsgBox("La solicitud no tiene ningún artículo. No es posible realizar esta operación", MsgBoxStyle.Exclamation, "Error (Enviar a cotización")
                Return
            End If

            MsgBox("Se guardarán los últimos cambios antes de continuar", MsgBoxStyle.Information, "Enviar a cotización")
            ' This saves the current line list before the ROI check and the status dialog. It
            ' reports its own outcome by message box; a failed save stops the send.
            If Not BotonGuardarClickeado() Then Return

            ' If ROI is required and missing, the send stops before its status is changed.
            If Not _solicitudController.VerificaROINecesarioCapturado(_idSolicitud) Then
                MsgBox($"Es necesario que ingrese una justificación ROI, debido a que existen artículos de instalación de equipo", MsgBoxStyle.Exclamation, "Error (Enviar a cotización)")
                Return
            End If


            ' frmCambiaEstatus reads these keys. The previous status id is parsed from the
            ' request's Estado text, and the labels are fixed for the transition from user
            ' modification to quotation.
            Dim datosObjeto As New Dictionary(Of String, Object)
            datosObjeto.Add("IdSolicitud", _idSolicitud)
            datosObjeto.Add("IdEstatusAnterior", Integer.Parse(_solicitud.Estado))
            datosObjeto.Add("IdEstatusNuevo", CInt(EnumEstados.EnCotizacion))
            datosObjeto.Add("RequiereAutorizacion", False)
            datosObjeto.Add("TextoBoton", "Enviar a cotización")
            datosObjeto.Add("EstatusAnterior", "En modificación por usuario")
            datosObjeto.Add("EstatusNuevo", "Cotización")
            Dim cambiaEstatus As New frmCambiaEstatus(datosObjeto)
            ' Recargar refreshes the form only when the dialog reports a successful change;
            ' ShowDialog blocks until the dialog closes.
            AddHandler cambiaEstatus.ModificacionExitosa, AddressOf Recargar

            cambiaEstatus.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Enviar a cotización)")
        End Try
    End Sub

    Private Sub Recargar()
        frmSolicitarCompra_Load(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The controller receives the id, the current year as text and the user, and fills mensaje by
    ''' reference. That text is shown in both outcomes; only the icon depends on the Boolean result.
    ''' </summary>
    Public Sub CancelarSolicitud()
        Dim mensaje As String = String.Empty
        Dim alerta As MsgBoxStyle = MsgBoxStyle.OkOnly

        Try
            If String.IsNullOrWhiteSpace(_idSolicitud) Then
                MsgBox("No hay ninguna solicitud activa. No es posible realizar esta operación", MsgBoxStyle.Exclamation, "Error (Cancelar solicitud)")
                Return
            End If

            Dim resp As MsgBoxResult = MsgBox("Está a punto de cancelar la solicitud. Al hacer esto, no se podrá editarla ni recuperarla. ¿Desea continuar?", MsgBoxStyle.YesNo, "Cancela solicitud")
            If resp = MsgBoxResult.No Then Return

            ' Example: a True result gives an Information icon, False gives Exclamation. IIf
            ' returns Object, which is converted back to MsgBoxStyle on assignment.
            alerta = IIf(_solicitudController.SolicitudCancela(_idSolicitud,
                                                               Date.Today.Year.ToString,
                                                               Glb_Usuario,
                                                               mensaje), MsgBoxStyle.Information, MsgBoxStyle.Exclamation)

            MsgBox(mensaje, alerta, "Cancelar solicitud")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Cancelar solicitud)")
        End Try
    End Sub

    ''' <summary>
    ''' Validates the line inputs and appends a SolicitudDetalle to the in-memory request. Nothing
    ''' is stored until BotonGuardarClickeado runs.
    ''' </summary>
    Private Sub btnAgregarArticulo_Click(sender As Object, e As EventArgs) Handles btnAgregarArticulo.Click
        Try
            Dim subcategoria As String = _utils.ObtenValorCombo(cbSubcategoria)
            Dim concepto As String = _utils.ObtenValorTextbox(txtConcepto)
            Dim descConcepto As String = _utils.ObtenValorTextbox(txtDescripcionConcepto)
            Dim cantidad As String = _utils.ObtenValorTextbox(txtCantidad)
            ' Description, RFC and name are uppercased and written back, so the A-Z patterns below
            ' apply to what the user sees.
            Dim descripcion As String = _utils.ObtenValorTextbox(txtDescripcion).ToUpper
            Dim beneficiario As String = _utils.ObtenValorCombo(cbBeneficiario)
            Dim rfcCliente As String = _utils.ObtenValorTextbox(txtRfcCliente).ToUpper
            Dim nombreCliente As String = _utils.ObtenValorTextbox(txtNombreCliente).ToUpper

            txtDescripcion.Text = descripcion
            txtRfcCliente.Text = rfcCliente
            txtNombreCliente.Text = nombreCliente

            If String.IsNullOrWhiteSpace(concepto) Then
                MsgBox("Es necesario que especifique el concepto", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                Return
            End If

            If String.IsNullOrWhiteSpace(descConcepto) Then
                MsgBox("El concepto ingresado no es váldo", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                Return
            End If

            Dim intCantidad As Integer = -1
            ' TryParse rejects text such as "2.5" or "abc"; the parsed value is used only for this
            ' check.
            If Not Integer.TryParse(cantidad, intCantidad) Then
                MsgBox("El campo cantidad solo acepta números", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                Return
            End If

            If cantidad < 1 Then
                MsgBox("El campo cantidad debe ser mayor o igual a 1", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                Return
            End If

            ' Example: "CABLE UTP-5E" passes, while "CABLE 5/8" fails on the slash. An empty
            ' description fails because of the + quantifier.
            Dim patternDesc As String = "^[A-Z0-9 \-]+$"
            If Not Regex.IsMatch(descripcion, patternDesc) OrElse descripcion.Length > 400 Then
                MsgBox("La descripción del pedido no debe de exceder de 400 caracteres, y solo permite letras, números, espacio y guión(-)", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                Return
            End If

            If beneficiario.Equals("-01") Then
                MsgBox("Es necesario que especifique un beneficiario", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                Return
            End If

            ' For CLIENTE both boxes are disabled and filled only by the beneficiary search, so
            ' empty boxes mean no client was picked.
            If beneficiario.Equals("CLIENTE") Then
                If String.IsNullOrWhiteSpace(rfcCliente) OrElse String.IsNullOrWhiteSpace(nombreCliente) Then
                    MsgBox("Es necesario que especifique un beneficiario", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                    Return
                End If
            End If

            ' For OTRO the RFC is optional but, if given, must be 3-4 letters, 6 digits and 3
            ' letters or digits. Example: "ABC010203XY1" (12 characters) and "ABCD010203XY1" (13)
            ' pass, while "AB010203XY1" fails.
            If beneficiario.Equals("OTRO") Then
                Dim patternRfc As String = "^[A-Z]{3,4}[0-9]{6}[A-Z0-9]{3}$"
                If Not String.IsNullOrWhiteSpace(rfcCliente) Then
                    If Not Regex.IsMatch(rfcCliente, patternRfc) Then
                        MsgBox("El RFC ingresado no esta bien formado", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                        Return
                    End If
                End If

                ' The name is required and must be 1-400 characters of letters, digits, spaces and
                ' hyphens.
                Dim patternBenefiario As String = "^([A-Z0-9 \-]{1,400})$"
                If String.IsNullOrWhiteSpace(nombreCliente) OrElse Not Regex.IsMatch(nombreCliente, patternBenefiario) Then
                    MsgBox("El nombre del cliente no debe de exceder de 400 caracteres, y solo permite letras, números, espacio y guión(-)", MsgBoxStyle.OkOnly, "Error (Detalle solicitud)")
                    Return
                End If

            End If

            Dim detalle As New SolicitudDetalle
            detalle.IdSolicitud = _solicitud.IdSolicitud
            detalle.IdSubcategoria = subcategoria
            detalle.Concepto = concepto
            detalle.Cantidad = cantidad
            detalle.Descripcion = descripcion
            ' CLIENTE sets the client flag; any other value that passed the checks above sets the
            ' custom-beneficiary flag instead, so exactly one of the two is True.
            detalle.EsBeneficiarioCliente = beneficiario.Equals("CLIENTE")
            detalle.EsBeneficiarioPersonalizado = Not detalle.EsBeneficiarioCliente
            ' Holds the id from the last accepted client search, or the value LimpiaParaNuevaOrden
            ' left behind.
            detalle.IdCliente = _idCliente
            detalle.RfcCliente = rfcCliente
            detalle.DescripcionCliente = nombreCliente
            detalle.Concepto = _concepto
            detalle.CtaContableConcepto = _ctaContable
            ' Only the in-memory list changes here; the grid shows it after ResetBindings below.
            _solicitud.AnadeDetalle(detalle)
            _solicitudDetalleEnModificacion = Nothing

            ' The inputs are cleared first so the next line starts empty, then the grid refreshes
            ' from the updated list.
            LimpiaParaNuevaOrden()
            _bind.ResetBindings(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Agregar artículo)")
        End Try
    End Sub

    ''' <summary>
    ''' Quotations can be created only while the request is in the EnCotizacion status and the user
    ''' holds the CREAR_COTIZACIONES permission.
    ''' </summary>
    Private Sub btnCotizaciones_Click(sender As Object, e As EventArgs) Handles btnCotizaciones.Click
        Try
            If _solicitud Is Nothing OrElse _solicitud.Estado <> EnumEstados.EnCotizacion Then
                MsgBox("No es posible crear cotizaciones para esta solicitud", MsgBoxStyle.Exclamation, "Error (Crear cotizacion)")
                Return
            End If
            If Not Conexiones.ChecaPermisoDeUsuario(Glb_Usuario, "CREAR_COTIZACIONES") Then
                MsgBox($"El usuario {Glb_Usuario} no tiene permiso para crear cotizaciones", MsgBoxStyle.Exclamation, "Error (Crear cotizacion)")
                Return
            End If

            RaiseEvent PasaCotizacion(_solicitud.IdBdp, _solicitud.IdSolicitud)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Crear cotización)")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the line inputs. Setting cbBeneficiario to "-01" raises SelectedValueChanged, which
    ''' clears and disables the client boxes. _ctaContable is not reset here and is overwritten on
    ''' the next concept selection.
    ''' </summary>
    Private Sub LimpiaParaNuevaOrden()
        cbSubcategoria.SelectedValue = "-01"
        txtConcepto.Text = String.Empty
        txtDescripcionConcepto.Text = String.Empty
        txtCantidad.Text = String.Empty
        txtDescripcion.Text = String.Empty
        cbBeneficiario.SelectedValue = "-01"
        _idCliente = -1
        _concepto = String.Empty
    End Sub

    ''' <summary>
    ''' Hides the buttons that change lines. The delete column is hidden only when the grid has rows
    ''' when this runs.
    ''' </summary>
    Public Sub DesactivaAcciones()
        btnAgregarArticulo.Visible = False
        btnBuscarBeneficiario.Visible = False
        btnBuscarConcepto.Visible = False

        ' The grid check guards the column lookup; with no rows the delete column stays as the
        ' designer set it.
        If dgvOrdenCompra IsNot Nothing AndAlso dgvOrdenCompra.Rows.Count > 0 Then
            dgvOrdenCompra.Columns("DgvEliminar").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Moves a request from waiting for authorization to quotation. No Recargar handler is
    ''' attached, so the form is not refreshed after the dialog.
    ''' </summary>
    Public Sub EnviarDireccionACotizacion()
        If String.IsNullOrWhiteSpace(_idSolicitud) Then
            _utils.MuestraMensajeAdvertencia(
                "Error: Esta solicitud todavía no está registrada en la BD",
                "Error (Autoriza solicitud)")
            Return
        End If

        Dim datosObjeto As New Dictionary(Of String, Object)
        datosObjeto.Add("IdSolicitud", _idSolicitud)
        datosObjeto.Add("IdEstatusAnterior", Integer.Parse(_solicitud.Estado))
        datosObjeto.Add("IdEstatusNuevo", CInt(EnumEstados.EnCotizacion))
        datosObjeto.Add("RequiereAutorizacion", False)
        datosObjeto.Add("TextoBoton", "Enviar a cotización")
        datosObjeto.Add("EstatusAnterior", "En espera de autorización")
        datosObjeto.Add("EstatusNuevo", "Cotización")
        Dim cambiaEstatus As New frmCambiaEstatus(datosObjeto)

        cambiaEstatus.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends a request waiting for authorization back to user modification, through the same dialog
    ''' and dictionary keys as the other transitions.
    ''' </summary>
    Public Sub DireccionRegresaAUsuario()
        If String.IsNullOrWhiteSpace(_idSolicitud) Then
            _utils.MuestraMensajeAdvertencia(
                "Error: Esta solicitud todavía no está registrada en la BD",
                "Error (Rechaza solicitud)")
            Return
        End If

        Dim datosObjeto As New Dictionary(Of String, Object)
        datosObjeto.Add("IdSolicitud", _idSolicitud)
        datosObjeto.Add("IdEstatusAnterior", Integer.Parse(_solicitud.Estado))
        datosObjeto.Add("IdEstatusNuevo", CInt(EnumEstados.EnModificacionUsuario))
        datosObjeto.Add("RequiereAutorizacion", False)
        datosObjeto.Add("TextoBoton", "Regresar a usuario")
        datosObjeto.Add("EstatusAnterior", "En espera de autorización")
        datosObjeto.Add("EstatusNuevo", "En modificación por usuario")
        Dim cambiaEstatus As New frmCambiaEstatus(datosObjeto)

        cambiaEstatus.ShowDialog()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then opens the status dialog to set CanceladaPorDireccion.
    ''' </summary>
    Public Sub DireccionCancela()
        Dim resp As MsgBoxResult = MsgBox("Está a punto de cancelar esta solicitud. Ya no será posible deshacer esta acción. ¿Está seguro de que desea continuar?", MsgBoxStyle.YesNo, "Cancelar solicitud")
        If resp = MsgBoxResult.No Then Return

        Dim datosObjeto As New Dictionary(Of String, Object)
        datosObjeto.Add("IdSolicitud", _idSolicitud)
        datosObjeto.Add("IdEstatusAnterior", Integer.Parse(_solicitud.Estado))
        datosObjeto.Add("IdEstatusNuevo", CInt(EnumEstados.CanceladaPorDireccion))
        datosObjeto.Add("RequiereAutorizacion", False)
        datosObjeto.Add("TextoBoton", "Eliminar solicitud")
        datosObjeto.Add("EstatusAnterior", "En espera de autorización")
        datosObjeto.Add("EstatusNuevo", "Cancelada por dirección")
        Dim cambiaEstatus As New frmCambiaEstatus(datosObjeto)

        cambiaEstatus.ShowDialog()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then opens the status dialog to set SolicitudRetiradaDelProceso.
    ''' </summary>
    Public Sub RetiraSolicitudProcesoBdp()
        Dim resp As MsgBoxResult = MsgBox("Está a punto de retirar esta solicitud del proceso de BDP. Ya no será posible deshacer esta acción. ¿Está seguro de que desea continuar?", MsgBoxStyle.YesNo, "Retirar solicitud proceso BDP")
        If resp = MsgBoxResult.No Then Return

        Dim datosObjeto As New Dictionary(Of String, Object)
        datosObjeto.Add("IdSolicitud", _idSolicitud)
        datosObjeto.Add("IdEstatusAnterior", Integer.Parse(_solicitud.Estado))
        datosObjeto.Add("IdEstatusNuevo", CInt(EnumEstados.SolicitudRetiradaDelProceso))
        datosObjeto.Add("RequiereAutorizacion", False)
        datosObjeto.Add("TextoBoton", "Retirar solicitud del proceso de BDP")
        datosObjeto.Add("EstatusAnterior", "En espera de autorización")
        datosObjeto.Add("EstatusNuevo", "Solicitud retirada del proceso de BDP")
        Dim cambiaEstatus As New frmCambiaEstatus(datosObjeto)

        cambiaEstatus.ShowDialog()
    End Sub

    ''' <summary>
    ''' Six concept handlers are attached to a new modal; ConceptoCerrar detaches the same set.
    ''' </summary>
    Private Sub btnBuscarConcepto_Click(sender As Object, e As EventArgs) Handles btnBuscarConcepto.Click
        Dim busquedaModal As New frmModalBusqueda

        AddHandler busquedaModal.ModalCargado, AddressOf ConceptoPersonalizaBusqueda
        AddHandler busquedaModal.Buscar, AddressOf ConceptoBuscar
        AddHandler busquedaModal.ElementoSeleccionado, AddressOf ConceptoElementoSeleccionado
        AddHandler busquedaModal.Aceptar, AddressOf ConceptoAceptar
        AddHandler busquedaModal.Cancelar, AddressOf ConceptoCancelar
        AddHandler busquedaModal.Cerrar, AddressOf ConceptoCerrar

        busquedaModal.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the modal grid with the column names the later handlers read (DgvConcepto,
    ''' DgvIdSubcategoria, DgvCtaContable). Each DataPropertyName matches a column of the concept
    ''' catalogue table.
    ''' </summary>
    Private Sub ConceptoPersonalizaBusqueda(ByRef lblPrincipal As Label,
                                            ByRef grid As DataGridView,
                                            ByRef lblSugerenciaBusqueda As Label,
                                            ByRef txtSugerenciaBusqueda As TextBox,
                                            ByRef lblRegistro As Label)
        lblPrincipal.Text = "Búsqueda de conceptos"
        _utils.LimpiaGrid(grid)

        If grid.Columns IsNot Nothing Then
            grid.Columns.Clear()
        End If
        _utils.ConfiguraGrid(grid)

        grid.Columns.Add("DgvConcepto", "Concepto")
        grid.Columns("DgvConcepto").DataPropertyName = "concepto"
        grid.Columns.Add("DgvIdCategoria", "IdCategoria")
        grid.Columns("DgvIdCategoria").DataPropertyName = "idCategoria"
        grid.Columns.Add("DgvNombreCategoria", "NombreCategoria")
        grid.Columns("DgvNombreCategoria").DataPropertyName = "nombreCategoria"
        grid.Columns.Add("DgvIdSubcategoria", "IdSubcategoria")
        grid.Columns("DgvIdSubcategoria").DataPropertyName = "idSubcategoria"
        grid.Columns.Add("DgvNombreSubcategoria", "NombreSubcategoria")
        grid.Columns("DgvNombreSubcategoria").DataPropertyName = "nombreSubcategoria"
        grid.Columns.Add("DgvCtaContable", "Cta.Contable")
        grid.Columns("DgvCtaContable").DataPropertyName = "cuentaContable"

        ' Every column is made read-only so the results cannot be edited in the modal.
        For i As Integer = 0 To grid.Columns.Count - 1
            grid.Columns(i).ReadOnly = True
        Next i

        grid.Enabled = True

        lblSugerenciaBusqueda.Text = "Concepto"
        lblRegistro.Text = "Registro seleccionado"
    End Sub

    ''' <summary>
    ''' The search is limited by the form's current category and subcategory combos plus a
    ''' suggestion of at most 100 characters.
    ''' </summary>
    Private Sub ConceptoBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        Try
            If _utils.ObtenValorTextbox(txtSugerenciaBusqueda).Length > 100 Then
                MsgBox("La longitud del campo de sugerencia no puede ser superior a los 100 caracteres", MsgBoxStyle.Exclamation, "Error (Búsqueda concepto)")
                Return
            End If

            Dim categoria As String = _utils.ObtenValorCombo(cbCategoria)
            Dim subcategoria As String = _utils.ObtenValorCombo(cbSubcategoria)
            Dim sugerencia As String = _utils.ObtenValorTextbox(txtSugerenciaBusqueda)
            grid.DataSource = _solicitudController.CargaCatalogoConceptos(_idBdp, categoria, subcategoria, sugerencia)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Carga conceptos de gasto)")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the concept of the first selected row in the modal's record box.
    ''' </summary>
    Private Sub ConceptoElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        If grid.SelectedRows.Count > 0 Then
            txtRegistro.Text = grid.SelectedRows(0).Cells("DgvConcepto").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' If the chosen concept belongs to another subcategory, the form's combo is switched to match.
    ''' The concept and account are kept in fields and copied into the next line.
    ''' </summary>
    Private Sub ConceptoAceptar(ByRef grid As DataGridView)
        If grid.SelectedRows.Count > 0 Then
            Dim subcategoria = grid.SelectedRows(0).Cells("DgvIdSubcategoria").Value.ToString
            If Not subcategoria.Equals(_utils.ObtenValorCombo(cbSubcategoria)) Then
                cbSubcategoria.SelectedValue = subcategoria
            End If

            _concepto = grid.SelectedRows(0).Cells("DgvConcepto").Value.ToString
            _ctaContable = grid.SelectedRows(0).Cells("DgvCtaContable").Value.ToString
            txtConcepto.Text = _ctaContable
            txtDescripcionConcepto.Text = _concepto
        Else
            MsgBox("No se seleccionó ningún concepto", MsgBoxStyle.Information, "Búsqueda concepto")
        End If
    End Sub

    ''' <summary>
    ''' Closes the modal; the handlers are detached in ConceptoCerrar.
    ''' </summary>
    Private Sub ConceptoCancelar(ByRef sender As Object)
        CType(sender, Form).Close()
    End Sub

    ''' <summary>
    ''' Removes the same handlers btnBuscarConcepto_Click attached, so the modal holds no references
    ''' to this form's methods.
    ''' </summary>
    Private Sub ConceptoCerrar(ByRef sender As Object)
        Dim modal As frmModalBusqueda = CType(sender, frmModalBusqueda)
        RemoveHandler modal.ModalCargado, AddressOf ConceptoPersonalizaBusqueda
        RemoveHandler modal.Buscar, AddressOf ConceptoBuscar
        RemoveHandler modal.ElementoSeleccionado, AddressOf ConceptoElementoSeleccionado
        RemoveHandler modal.Aceptar, AddressOf ConceptoAceptar
        RemoveHandler modal.Cancelar, AddressOf ConceptoCancelar
        RemoveHandler modal.Cerrar, AddressOf ConceptoCerrar
    End Sub

    ''' <summary>
    ''' Same modal, with beneficiary handlers; BeneficiarioCerrar detaches them.
    ''' </summary>
    Private Sub btnBuscarBeneficiario_Click(sender As Object, e As EventArgs) Handles btnBuscarBeneficiario.Click
        Dim busquedaModal As New frmModalBusqueda

        AddHandler busquedaModal.ModalCargado, AddressOf BeneficiarioPersonalizaBusqueda
        AddHandler busquedaModal.Buscar, AddressOf BeneficiarioBuscar
        AddHandler busquedaModal.ElementoSeleccionado, AddressOf BeneficiarioElementoSeleccionado
        AddHandler busquedaModal.Aceptar, AddressOf BeneficiarioAceptar
        AddHandler busquedaModal.Cancelar, AddressOf BeneficiarioCancelar
        AddHandler busquedaModal.Cerrar, AddressOf BeneficiarioCerrar

        busquedaModal.ShowDialog()
    End Sub

    Private Sub BeneficiarioCerrar(ByRef sender As Object)
        Dim modal As frmModalBusqueda = CType(sender, frmModalBusqueda)
        RemoveHandler modal.ModalCargado, AddressOf BeneficiarioPersonalizaBusqueda
        RemoveHandler modal.Buscar, AddressOf BeneficiarioBuscar
        RemoveHandler modal.ElementoSeleccionado, AddressOf BeneficiarioElementoSeleccionado
        RemoveHandler modal.Aceptar, AddressOf BeneficiarioAceptar
        RemoveHandler modal.Cancelar, AddressOf BeneficiarioCancelar
        RemoveHandler modal.Cerrar, AddressOf BeneficiarioCerrar
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with the DgvIdCliente, DgvRfc and DgvNombre columns that
    ''' BeneficiarioElementoSeleccionado and BeneficiarioAceptar read.
    ''' </summary>
    Private Sub BeneficiarioPersonalizaBusqueda(ByRef lblPrincipal As Label,
                                                ByRef grid As DataGridView,
                                                ByRef lblSugerenciaBusqueda As Label,
                                                ByRef txtSugerenciaBusqueda As TextBox,
                                                ByRef lblRegistro As Label)

        lblPrincipal.Text = "Búsqueda de clientes"

        _utils.LimpiaGrid(grid)
        grid.DataSource = Nothing

        If grid.Columns IsNot Nothing Then
            grid.Columns.Clear()
        End If
        _utils.ConfiguraGrid(grid)

        grid.Columns.Add("DgvIdCliente", "Id Cli")
        grid.Columns("DgvIdCliente").DataPropertyName = "id_cliente"
        grid.Columns.Add("DgvTipo", "Tipo")
        grid.Columns("DgvTipo").DataPropertyName = "cliente"
        grid.Columns.Add("DgvRfc", "Rfc")
        grid.Columns("DgvRfc").DataPropertyName = "rfc"
        grid.Columns.Add("DgvNombre", "Nombre")
        grid.Columns("DgvNombre").DataPropertyName = "nombre"

        For i As Integer = 0 To grid.Columns.Count - 1
            grid.Columns(i).ReadOnly = True
        Next i

        grid.Enabled = True

        lblSugerenciaBusqueda.Text = "RFC/Nombre/Razón social"
        txtSugerenciaBusqueda.Text = String.Empty
        lblRegistro.Text = "Cliente seleccionado"
    End Sub

    ''' <summary>
    ''' Queries the Beneficiarios catalogue with the suggestion, at most 100 characters, and the
    ''' user.
    ''' </summary>
    Private Sub BeneficiarioBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        Try
            If _utils.ObtenValorTextbox(txtSugerenciaBusqueda).Length > 100 Then
                MsgBox("La longitud del campo de sugerencia no puede ser superior a los 100 caracteres", MsgBoxStyle.Exclamation, "Error (Búsqueda clientes)")
                Return
            End If

            Dim valor As String = _utils.ObtenValorTextbox(txtSugerenciaBusqueda)
            Dim tabla As DataTable = _catalogo.ObtenCatalogo(Catalogos.Beneficiarios, valor, Glb_Usuario)
            grid.DataSource = Nothing
            ' Rows.Clear throws on a data-bound DataGridView, so DataSource has to be set to
            ' Nothing first.
            grid.Rows.Clear()
            grid.DataSource = tabla
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Consulta catálogo beneficiarios)")
        End Try
    End Sub

    ''' <summary>
    ''' Example: RFC "ABC010203XY1" and name "JUAN" show as "ABC010203XY1 - JUAN".
    ''' </summary>
    Private Sub BeneficiarioElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        If grid.SelectedRows.Count > 0 Then
            txtRegistro.Text = $"{grid.SelectedRows(0).Cells("DgvRfc").Value} - {grid.SelectedRows(0).Cells("DgvNombre").Value}"
            txtRegistro.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the selected row's RFC, id and name, then reloads the client by numeric id and fills
    ''' the form's disabled boxes from that lookup. If the lookup returns no rows, the boxes keep
    ''' their previous values.
    ''' </summary>
    Private Sub BeneficiarioAceptar(ByRef grid As DataGridView)
        If grid.SelectedRows.Count > 0 Then
            _rfcCliente = grid.SelectedRows(0).Cells("DgvRfc").Value
            _idCliente = grid.SelectedRows(0).Cells("DgvIdCliente").Value
            _nombreCliente = grid.SelectedRows(0).Cells("DgvNombre").Value

            Dim tabla As DataTable = _solicitudController.CargaDetallesCliente(Glb_Usuario, Integer.Parse(_idCliente))
            If tabla.Rows.Count > 0 Then
                txtRfcCliente.Text = tabla.Rows(0)("rfc").ToString
                txtNombreCliente.Text = tabla.Rows(0)("nombre").ToString
            Else
                MsgBox("No se pudo cargar los datos del cliente. Vuelva a intentarlo, o contacte a sistemas si este error persiste", MsgBoxStyle.Exclamation, "Error (Busca cliente)")
            End If
        Else
            MsgBox("No hay ningún cliente seleccionado", MsgBoxStyle.Exclamation, "Error (Búsqueda cliente)")
        End If
    End Sub

    Private Sub BeneficiarioCancelar(ByRef sender As Object)
        CType(sender, Form).Close()
    End Sub

    ''' <summary>
    ''' CLIENTE clears and locks the boxes and enables the search; OTRO unlocks the boxes for
    ''' typing; any other value clears and locks both.
    ''' </summary>
    Private Sub cbBeneficiario_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbBeneficiario.SelectedValueChanged
        Dim beneficiario As String = _utils.ObtenValorCombo(cbBeneficiario)
        If beneficiario.Equals("CLIENTE") Then
            _utils.LimpiaDesactivaTextbox(txtRfcCliente)
            _utils.LimpiaDesactivaTextbox(txtNombreCliente)
            btnBuscarBeneficiario.Enabled = True
        ElseIf beneficiario.Equals("OTRO") Then
            txtRfcCliente.Enabled = True
            txtNombreCliente.Enabled = True
            btnBuscarBeneficiario.Enabled = False
        Else
            _utils.LimpiaDesactivaTextbox(txtRfcCliente)
            _utils.LimpiaDesactivaTextbox(txtNombreCliente)
            btnBuscarBeneficiario.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to clicks in the DgvEliminar column. After confirmation it removes the line from
    ''' the in-memory list; the removal is stored only on the next save.
    ''' </summary>
    Private Sub dgvOrdenCompra_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOrdenCompra.CellContentClick
        Try
            Dim columnaEliminar As Integer = dgvOrdenCompra.Columns("DgvEliminar").Index
            If Not e.ColumnIndex = columnaEliminar Then Return

            Dim resp As MsgBoxResult = MsgBox("¿Desea eliminar el detalle seleccionado?", MsgBoxStyle.YesNo, "Eliminar detalle")
            If resp = MsgBoxResult.No Then Return

            Dim idSolicitud As String = dgvOrdenCompra.Rows(e.RowIndex).Cells("DgvIdSolicitud").Value.ToString
            Dim renglon As Short = dgvOrdenCompra.Rows(e.RowIndex).Cells("DgvRenglon").Value
            _solicitudDetalleEnModificacion = Nothing

            ' A SolicitudDetalle carrying only IdSolicitud and Renglon is passed to RemueveDetalle
            ' to identify the line.
            Dim detalle As New SolicitudDetalle
            detalle.IdSolicitud = idSolicitud
            detalle.Renglon = renglon
            _solicitud.RemueveDetalle(detalle)

            ' The lines left are a new list: _bind takes it from a position still in range (Mono).
            _bind.Position = 0
            _bind.DataSource = _solicitud.Detalle
            _bind.ResetBindings(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Eliminar artículo)")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the annex dialog only when the controller lists at least one article for this request,
    ''' sized to 80% of the primary screen's working area. Example: a 1920x1040 area gives a
    ''' 1536x832 dialog.
    ''' </summary>
    Private Sub btnAnexos_Click(sender As Object, e As EventArgs) Handles btnAnexos.Click
        Dim tabla As DataTable = Nothing
        Try
            tabla = _solicitudController.AnexoListadoArticulos(_idSolicitud)
        Catch ex As Exception
            MsgBox("Ha ocurrido un error: " + ex.Message, MsgBoxStyle.Exclamation, "Error (Verificar anexos)")
            tabla = Nothing
            Return
        End Try

        If tabla.Rows.Count = 0 Then
            MsgBox("La solicitud actual no tiene ningún artículo que requiera anexos", MsgBoxStyle.Information, "Verificar anexos")
            Return
        End If

        Dim anexos As New frmAnexosSolicitud(tabla, _idSolicitud)

        With anexos
            .Width = Screen.PrimaryScreen.WorkingArea.Width * 0.8
            .Height = Screen.PrimaryScreen.WorkingArea.Height * 0.8
        End With
        anexos.ShowDialog()
    End Sub

    Private Sub btnBuscarVendedor_Click(sender As Object, e As EventArgs) Handles btnBuscarVendedor.Click
        AbreCatalogoVendedores()
    End Sub

    ''' <summary>
    ''' Unlike the other searches, this modal auto-generates its columns, so the handlers read the
    ''' catalogue's own column names "Vendedor" and "IdVendedor".
    ''' </summary>
    Private Sub AbreCatalogoVendedores()
        Dim modal As New frmModalBusqueda()
        AddHandler modal.ModalCargado, AddressOf VendedoresModalCargado
        AddHandler modal.Buscar, AddressOf VendedoresBuscar
        AddHandler modal.ElementoSeleccionado, AddressOf VendedoresElementoSeleccionado
        AddHandler modal.Cancelar, AddressOf VendedoresCancelar
        AddHandler modal.Cerrar, AddressOf VendedoresCerrar
        AddHandler modal.Aceptar, AddressOf VendedoresAceptar
        modal.ShowDialog()
    End Sub

    Sub VendedoresModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView,
                               ByRef lblSugerenciaBusqueda As Label, ByRef txtSugerenciaBusqueda As TextBox,
                               ByRef lblRegistro As Label)
        lblPrincipal.Text = "Consulta de vendedores"
        lblSugerenciaBusqueda.Text = "Nombre: "
        lblRegistro.Text = "Vendedor:"
        txtSugerenciaBusqueda.Text = String.Empty
        grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grid.AutoGenerateColumns = True
    End Sub

    Sub VendedoresBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        Dim catalogo As CatalogoController = _catalogo
        Dim tabla As DataTable = catalogo.ObtenCatalogo(CatalogoController.Catalogos.Vendedores, _utils.ObtenValorTextbox(txtSugerenciaBusqueda), Glb_Usuario)
        grid.DataSource = tabla
        ' Columns exist only after the table is bound, so they are made read-only here rather than
        ' in VendedoresModalCargado.
        For Each col As DataGridViewColumn In grid.Columns
            col.ReadOnly = True
        Next
    End Sub

    Sub VendedoresElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        If grid.SelectedRows.Count = 0 Then Return
        Dim vendedor As String = grid.SelectedRows.Item(0).Cells("Vendedor").Value
        txtRegistro.Text = vendedor
        txtRegistro.Enabled = False
    End Sub

    Sub VendedoresAceptar(ByRef grid As DataGridView)
        If grid.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún vendedor", MsgBoxStyle.Exclamation, "Error (Concluir búsqueda)")
            Return
        End If
        ' Setting the id raises txtIdVendedor_TextChanged, which fills txtVendedor with the
        ' catalogue name.
        txtIdVendedor.Text = grid.SelectedRows(0).Cells("IdVendedor").Value
    End Sub

    Sub VendedoresCancelar(ByRef sender As Object)
        CType(sender, Form).Close()
    End Sub

    Sub VendedoresCerrar(ByRef sender As Object)
        Dim modal As frmModalBusqueda = CType(sender, frmModalBusqueda)
        RemoveHandler modal.ModalCargado, AddressOf VendedoresModalCargado
        RemoveHandler modal.Buscar, AddressOf VendedoresBuscar
        RemoveHandler modal.ElementoSeleccionado, AddressOf VendedoresElementoSeleccionado
        RemoveHandler modal.Cancelar, AddressOf VendedoresCancelar
        RemoveHandler modal.Cerrar, AddressOf VendedoresCerrar
        RemoveHandler modal.Aceptar, AddressOf VendedoresAceptar
    End Sub

    ''' <summary>
    ''' Each change of the id, typed or set in code, looks up the name by key; a blank id clears the
    ''' name.
    ''' </summary>
    Private Sub txtIdVendedor_TextChanged(sender As Object, e As EventArgs) Handles txtIdVendedor.TextChanged
        Dim idVendedor As String = _utils.ObtenValorTextbox(txtIdVendedor)
        If String.IsNullOrWhiteSpace(idVendedor) Then
            txtVendedor.Text = String.Empty
            Return
        End If

        Dim nombreVendedor As String = _catalogo.ObtenCatalogosClave(Catalogos.Vendedores, idVendedor)
        txtVendedor.Text = nombreVendedor
    End Sub

    ''' <summary>
    ''' InfoROI returns a list of texts: index 0 is a Boolean for whether ROI is needed, 1 the line
    ''' number, 2 the expense concept, 3 the description, 5 the name. The capture form opens with
    ''' the request's modify permission.
    ''' </summary>
    Private Sub btnJustificacionROI_Click(sender As Object, e As EventArgs) Handles btnJustificacionROI.Click
        Dim datosROI As List(Of String)
        Try
            datosROI = _roi.InfoROI(_idSolicitud)
        Catch ex As Exception
            MsgBox($"Error: {ex.Message}. Vuelva a intentar abrir esta opción o contacte a sistemas si persiste", MsgBoxStyle.Exclamation, "Error (Abre captura ROI)")
            Return
        End Try

        If datosROI Is Nothing Then Return
        ' Example: a list starting with "False" only shows the notice; "True" goes on to parse the
        ' line number from index 1.
        If Not Boolean.Parse(datosROI(0)) Then
            MsgBox("Ninguno de los elementos de la lista requiere que se dé de alta el análisis ROI", MsgBoxStyle.Information, "Información (Captura de productos para análisis)")
            Return
        End If

        Dim renglon As Int16 = Int16.Parse(datosROI(1))
        Dim conceptoGasto As String = datosROI(2)
        Dim descripcion As String = datosROI(3)
        Dim cantidad As String = datosROI(4)
        Dim nombre As String = datosROI(5)

        Dim pantalla As New frmSolicitudCapturaROI(_idSolicitud, renglon, conceptoGasto, nombre, descripcion, _solicitud.UsuarioPuedeModificar)
        pantalla.ShowDialog()
    End Sub

    Private Sub cbxNoSolicitaVendedor_CheckedChanged(sender As Object, e As EventArgs) Handles cbxNoSolicitaVendedor.CheckedChanged
        If cbxNoSolicitaVendedor.Checked Then
            ' Clearing the id also clears the name through txtIdVendedor_TextChanged. Both are
            ' what the creation check in BotonGuardarClickeado looks at.
            _utils.LimpiaDesactiva(txtIdVendedor)
            _utils.LimpiaDesactivaTextbox(txtVendedor)
            btnBuscarVendedor.Enabled = False
        Else
            ' Unchecking clears and re-enables both boxes and the search button, so a salesperson
            ' has to be chosen again.
            _utils.LimpiaActiva(txtIdVendedor)
            _utils.LimpiaActiva(txtVendedor)
            btnBuscarVendedor.Enabled = True
        End If
    End Sub
End Class
