''' <summary>
''' Runs a tabbed window for purchase requests, with an index form embedded in one tab, a detail
''' form in another, and one shared button bar for both. The Selecting handler cancels every tab
''' change the user makes. Code switches tabs only by setting _estoyCambiando around each
''' SelectedTab assignment, and the Selected handler then enables the buttons that suit the new tab.
''' Load applies profile permissions, builds the index, shows buttons by user permission, and stores
''' the current year's BDP id in _idBdp only when that BDP is open. Detail-tab buttons forward to
''' the current frmSolicitarCompra, and its PasaCotizacion event opens a separate quotation window.
''' </summary>
Public Class frmPrincipalSolicitudes

    Private _frmIndiceSolicitud As frmIndiceSolicitudes
    ''' <summary>
    ''' WithEvents lets PasaCotizacion be handled below. Each assignment of a new detail form moves
    ''' the handler to that instance.
    ''' </summary>
    Private WithEvents _frmDetalleSolicitud As frmSolicitarCompra
    Private _frmCotizaciones As frmSolicitudOrdenCompra
    Private _frmBotones As Form
    ''' <summary>
    ''' Guard flag read by tabPrincipal_Selecting. It is True only while code itself is changing the
    ''' selected tab.
    ''' </summary>
    Private _estoyCambiando As Boolean = False

    ''' <summary>
    ''' Stays Nothing when the BDP is closed, and tabPrincipal_Selected then keeps btnNuevaSolicitud
    ''' disabled.
    ''' </summary>
    Private _idBdp As String
    'Clases de negocio
    Private _solicitud As SolicitudController

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _solicitud = New SolicitudController()
    End Sub

    Private Sub AplicaPermisos()
        ' The profile is trimmed and uppercased before comparing, so " incluyente " also matches.
        ' Any other profile skips VOficina's action evaluation.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            VOficina.EvaluarAcciones(Me.Name, btnNuevaSolicitud, Nothing, btnVerDetalle, Nothing)
        End If
    End Sub

    Private Sub frmPrincipalSolicitudes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AplicaPermisos()
        PersonalizaForma()
        ' The Selected handler reads only tabPrincipal, so calling it with Nothing arguments sets
        ' the initial enabled state of every button.
        tabPrincipal_Selected(Nothing, Nothing)
    End Sub

    Private Sub PersonalizaForma()
        Dim anioAConsultar As Integer
        Dim idBdp As String
        Dim bdpAbierto As Boolean
        Dim infoBdp As DataRow

        anioAConsultar = DateTime.Now.Year
        ' Takes the BDP row for the current calendar year and reads its sistemaAbierto and idBdp
        ' columns.
        infoBdp = _solicitud.ObtenListaBdpActivos(anioAConsultar)
        bdpAbierto = infoBdp("sistemaAbierto")
        idBdp = infoBdp("idBdp").ToString()

        'Botones normales
        _frmIndiceSolicitud = New frmIndiceSolicitudes()
        ' A Form must stop being top-level before Controls.Add accepts it as a child, or WinForms
        ' throws an ArgumentException.
        _frmIndiceSolicitud.TopLevel = False
        _frmIndiceSolicitud.Dock = DockStyle.Fill
        tabIndice.Controls.Add(_frmIndiceSolicitud)
        _frmIndiceSolicitud.Show()

        ' Without the flag, tabPrincipal_Selecting would cancel this assignment.
        _estoyCambiando = True
        tabPrincipal.SelectedTab = tabIndice
        _estoyCambiando = False

        ' All action buttons are hidden first and then re-shown per permission. A user with
        ' neither permission sees none, and a user with both sees all eight.
        btnGuardar.Visible = False
        btnEnviarCotizacion.Visible = False
        btnCancelarSolicitud.Visible = False

        btnRechazar.Visible = False
        btnAutorizar.Visible = False
        btnEliminarDireccion.Visible = False
        btnRetirarBdp.Visible = False

        btnNuevaSolicitud.Visible = False

        If ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "SOLICITUDES_ORDENCOMPRA") = True Then
            btnNuevaSolicitud.Visible = True
            btnGuardar.Visible = True
            btnEnviarCotizacion.Visible = True
            btnCancelarSolicitud.Visible = True
        End If

        If ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "AUTORIZAR_ORDENCOMPRA") = True Then
            btnAutorizar.Visible = True
            btnRechazar.Visible = True
            btnEliminarDireccion.Visible = True
            btnRetirarBdp.Visible = True
        End If

        ' Only an open BDP sets _idBdp. A closed one leaves the window in read-only consultation.
        If bdpAbierto = True Then 'Solo si está abierto BDP
            _idBdp = idBdp
            btnNuevaSolicitud.Enabled = True
            btnSalir.Enabled = True
        Else
            btnNuevaSolicitud.Enabled = False
            MsgBox("El sistema de BDP no se encuentra abierto para el año en curso. Solo es posible consultar información", vbExclamation, "BDP (Sistema cerrado)")
        End If
    End Sub

    Private Sub tabPrincipal_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabPrincipal.Selecting
        ' Blocks clicks on tab headers, so navigation happens only through the buttons.
        If _estoyCambiando = False Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Opens an existing request in the detail tab. A blank or whitespace id shows a message and
    ''' stays on the index. Any exception is shown whole in a message box.
    ''' </summary>
    Private Sub ConsultaDetalleSolicitud(ByVal idSolicitud As String)
        Try
            If String.IsNullOrWhiteSpace(idSolicitud) = True Then
                MsgBox("Es necesario que seleccione una solicitud para consultar", vbExclamation, "Error (Consulta detalle)")

                Exit Sub
            End If

            _frmDetalleSolicitud = New frmSolicitarCompra(idSolicitud, _idBdp)
            _frmDetalleSolicitud.TopLevel = False
            _frmDetalleSolicitud.Dock = DockStyle.Fill
            _frmDetalleSolicitud.Show()
            tabDetalle.Controls.Add(_frmDetalleSolicitud)

            _estoyCambiando = True
            tabPrincipal.SelectedTab = tabDetalle
            _estoyCambiando = False

            btnNuevaSolicitud.Enabled = False
        Catch ex As Exception
            MsgBox(ex.ToString(), vbExclamation, "AAH")
        End Try
    End Sub

    ''' <summary>
    ''' Opens an empty request for a new capture. tabDetalle is cleared first so only the new form
    ''' occupies it.
    ''' </summary>
    Private Sub ConsultaDetalleSolicitud()
        tabDetalle.Controls.Clear()
        _frmDetalleSolicitud = New frmSolicitarCompra(_idBdp)
        _frmDetalleSolicitud.TopLevel = False
        _frmDetalleSolicitud.Dock = DockStyle.Fill
        _frmDetalleSolicitud.Show()
        tabDetalle.Controls.Add(_frmDetalleSolicitud)

        _estoyCambiando = True
        tabPrincipal.SelectedTab = tabDetalle
        _estoyCambiando = False

        btnNuevaSolicitud.Enabled = False
        ' Exit is also disabled here, so the user must use the Regresar button to leave a new
        ' capture.
        btnSalir.Enabled = False
    End Sub

    Private Sub GuardarModificacionSolicitudUsuario()
        If _frmDetalleSolicitud IsNot Nothing Then
            ' The detail counts as active only when the selected index equals tabDetalle's
            ' TabIndex. Otherwise the message below is shown.
            If tabPrincipal.SelectedIndex.Equals(tabDetalle.TabIndex) = True Then
                _frmDetalleSolicitud.BotonGuardarClickeado()

                Exit Sub
            End If
        End If

        MsgBox("No se ha seleccionado ningún detalle de solicitud", vbExclamation, "Error (Guarda solicitud)")
    End Sub

    Private Sub CancelaSolicitudUsuario()
        If _frmDetalleSolicitud IsNot Nothing Then
            If tabPrincipal.SelectedIndex.Equals(tabDetalle.TabIndex) = True Then
                _frmDetalleSolicitud.CancelarSolicitud()

                Exit Sub
            End If
        End If

        MsgBox("No se ha seleccionado ningún detalle de solicitud", vbExclamation, "Error (Cancelar solicitud)")
    End Sub

    Private Sub EnviaCotizacionSolicitud()
        If _frmDetalleSolicitud IsNot Nothing Then
            If tabPrincipal.SelectedIndex.Equals(tabDetalle.TabIndex) = True Then
                _frmDetalleSolicitud.EnviarACotizacion()

                Exit Sub
            End If
        End If

        MsgBox("No se ha seleccionado ningún detalle de solicitud", vbExclamation, "Error (Enviar a cotización)")
    End Sub

    ''' <summary>
    ''' Switches to the index before disposing the detail form, so the Selected handler resets the
    ''' buttons first.
    ''' </summary>
    Private Sub RegresarIndiceSolicitud()
        If _frmDetalleSolicitud IsNot Nothing Then
            If tabPrincipal.SelectedIndex.Equals(tabDetalle.TabIndex) = True Then
                _estoyCambiando = True
                tabPrincipal.SelectedTab = tabIndice
                _estoyCambiando = False

                _frmDetalleSolicitud.Dispose()

                Exit Sub
            End If
        End If

        MsgBox("Operación no válida", vbExclamation, "Error (Salir)")
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ' Disposing the window also disposes the embedded index and detail forms, since they are
        ' child controls.
        Me.Dispose()
    End Sub

    Private Sub btnNuevaSolicitud_Click(sender As Object, e As EventArgs) Handles btnNuevaSolicitud.Click
        ConsultaDetalleSolicitud()
    End Sub

    ''' <summary>
    ''' Opens a request for review with its editing actions turned off. DesactivaAcciones is called
    ''' after the form is shown and added.
    ''' </summary>
    Public Sub RevisaSolicitudAutorizacion(ByRef idSolicitud As String)
        _frmDetalleSolicitud = New frmSolicitarCompra(idSolicitud, _idBdp)
        _frmDetalleSolicitud.TopLevel = False
        _frmDetalleSolicitud.Dock = DockStyle.Fill
        _frmDetalleSolicitud.Show()
        tabDetalle.Controls.Add(_frmDetalleSolicitud)

        _frmDetalleSolicitud.DesactivaAcciones()

        _estoyCambiando = True
        tabPrincipal.SelectedTab = tabDetalle
        _estoyCambiando = False

        btnNuevaSolicitud.Enabled = False
    End Sub

    ''' <summary>
    ''' This and the following public methods forward authorization actions to the active detail
    ''' form. Each shows the same error message when no detail is active.
    ''' </summary>
    Public Sub SolicitudDireccionACotizacion()
        If _frmDetalleSolicitud IsNot Nothing Then
            If tabPrincipal.SelectedIndex.Equals(tabDetalle.TabIndex) = True Then
                _frmDetalleSolicitud.EnviarDireccionACotizacion()

                Exit Sub
            End If
        End If

        MsgBox("No se ha seleccionado ningún detalle de solicitud", vbExclamation, "Error (Enviar a cotización)")
    End Sub

    Public Sub SolicitudDireccionAUsuario()
        If _frmDetalleSolicitud IsNot Nothing Then
            If tabPrincipal.SelectedIndex.Equals(tabDetalle.TabIndex) = True Then
                _frmDetalleSolicitud.DireccionRegresaAUsuario()

                Exit Sub
            End If
        End If

        MsgBox("No se ha seleccionado ningún detalle de solicitud", vbExclamation, "Error (Enviar a cotización)")
    End Sub

    Public Sub DireccionElimina()
        If _frmDetalleSolicitud IsNot Nothing Then
            If tabPrincipal.SelectedIndex.Equals(tabDetalle.TabIndex) = True Then
                _frmDetalleSolicitud.DireccionCancela()

                Exit Sub
            End If
        End If

        MsgBox("No se ha seleccionado ningún detalle de solicitud", vbExclamation, "Error (Enviar a cotización)")
    End Sub

    Public Sub DireccionRetiraBdp()
        If _frmDetalleSolicitud IsNot Nothing Then
            If tabPrincipal.SelectedIndex.Equals(tabDetalle.TabIndex) = True Then
                _frmDetalleSolicitud.RetiraSolicitudProcesoBdp()

                Exit Sub
            End If
        End If

        MsgBox("No se ha seleccionado ningún detalle de solicitud", vbExclamation, "Error (Enviar a cotización)")
    End Sub

    ''' <summary>
    ''' Variant used for users with CREAR_COTIZACIONES. It reads the index selection itself and has
    ''' no Try block, unlike ConsultaDetalleSolicitud.
    ''' </summary>
    Private Sub SupervisorDetallesolicitud()
        Dim idSolicitud As String

        idSolicitud = _frmIndiceSolicitud.Get_SolicitudSeleccionada()

        If String.IsNullOrWhiteSpace(idSolicitud) = True Then
            MsgBox("Error: No hay ninguna solicitud seleccionada", vbExclamation, "Error (Consulta detalle solicitud)")

            Exit Sub
        End If

        _frmDetalleSolicitud = New frmSolicitarCompra(idSolicitud, _idBdp)
        _frmDetalleSolicitud.TopLevel = False
        _frmDetalleSolicitud.Dock = DockStyle.Fill
        _frmDetalleSolicitud.Show()
        tabDetalle.Controls.Add(_frmDetalleSolicitud)

        _estoyCambiando = True
        tabPrincipal.SelectedTab = tabDetalle
        _estoyCambiando = False

    End Sub

    Private Sub tabPrincipal_Selected(sender As Object, e As TabControlEventArgs) Handles tabPrincipal.Selected
        ' Index state: navigation and exit are enabled and all detail actions are disabled. New
        ' request is enabled only when PersonalizaForma stored an open BDP id.
        If tabPrincipal.SelectedIndex = tabIndice.TabIndex Then
            btnNuevaSolicitud.Enabled = _idBdp IsNot Nothing
            btnSalir.Enabled = True
            btnVerDetalle.Enabled = True

            btnRegresar.Enabled = False

            btnAutorizar.Enabled = False
            btnRechazar.Enabled = False
            btnEliminarDireccion.Enabled = False
            btnRetirarBdp.Enabled = False
            btnGuardar.Enabled = False
            btnEnviarCotizacion.Enabled = False
            btnCancelarSolicitud.Enabled = False

            Exit Sub
        End If

        ' Detail state is the mirror image. If neither tab matches, the buttons keep their
        ' previous state.
        If tabPrincipal.SelectedIndex = tabDetalle.TabIndex Then
            btnNuevaSolicitud.Enabled = False
            btnSalir.Enabled = False
            btnVerDetalle.Enabled = False

            btnRegresar.Enabled = True

            btnAutorizar.Enabled = True
            btnRechazar.Enabled = True
            btnEliminarDireccion.Enabled = True
            btnRetirarBdp.Enabled = True
            btnGuardar.Enabled = True
            btnEnviarCotizacion.Enabled = True
            btnCancelarSolicitud.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Receives the BDP and request ids from the detail form and opens a modeless quotation window.
    ''' Each event creates a new window, and the field keeps only the latest one.
    ''' </summary>
    Private Sub _frmDetalleSolicitud_PasaCotizacion(idBdp As String, idSolicitud As String) Handles _frmDetalleSolicitud.PasaCotizacion
        _frmCotizaciones = New frmSolicitudOrdenCompra(idBdp, idSolicitud)
        _frmCotizaciones.Show()
    End Sub

    Private Sub tlpCapturaBD_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tlpCapturaBD.Paint

    End Sub

    Private Sub btnVerDetalle_Click(sender As Object, e As EventArgs) Handles btnVerDetalle.Click
        ' The selection is read before the permission check. With CREAR_COTIZACIONES,
        ' SupervisorDetallesolicitud reads it again on its own.
        Dim idSolWexistente As String = _frmIndiceSolicitud.Get_SolicitudSeleccionada()

        'Validación para solicitudes que ya existan
        If ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "CREAR_COTIZACIONES") Then
            SupervisorDetallesolicitud()
        Else
            ConsultaDetalleSolicitud(idSolWexistente)
        End If
    End Sub

    Private Sub btnAutorizar_Click(sender As Object, e As EventArgs) Handles btnAutorizar.Click
        SolicitudDireccionACotizacion()
    End Sub

    Private Sub btnRechazar_Click(sender As Object, e As EventArgs) Handles btnRechazar.Click
        SolicitudDireccionAUsuario()
    End Sub

    Private Sub btnEliminarDireccion_Click(sender As Object, e As EventArgs) Handles btnEliminarDireccion.Click
        DireccionElimina()
    End Sub

    Private Sub btnRetirarBdp_Click(sender As Object, e As EventArgs) Handles btnRetirarBdp.Click
        DireccionRetiraBdp()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Calls the detail form directly. This button is enabled only in the detail state set by
        ' tabPrincipal_Selected.
        _frmDetalleSolicitud.BotonGuardarClickeado()
    End Sub

    Private Sub btnEnviarCotizacion_Click(sender As Object, e As EventArgs) Handles btnEnviarCotizacion.Click
        EnviaCotizacionSolicitud()
    End Sub

    Private Sub btnCancelarSolicitud_Click(sender As Object, e As EventArgs) Handles btnCancelarSolicitud.Click
        CancelaSolicitudUsuario()
    End Sub

    Private Sub btnRegresar_Click(sender As Object, e As EventArgs) Handles btnRegresar.Click
        RegresarIndiceSolicitud()
    End Sub
End Class
