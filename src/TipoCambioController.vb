''' <summary>
''' Passes exchange-rate create, delete, list and apply requests to a TipoCambioConexiones instance
''' created in the constructor. Its flags, messages and tables are returned without change.
''' </summary>
Public Class TipoCambioController

    Private _conexiones As TipoCambioConexiones

    Public Sub New()
        _conexiones = New TipoCambioConexiones()
    End Sub

    Public Function Crea(ByRef tipoCambio As TipoCambio, ByRef msgSalida As String) As Boolean
        Return _conexiones.Crea(tipoCambio, msgSalida)
    End Function

    Public Function Elimina(ByRef idTipoCambio As Integer, ByRef usuario As String, ByRef msgSalida As String) As Boolean
        Return _conexiones.Elimina(idTipoCambio, usuario, msgSalida)
    End Function

    Public Function ConsultaIndiceTiposCambio(ByRef idBdp As String) As DataTable
        Return _conexiones.Lista(idBdp)
    End Function

    ''' <summary>
    ''' Applying a rate needs both the rate id and idBdp; the outcome and any message come only from
    ''' the data layer.
    ''' </summary>
    Public Function AplicarTipoCambio(ByRef idTipoCambio As Integer, ByRef idBdp As String, ByRef msgSalida As String) As Boolean
        Return _conexiones.AplicarTipoCambio(idTipoCambio, idBdp, msgSalida)
    End Function

End Class
