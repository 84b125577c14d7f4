''' <summary>
''' The search of clients of the relation types (Frm_modalAsignacion): with chkValidaSucursal only
''' those of the branch txtId_Sucursal; the one accepted is left in Glb_IdCliente and
''' Glb_NombreCliente, which stay empty when the search is cancelled.
''' </summary>
Public Class frmSelCliente
    Inherits frmModalBusqueda

    Friend chkValidaSucursal As New CheckBox With {.Text = "Sólo la sucursal", .Dock = DockStyle.Fill}
    Friend txtId_Sucursal As New TextBox With {.Dock = DockStyle.Fill}
    ' Clients have no status here: "TODOS" is the only choice.
    Friend cmbEstatus As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}

    Public Sub New()
        cmbEstatus.Items.Add("TODOS")
        tlpCapturaBD.Controls.Add(txtId_Sucursal, 0, 4)
        tlpCapturaBD.Controls.Add(chkValidaSucursal, 1, 4)
        tlpCapturaBD.Controls.Add(cmbEstatus, 2, 4)
    End Sub

    Private Sub ClientesModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label,
                                     ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label) Handles MyBase.ModalCargado
        Glb_IdCliente = ""
        Glb_NombreCliente = ""
        lblPrincipal.Text = "Búsqueda de clientes"
        lblSugerenciaBusqueda.Text = "Clave/Nombre:"
        lblRegistro.Text = "Cliente:"
        grid.AutoGenerateColumns = True
    End Sub

    Private Sub ClientesBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView) Handles MyBase.Buscar
        grid.DataSource = Consulta("CLI_SP_BuscaClientes", "@ParCadSugerencia", txtSugerenciaBusqueda.Text.Trim,
                                   "@ParCadSucursal", If(chkValidaSucursal.Checked, txtId_Sucursal.Text.Trim, Nothing))
    End Sub

    Private Sub ClientesElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox) Handles MyBase.ElementoSeleccionado
        If grid.SelectedRows.Count > 0 Then txtRegistro.Text = grid.SelectedRows(0).Cells("Nombre").Value.ToString
    End Sub

    Private Sub ClientesAceptar(ByRef grid As DataGridView) Handles MyBase.Aceptar
        If grid.SelectedRows.Count > 0 Then
            Glb_IdCliente = grid.SelectedRows(0).Cells("Id_Cliente").Value.ToString
            Glb_NombreCliente = grid.SelectedRows(0).Cells("Nombre").Value.ToString
        End If
    End Sub

    Private Sub ClientesCancelar(ByRef sender As Object) Handles MyBase.Cancelar
        Close()
    End Sub

End Class
