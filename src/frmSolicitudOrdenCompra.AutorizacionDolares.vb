' Adds two handlers to the purchase-order request form, both driven by the quotation selected in
' cbCotizacion: one opens an authorization dialog, the other loads the exchange rate.
Partial Public Class frmSolicitudOrdenCompra
    Inherits System.Windows.Forms.Form

    Private Sub btnAutorizacion_Click(sender As Object, e As EventArgs) Handles btnAutorizacion.Click

        Dim selCotiza As Integer = _utils.ObtenValorCombo(cbCotizacion)

        ' A value of zero or less is treated as no quotation chosen, so the dialog does not open.
        If selCotiza <= 0 Then

            _utils.MuestraMensajeAdvertencia("Error: No se ha seleccionado ninguna cotización", "Error (Captura evidencia)")

            Exit Sub

        End If

        Dim forma As frmAutorizacionChevron = New frmAutorizacionChevron(_idSolicitud, selCotiza)
        forma.Height = Screen.PrimaryScreen.Bounds.Height * 0.8
        forma.Width = Screen.PrimaryScreen.Bounds.Width * 0.6

        forma.ShowDialog()

    End Sub


    Private Sub cbxDolares_CheckedChanged(sender As Object, e As EventArgs) Handles cbxDolares.CheckedChanged

        If cbxDolares.Checked = True Then

            Dim selCotiza As Short = Short.Parse(_utils.ObtenValorCombo(cbCotizacion))

            If selCotiza < 1 Then
                ' Unchecking here raises CheckedChanged again, which runs the Else branch and
                ' resets the rate to 0.0.
                cbxDolares.Checked = False
            Else
                _ordenCompraController.CargaCotizacion(_idSolicitud, selCotiza)
                Me.txtTipoCambio.Text = _ordenCompraController.Solicitud.TipoCambio
            End If
        Else
            txtTipoCambio.Enabled = False
            txtTipoCambio.Text = "0.0"
        End If

    End Sub

End Class
