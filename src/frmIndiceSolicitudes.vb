''' <summary>
''' Index of the purchase requests, embedded in frmPrincipalSolicitudes.
''' </summary>
Public Class frmIndiceSolicitudes
    Private _solicitud As New SolicitudController

    Private Sub frmIndiceSolicitudes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargaSolicitudes()
    End Sub

    Private Sub CargaSolicitudes()
        dgvSolicitudes.DataSource = _solicitud.ObtenIndiceSolicitudes(Glb_Usuario)
    End Sub

    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        CargaSolicitudes()
    End Sub

    ''' <summary>The id of the selected request; empty when none is selected.</summary>
    Public Function Get_SolicitudSeleccionada() As String
        If dgvSolicitudes.SelectedRows.Count = 0 Then Return String.Empty
        Return dgvSolicitudes.SelectedRows(0).Cells("idSolicitud").Value.ToString
    End Function

End Class
