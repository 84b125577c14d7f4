''' <summary>
''' Screen that hosts the purchase-order index and one order as embedded forms in two tabs, with a
''' shared row of action buttons: the index's search and open, the order's save and confirm.
''' </summary>
Public Class frmPrincipalOrdenesCompra

    Private _frmIndiceOrdenesCompra As frmIndiceOrdenesCompra
    Private _frmOrdenCompra As frmOrdenCompra
    ''' <summary>True while code changes the tab; the Selecting handler cancels any other change.</summary>
    Private _estoyCambiando As Boolean = False

    Private Sub frmPrincipalOrdenesCompra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            ' Unlike the quotation screen, this one hands VOficina both btnGuardar and
            ' btnVerDetalle.
            VOficina.EvaluarAcciones(Me.Name, Nothing, btnGuardar, btnVerDetalle, Nothing)
        End If
        ' Confirming an order needs the same AUTORIZAR_ORDENCOMPRA permission as authorising a
        ' quotation. Without it, the button is hidden.
        btnConfirmar.Visible = ChecaPermisoDeUsuario(NetVariables.Glb_Usuario, "AUTORIZAR_ORDENCOMPRA")

        _frmIndiceOrdenesCompra = New frmIndiceOrdenesCompra()
        Embebe(_frmIndiceOrdenesCompra, tabIndice)
        MuestraTab(tabIndice)
    End Sub

    Private Sub Embebe(ByVal forma As Form, ByVal tab As TabPage)
        ' Unlike the quotation screen, FormBorderStyle is left unchanged here. The embedded order
        ' keeps whatever border its own form defines.
        forma.TopLevel = False
        forma.Dock = DockStyle.Fill
        tab.Controls.Add(forma)
        forma.Show()
    End Sub

    ''' <summary>The index tab enables search and open; the detail tab the order's actions.</summary>
    Private Sub MuestraTab(ByVal tab As TabPage)
        ' The same guard as on the quotation screen applies: only changes made while this flag is
        ' True pass tabPrincipal_Selecting.
        _estoyCambiando = True
        tabPrincipal.SelectedTab = tab
        _estoyCambiando = False

        Dim enDetalle As Boolean = tab Is tabDetalle
        btnSalir.Enabled = Not enDetalle
        btnBuscar.Enabled = Not enDetalle
        btnVerDetalle.Enabled = Not enDetalle
        btnRegresar.Enabled = enDetalle
        btnGuardar.Enabled = enDetalle
        btnConfirmar.Enabled = enDetalle
    End Sub

    Private Sub tabPrincipal_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabPrincipal.Selecting
        If _estoyCambiando = False Then e.Cancel = True
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        _frmIndiceOrdenesCompra.Refrescar()
    End Sub

    Private Sub btnVerDetalle_Click(sender As Object, e As EventArgs) Handles btnVerDetalle.Click
        Dim idBdp As String = String.Empty
        Dim idOrdenCompra As String = String.Empty
        ' Only idOrdenCompra is checked for blank. idBdp goes to frmOrdenCompra exactly as the
        ' index left it, even if empty.
        _frmIndiceOrdenesCompra.ObtenOrdenCompraSeleccionada(idBdp, idOrdenCompra)
        If String.IsNullOrWhiteSpace(idOrdenCompra) Then
            MsgBox("Es necesario que seleccione una orden de compra para consultar", vbExclamation, "Error (Consulta detalle)")
            Exit Sub
        End If

        ' Any earlier order form is removed before the new one fills the tab.
        tabDetalle.Controls.Clear()
        _frmOrdenCompra = New frmOrdenCompra(idBdp, idOrdenCompra)
        Embebe(_frmOrdenCompra, tabDetalle)
        MuestraTab(tabDetalle)
    End Sub

    Private Sub btnRegresar_Click(sender As Object, e As EventArgs) Handles btnRegresar.Click
        ' The tab switches first so btnGuardar and btnConfirmar are disabled before the order form
        ' they call is disposed.
        MuestraTab(tabIndice)
        _frmOrdenCompra.Dispose()
        _frmIndiceOrdenesCompra.Refrescar()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Save and confirm run inside the embedded order form. Their buttons are enabled only on
        ' the detail tab, where _frmOrdenCompra has been set.
        _frmOrdenCompra.Guardar()
    End Sub

    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        _frmOrdenCompra.Confirmar()
    End Sub
End Class
