''' <summary>
''' Generic search dialog: the caller's handlers give it its title and columns (ModalCargado),
''' fill the grid (Buscar), show the selected row (ElementoSeleccionado) and take it (Aceptar).
''' Aceptar closes the dialog; the Cancelar handlers close it themselves.
''' </summary>
Public Class frmModalBusqueda

    Public Event ModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label, ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label)
    Public Event Buscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
    Public Event ElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
    Public Event Aceptar(ByRef grid As DataGridView)
    Public Event Cancelar(ByRef sender As Object)
    Public Event Cerrar(ByRef sender As Object)

    Private Sub frmModalBusqueda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RaiseEvent ModalCargado(lblPrincipal, dgvBusqueda, lblSugerenciaBusqueda, txtSugerenciaBusqueda, lblRegistro)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        RaiseEvent Buscar(txtSugerenciaBusqueda, dgvBusqueda)
    End Sub

    Private Sub dgvBusqueda_SelectionChanged(sender As Object, e As EventArgs) Handles dgvBusqueda.SelectionChanged
        RaiseEvent ElementoSeleccionado(dgvBusqueda, lblRegistro, txtRegistro)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        RaiseEvent Aceptar(dgvBusqueda)
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        RaiseEvent Cancelar(Me)
    End Sub

    Private Sub frmModalBusqueda_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        RaiseEvent Cerrar(Me)
    End Sub

End Class
