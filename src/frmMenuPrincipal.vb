''' <summary>
''' Main menu: one entry per top-level screen.
''' </summary>
Public Class frmMenuPrincipal

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

End Class
