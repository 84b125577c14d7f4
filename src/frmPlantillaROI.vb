''' <summary>
''' The ROI of a quotation: for each line that requires a justification, its net cost against the
''' income estimated from its articles, and those articles.
''' </summary>
Public Class frmPlantillaROI
    Private _idSolicitud As String
    Private _folioCotizacion As Integer

    Public Sub New(idSolicitud As String, folioCotizacion As Integer)
        InitializeComponent()
        _idSolicitud = idSolicitud
        _folioCotizacion = folioCotizacion
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        lblTitulo.Text = String.Format("ROI de la cotización {0} de la solicitud {1}", _folioCotizacion, _idSolicitud)
        Dim datos As DataSet = New CotizacionController().CotizacionDatosParaROI(_idSolicitud, _folioCotizacion)
        dgvRenglones.DataSource = datos.Tables(0)
        dgvArticulos.DataSource = datos.Tables(1)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
