''' <summary>
''' Screen that hosts the quotation index and the quotations of one request as embedded forms in two
''' tabs, with a shared row of action buttons: the index's approve the selected quotation, the
''' detail's move it through authorisation and into a purchase order.
''' </summary>
Public Class frmPrincipalCotizaciones

    ''' <summary>
    ''' The index form is created once on Load and lives as long as this screen. The detail form is
    ''' rebuilt on each Ver detalle.
    ''' </summary>
    Private _frmIndiceCotizaciones As frmIndiceCotizaciones
    Private _frmDetalleCotizacion As frmSolicitudOrdenCompra
    Private _cotizacion As New CotizacionController
    ''' <summary>True while code changes the tab; the Selecting handler cancels any other change.</summary>
    Private _estoyCambiando As Boolean = False

    Private Sub frmPrincipalCotizaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The profile check trims and upper-cases first, so " incluyente " also matches. Other
        ' profiles skip the VOficina call entirely.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            VOficina.EvaluarAcciones(Me.Name, Nothing, Nothing, btnVerDetalle, Nothing)
        End If
        ' Without the AUTORIZAR_ORDENCOMPRA permission, btnAutorizar is hidden. MuestraTab still
        ' toggles its Enabled, which only has an effect when the button is visible.
        btnAutorizar.Visible = ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "AUTORIZAR_ORDENCOMPRA")

        _frmIndiceCotizaciones = New frmIndiceCotizaciones()
        Embebe(_frmIndiceCotizaciones, tabIndice)
        MuestraTab(tabIndice)
    End Sub

    Private Sub Embebe(ByVal forma As Form, ByVal tab As TabPage)
        ' A form must stop being top-level before a TabPage can hold it. Adding a top-level form
        ' to Controls throws.
        forma.TopLevel = False
        forma.FormBorderStyle = FormBorderStyle.None
        forma.Dock = DockStyle.Fill
        tab.Controls.Add(forma)
        forma.Show()
    End Sub

    ''' <summary>The index tab enables navigation and approval; the detail tab the quotation's actions.</summary>
    Private Sub MuestraTab(ByVal tab As TabPage)
        ' The flag must wrap the assignment so tabPrincipal_Selecting lets this change through.
        ' Clicks on the tab headers are cancelled, so Ver detalle and Regresar are the only ways
        ' to move between tabs.
        _estoyCambiando = True
        tabPrincipal.SelectedTab = tab
        _estoyCambiando = False

        ' The index and detail button sets are mutually exclusive. As a result, the detail actions
        ' can be clicked only while a detail form is embedded.
        Dim enDetalle As Boolean = tab Is tabDetalle
        btnSalir.Enabled = Not enDetalle
        btnBuscar.Enabled = Not enDetalle
        btnVerDetalle.Enabled = Not enDetalle
        btnAprobar.Enabled = Not enDetalle
        btnRegresar.Enabled = enDetalle
        btnEnviarAutorizacion.Enabled = enDetalle
        btnAutorizar.Enabled = enDetalle
        btnGenerarOrden.Enabled = enDetalle
    End Sub

    Private Sub tabPrincipal_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabPrincipal.Selecting
        If _estoyCambiando = False Then e.Cancel = True
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        _frmIndiceCotizaciones.Refrescar()
    End Sub

    Private Sub btnVerDetalle_Click(sender As Object, e As EventArgs) Handles btnVerDetalle.Click
        Dim idSolicitud As String = _frmIndiceCotizaciones.ObtenerId()
        If String.IsNullOrWhiteSpace(idSolicitud) Then
            MsgBox("Es necesario que seleccione una cotización para consultar", vbExclamation, "Error (Consulta detalle)")
            Exit Sub
        End If

        ' Clearing the tab removes the previous detail form's control before the new one is added,
        ' so only one form ever fills the tab.
        tabDetalle.Controls.Clear()
        ' The detail form is built from the bdp, request id and folio that the index reports when
        ' the button is clicked.
        _frmDetalleCotizacion = New frmSolicitudOrdenCompra(_frmIndiceCotizaciones.ObtenerBdp(), idSolicitud, _frmIndiceCotizaciones.ObtenerFolioCotizacion())
        Embebe(_frmDetalleCotizacion, tabDetalle)
        MuestraTab(tabDetalle)
    End Sub

    Private Sub btnRegresar_Click(sender As Object, e As EventArgs) Handles btnRegresar.Click
        ' Switching tabs first disables the detail buttons before the detail form is disposed. The
        ' index is then refreshed so it shows any status changes made in the detail.
        MuestraTab(tabIndice)
        _frmDetalleCotizacion.Dispose()
        _frmIndiceCotizaciones.Refrescar()
    End Sub

    Private Sub btnAprobar_Click(sender As Object, e As EventArgs) Handles btnAprobar.Click
        Dim folio As Integer = _frmIndiceCotizaciones.ObtenerFolioCotizacion()
        ' A folio of -1 is what the index returns when no quotation is selected.
        If folio = -1 Then
            MsgBox("Es necesario que seleccione una cotización para aprobar", vbExclamation, "Error (Aprobar cotización)")
            Exit Sub
        End If
        If MsgBox(String.Format("¿Desea aprobar la cotización {0} de la solicitud {1}?", folio, _frmIndiceCotizaciones.ObtenerId()), vbYesNo, "Aprobar cotización") = vbNo Then
            Exit Sub
        End If

        Dim mensaje As String = String.Empty
        ' The year passed is the current calendar year from the local clock. The mensaje text is
        ' shown on both outcomes, but the index is refreshed only on success.
        If _cotizacion.ApruebaCotizacion(NetVariables.Glb_Usuario, _frmIndiceCotizaciones.ObtenerBdp(), _frmIndiceCotizaciones.ObtenerId(), Now.Year.ToString(), folio, mensaje) Then
            MsgBox(mensaje, MsgBoxStyle.Information, "Éxito (Aprobar cotización)")
            _frmIndiceCotizaciones.Refrescar()
        Else
            MsgBox(mensaje, MsgBoxStyle.Exclamation, "Error (Aprobar cotización)")
        End If
    End Sub

    Private Sub btnEnviarAutorizacion_Click(sender As Object, e As EventArgs) Handles btnEnviarAutorizacion.Click
        ' The detail-tab buttons just call the embedded form. They are enabled only while
        ' _frmDetalleCotizacion holds the form embedded by Ver detalle.
        _frmDetalleCotizacion.EnviarAutorizacion()
    End Sub

    Private Sub btnAutorizar_Click(sender As Object, e As EventArgs) Handles btnAutorizar.Click
        _frmDetalleCotizacion.AutorizarCotizacion()
    End Sub

    Private Sub btnGenerarOrden_Click(sender As Object, e As EventArgs) Handles btnGenerarOrden.Click
        _frmDetalleCotizacion.GenerarOrdenCompra(1)
    End Sub
End Class
