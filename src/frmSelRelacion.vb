''' <summary>
''' The registered relation types of clients (menu "Tipo de relación de clientes"): Alta opens
''' Frm_modalAsignacion to register one, Modificar opens it with the selected relation to change its
''' type; the list is read again once it closes.
''' </summary>
Public Class frmSelRelacion
    Inherits frmModalBusqueda

    ''' <summary>
    ''' Both buttons are created here and placed into row 4 of tlpCapturaBD by the constructor.
    ''' WithEvents lets the Handles clauses below bind their Click events.
    ''' </summary>
    Friend WithEvents btnAlta As New Button With {.Name = "btnAlta", .Text = "&Alta", .Dock = DockStyle.Fill, .FlatStyle = FlatStyle.Flat}
    Friend WithEvents btnModificar As New Button With {.Name = "btnModificar", .Text = "&Modificar", .Dock = DockStyle.Fill, .FlatStyle = FlatStyle.Flat}

    Public Sub New()
        Text = "Tipo de relación de clientes"
        ' The accept button is hidden because this form returns no selection. Relations are
        ' registered or changed only through Alta and Modificar.
        btnAceptar.Visible = False
        ' Alta goes to column 0 and Modificar to column 1 of row 4 of the base form's layout.
        tlpCapturaBD.Controls.Add(btnAlta, 0, 4)
        tlpCapturaBD.Controls.Add(btnModificar, 1, 4)
    End Sub

    Private Sub RelacionesModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label,
                                       ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label) Handles MyBase.ModalCargado
        lblPrincipal.Text = "Tipo de relación de clientes"
        lblSugerenciaBusqueda.Text = "Clave/Nombre:"
        lblRegistro.Text = "Cliente:"
        grid.AutoGenerateColumns = True
        ' The list is filled as soon as the form loads, with whatever text the search box holds at
        ' that moment.
        RelacionesBuscar(txtSugerenciaBusqueda, grid)
    End Sub

    Private Sub RelacionesBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView) Handles MyBase.Buscar
        ' The text is trimmed before it is passed as @ParCadSugerencia, so "  abc " searches for
        ' "abc".
        grid.DataSource = Consulta("CLI_SP_RelacionesClientes", "@ParCadSugerencia", txtSugerenciaBusqueda.Text.Trim)
    End Sub

    Private Sub RelacionesElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox) Handles MyBase.ElementoSeleccionado
        ' Only the first selected row is shown. The stored procedure's result must have a Nombre
        ' column, or Cells("Nombre") throws.
        If grid.SelectedRows.Count > 0 Then txtRegistro.Text = grid.SelectedRows(0).Cells("Nombre").Value.ToString
    End Sub

    Private Sub RelacionesCancelar(ByRef sender As Object) Handles MyBase.Cancelar
        Close()
    End Sub

    Private Sub btnAlta_Click(sender As Object, e As EventArgs) Handles btnAlta.Click
        Asigna(New Frm_modalAsignacion())
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If dgvBusqueda.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione una relación para modificar", MsgBoxStyle.Exclamation, "Error (Modificar relación)")
            Return
        End If
        Dim fila As DataGridViewRow = dgvBusqueda.SelectedRows(0)
        ' The dialog opens in Modificar mode, prefilled from the selected row. Id_Cliente, Nombre,
        ' Sucursal, Vendedor and TipoRelacion must all be columns of the search result.
        Asigna(New Frm_modalAsignacion With {
            .sAccion = "Modificar", .sIdCliente = fila.Cells("Id_Cliente").Value.ToString, .sCliente = fila.Cells("Nombre").Value.ToString,
            .sSucursal = fila.Cells("Sucursal").Value.ToString, .sEmpleado = fila.Cells("Vendedor").Value.ToString,
            .sRelacion = fila.Cells("TipoRelacion").Value.ToString})
    End Sub

    Private Sub Asigna(asignacion As Frm_modalAsignacion)
        ' ShowDialog blocks until the dialog closes. PerformClick then repeats the search with the
        ' current text, so the grid picks up any change made in the dialog.
        asignacion.ShowDialog()
        btnBuscar.PerformClick()
    End Sub

End Class
