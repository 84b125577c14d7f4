''' <summary>
''' A purchase request: its header and its lines. Lines are numbered as they are added and keep
''' their number when another one is removed.
''' </summary>
Public Class Solicitud
    Public Property IdSolicitud As String
    Public Property IdBdp As String
    Public Property Categoria As String
    Public Property Subcategoria As String
    Public Property Observaciones As String
    Public Property FechaHoraCreacion As DateTime
    Public Property IdVendedor As String
    Public Property NoAplicaVendedor As Boolean
    ''' <summary>The status id, as text.</summary>
    Public Property Estado As String
    Public Property Detalle As New List(Of SolicitudDetalle)
    ' A quotation of the request: its supplier, currency and the name of its file.
    Public Property IdProveedor As String
    Public Property TipoProveedor As String
    Public Property RfcProveedor As String
    Public Property NombreProveedor As String
    Public Property FacturaEnDolares As Boolean
    Public Property TipoCambio As Decimal
    Public Property MotivoSeleccion As String
    ' A purchase order: its branch ("PRORRATEO" when split), the BDP's exchange rate on its date and
    ' the part of its cost the BDP reimburses.
    Public Property Sucursal As String
    Public Property TipoCambioIxrario As Decimal
    Public Property MontoBdp As Decimal

    ''' <summary>The sum of the lines' amounts.</summary>
    Public ReadOnly Property MontoTotal As Decimal
        Get
            Return Detalle.Sum(Function(d) d.Costo)
        End Get
    End Property

    ''' <summary>Its user may change it only while it is in modification by the user.</summary>
    Public ReadOnly Property UsuarioPuedeModificar As Boolean
        Get
            Return Estado = CInt(EnumEstados.EnModificacionUsuario).ToString
        End Get
    End Property

    Public Sub AnadeDetalle(ByVal linea As SolicitudDetalle)
        linea.IdSolicitud = IdSolicitud
        linea.Renglon = If(Detalle.Count = 0, 1S, CShort(Detalle.Max(Function(d) d.Renglon) + 1))
        Detalle.Add(linea)
    End Sub

    ''' <summary>The lines left go into a new list, so that a grid bound to the old one binds anew (Mono).</summary>
    Public Sub RemueveDetalle(ByVal linea As SolicitudDetalle)
        Detalle = Detalle.Where(Function(d) d.Renglon <> linea.Renglon).ToList()
    End Sub
End Class
