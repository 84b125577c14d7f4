' Partial Windows Forms dialog class whose shown part disposes the designer's component container
' and declares the grid columns, buttons, check boxes and text box the form exposes. The grid
' columns form two sets, one for tax rows and one for item rows, with the item set ending in
' modify and delete button columns. The private fields keep form state: identifiers, controller
' and helper instances, a loaded request object, four Boolean mode flags and supplier data.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmSolicitudOrdenCompra
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Components are released only on explicit disposal, not during finalization, and
            ' components stays Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class attach handlers to
    ''' these controls.
    ''' </summary>
    Friend WithEvents DgvImpuestosId As DataGridViewTextBoxColumn
    Friend WithEvents DgvImpuestosTipo As DataGridViewTextBoxColumn
    Friend WithEvents DgvImpuestosDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents DgvImpuestosPorcentaje As DataGridViewTextBoxColumn
    Friend WithEvents btnAgregarArticulo As Button
    Friend WithEvents btnCancelarCotizacion As Button
    Friend WithEvents DgvArtRen As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtCantidad As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtImporte As DataGridViewTextBoxColumn
    ''' <summary>
    ''' These two check box columns hold Boolean cell values, unlike the text columns around them.
    ''' </summary>
    Friend WithEvents DgvArtAplicaImp As DataGridViewCheckBoxColumn
    Friend WithEvents DgvArtAplicaRet As DataGridViewCheckBoxColumn
    Friend WithEvents DgvArtImpuestos As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtRetenciones As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents DgvBtnModificarArticulos As DataGridViewButtonColumn
    Friend WithEvents DgvBtnEliminarArticulo As DataGridViewButtonColumn
    Friend WithEvents cbxCotizacion As CheckBox
    Friend WithEvents btnSubirArchivo As Button
    Friend WithEvents btnConsultarArchivo As Button
    Friend WithEvents btnDescargarAnexos As Button
    Friend WithEvents btnROI As Button
    Friend WithEvents btnAutorizacion As Button
    Friend WithEvents cbxDolares As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtTipoCambio As TextBox

#Region "Atributos y propiedades"

    Private _utils As UtilsBdp
    Private _idBdp As String
    Private _idSolicitud As String
    Private _solicitudController As SolicitudController
    Private _ordenCompraController As OrdenCompraController
    Private _infoSolicitud As Solicitud
    ''' <summary>
    ''' All four mode flags start as False until code sets them.
    ''' </summary>
    Private _estoyConsultandoDetalle As Boolean
    Private _estoyCreandoDetalle As Boolean
    Private _estoyModificandoArticulo As Boolean
    Private _estoyAnadiendoArticulo As Boolean
    ''' <summary>
    ''' Int16 fields hold at most 32767, so assigning a larger value raises an overflow error.
    ''' </summary>
    Private _renglonEnModificacion As Int16
    Private _folioCotizacionCreada As Int16
    Private _idProveedor As String
    Private _tipoProveedor As String
    Private _empresaProveedor As String
    Private _rfcProveedor As String
    Private _nombreProveedor As String
    Private _folioProveedor As Int32

#End Region

End Class
