''' <summary>
''' The authorisation image of a quotation: capture it from a file, show it and delete it.
''' </summary>
Public Class frmAutorizacionChevron
    Private _idSolicitud As String
    Private _folioCotizacion As Integer
    ''' <summary>
    ''' A controller owned by this form; each call goes through it with the request id and quotation
    ''' folio.
    ''' </summary>
    Private _controller As New CotizacionController

    Public Sub New(idSolicitud As String, folioCotizacion As Integer)
        InitializeComponent()
        _idSolicitud = idSolicitud
        _folioCotizacion = folioCotizacion
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The title is set after the base load, then the stored image is read.
        lblTitulo.Text = String.Format("Autorización de la cotización {0} de la solicitud {1}", _folioCotizacion, _idSolicitud)
        MuestraAutorizacion()
    End Sub

    ''' <summary>
    ''' Rereads the authorisation from the database on each call, after capture or delete too.
    ''' </summary>
    Private Sub MuestraAutorizacion()
        Dim autorizacion As DataTable = _controller.CotizacionAutorizacion(_idSolicitud, _folioCotizacion)
        ' Cleared first, so an empty result leaves the box blank instead of showing a stale image.
        txtArchivo.Text = String.Empty
        pbAutorizacion.Image = Nothing
        If autorizacion.Rows.Count > 0 Then
            txtArchivo.Text = autorizacion.Rows(0)("nombreArchivo").ToString()
            pbAutorizacion.Image = ByteArrayToImage(autorizacion.Rows(0)("archivo"))
        End If
        ' Delete is enabled only while an image is stored.
        btnEliminar.Enabled = autorizacion.Rows.Count > 0
    End Sub

    Private Sub btnCapturar_Click(sender As Object, e As EventArgs) Handles btnCapturar.Click
        Dim dlg As New OpenFileDialog()
        ' The dialog offers only the four image extensions listed.
        dlg.Filter = "Imágenes (*.jpg, *.jpeg, *.png, *.bmp)|*.jpg;*.jpeg;*.png;*.bmp"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim mensaje As String = String.Empty
        Try
            ' The name and extension come from the chosen path and the whole file is read into
            ' memory; a read or save failure falls into the Catch below.
            If _controller.CotizacionAutorizacionGuarda(_idSolicitud, _folioCotizacion, System.IO.Path.GetFileName(dlg.FileName),
                                                        System.IO.Path.GetExtension(dlg.FileName), System.IO.File.ReadAllBytes(dlg.FileName),
                                                        Glb_Usuario, mensaje) Then
                MsgBox(mensaje, MsgBoxStyle.Information, "Éxito (Captura autorización)")
                ' The image is refreshed only when the save succeeds.
                MuestraAutorizacion()
            Else
                MsgBox(mensaje, MsgBoxStyle.Exclamation, "Error (Captura autorización)")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Captura autorización)")
        End Try
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Only a Yes answer goes on to delete.
        If MsgBox("¿Desea eliminar la imagen de autorización de esta cotización?", vbYesNo, "Eliminar autorización") = vbNo Then Exit Sub

        Dim mensaje As String = String.Empty
        If _controller.CotizacionAutorizacionElimina(_idSolicitud, _folioCotizacion, mensaje) Then
            MsgBox(mensaje, MsgBoxStyle.Information, "Éxito (Eliminar autorización)")
            MuestraAutorizacion()
        Else
            MsgBox(mensaje, MsgBoxStyle.Exclamation, "Error (Eliminar autorización)")
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
