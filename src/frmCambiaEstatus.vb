''' <summary>
''' Confirms and makes the status change of a purchase request. The caller gives IdSolicitud,
''' IdEstatusAnterior, IdEstatusNuevo, RequiereAutorizacion, TextoBoton, EstatusAnterior and
''' EstatusNuevo.
''' </summary>
Public Class frmCambiaEstatus
    Private _datos As Dictionary(Of String, Object)
    Private _solicitud As New SolicitudController

    Public Event ModificacionExitosa()

    Public Sub New(ByVal datos As Dictionary(Of String, Object))
        InitializeComponent()
        _datos = datos
        ' Keys are read in the constructor, so a dictionary missing one throws
        ' KeyNotFoundException before the form opens.
        lblSolicitud.Text = "Solicitud: " & CStr(datos("IdSolicitud"))
        txtEstatusAnterior.Text = CStr(datos("EstatusAnterior"))
        txtEstatusNuevo.Text = CStr(datos("EstatusNuevo"))
        btnCambiarEstatus.Text = CStr(datos("TextoBoton"))
    End Sub

    Private Sub btnCambiarEstatus_Click(sender As Object, e As EventArgs) Handles btnCambiarEstatus.Click
        Dim mensaje As String = String.Empty
        Try
            ' The CInt and CBool conversions sit inside the Try, so a bad value shows as an error
            ' message too.
            If Not _solicitud.CambiaEstatus(CStr(_datos("IdSolicitud")), CInt(_datos("IdEstatusAnterior")), CInt(_datos("IdEstatusNuevo")),
                                           CBool(_datos("RequiereAutorizacion")), Glb_Usuario, mensaje) Then
                MsgBox(mensaje, MsgBoxStyle.Exclamation, "Error (Cambio de estatus)")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Cambio de estatus)")
            Exit Sub
        End Try
        ' Reached only on success; shows the message returned by the status change.
        MsgBox(mensaje, MsgBoxStyle.Information, "Éxito (Cambio de estatus)")
        ' Raised before Close so the caller can refresh its view.
        RaiseEvent ModificacionExitosa()
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
