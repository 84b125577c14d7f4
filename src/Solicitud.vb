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

    Public Sub RemueveDetalle(ByVal linea As SolicitudDetalle)
        Detalle.RemoveAll(Function(d) d.Renglon = linea.Renglon)
    End Sub
End Class
