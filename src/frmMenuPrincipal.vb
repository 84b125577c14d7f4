''' <summary>
''' Main menu: one entry per top-level screen.
''' </summary>
Public Class frmMenuPrincipal

    ''' <summary>
    ''' Each button opens a new, independent instance of its target form with Show, which is
    ''' modeless. Clicking a button twice opens two windows, and the menu stays usable while they
    ''' are open.
    ''' </summary>
    Private Sub btnAbcBdp_Click(sender As Object, e As EventArgs) Handles btnAbcBdp.Click
        Call New frmAbcBdp().Show()
    End Sub

    Private Sub btnCuentasContables_Click(sender As Object, e As EventArgs) Handles btnCuentasContables.Click
        Call New frmAsignaCuentasContables().Show()
    End Sub

    Private Sub btnPresupuesto_Click(sender As Object, e As EventArgs) Handles btnPresupuesto.Click
        Call New frmPresupuesto().Show()
    End Sub

    ''' <summary>
    ''' The quotation and purchase-order screens opened below follow the same pattern: they embed an
    ''' index form and a detail form in two tabs and share one row of buttons.
    ''' </summary>
    Private Sub btnSolicitudes_Click(sender As Object, e As EventArgs) Handles btnSolicitudes.Click
        Call New frmPrincipalSolicitudes().Show()
    End Sub

    Private Sub btnCotizaciones_Click(sender As Object, e As EventArgs) Handles btnCotizaciones.Click
        Call New frmPrincipalCotizaciones().Show()
    End Sub

    Private Sub btnOrdenesCompra_Click(sender As Object, e As EventArgs) Handles btnOrdenesCompra.Click
        Call New frmPrincipalOrdenesCompra().Show()
    End Sub

    Private Sub btnReclamos_Click(sender As Object, e As EventArgs) Handles btnReclamos.Click
        Call New frmReclamo().Show()
    End Sub

    Private Sub btnProyeccionVentas_Click(sender As Object, e As EventArgs) Handles btnProyeccionVentas.Click
        Call New frmProyeccionVtas().Show()
    End Sub

    Private Sub btnRevisionProyecciones_Click(sender As Object, e As EventArgs) Handles btnRevisionProyecciones.Click
        Call New FrmRevProyVtas().Show()
    End Sub

    Private Sub btnTipoRelacionClientes_Click(sender As Object, e As EventArgs) Handles btnTipoRelacionClientes.Click
        Call New frmSelRelacion().Show()
    End Sub

    ''' <summary>
    ''' This closes only the menu form. No code here closes the windows it opened.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
