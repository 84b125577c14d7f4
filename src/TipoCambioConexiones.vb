' Runs exchange-rate stored procedures on the shared connection from Conexiones.Glb_cnnServer:
' insert, delete, list and apply. Each write adds two output parameters through
' AnadeParametrosSalida and executes. It then copies the message to the caller and returns the
' success flag. The single Cm field is overwritten by every call, so the last command built is the
' one it holds. ExecuteNonQuery needs the shared connection already open, whereas the adapter in
' Lista opens and closes a closed connection itself.
Imports System.Data.SqlClient

Public Class TipoCambioConexiones
    Private Cm As SqlCommand = Nothing

    Private Function obtenConexion() As SqlConnection
        Return Conexiones.Glb_cnnServer
    End Function

    ''' <summary>
    ''' Both outputs must be declared before execution for the procedure to fill them. The message
    ''' is capped at 300 characters.
    ''' </summary>
    Private Sub AnadeParametrosSalida(ByRef sqlCommand As SqlCommand)
        sqlCommand.Parameters.Add("@ParBitOpExitosa", SqlDbType.Bit, 1)
        sqlCommand.Parameters("@ParBitOpExitosa").Direction = ParameterDirection.Output
        sqlCommand.Parameters.Add("@ParCadMsg", SqlDbType.VarChar, 300)
        sqlCommand.Parameters("@ParCadMsg").Direction = ParameterDirection.Output
    End Sub

    Public Function Crea(ByRef tc As TipoCambio, ByRef msgSalida As String) As Boolean
        ' AddWithValue infers each SQL type from the .NET type of the TipoCambio property. Setting
        ' Direction to Input restates the default.
        Cm = New SqlCommand("bdp.TiposCambioInserta", obtenConexion)
        Cm.CommandType = CommandType.StoredProcedure
        Cm.Parameters.AddWithValue("@ParCadIdBdp", tc.IdBdp)
        Cm.Parameters("@ParCadIdBdp").Direction = ParameterDirection.Input
        Cm.Parameters.AddWithValue("@ParNumTipoCambio", tc.TipoCambioUSDMXN)
        Cm.Parameters("@ParNumTipoCambio").Direction = ParameterDirection.Input
        Cm.Parameters.AddWithValue("@ParDatFechaInicio", tc.FechaInicio)
        Cm.Parameters("@ParDatFechaInicio").Direction = ParameterDirection.Input
        Cm.Parameters.AddWithValue("@ParCadHoraInicio", tc.HoraInicio)
        Cm.Parameters("@ParCadHoraInicio").Direction = ParameterDirection.Input
        Cm.Parameters.AddWithValue("@ParDatFechaFin", tc.FechaFin)
        Cm.Parameters("@ParDatFechaFin").Direction = ParameterDirection.Input
        Cm.Parameters.AddWithValue("@ParCadHoraFin", tc.HoraFin)
        Cm.Parameters("@ParCadHoraFin").Direction = ParameterDirection.Input
        Cm.Parameters.AddWithValue("@ParCadUsuario", tc.Usuario)
        Cm.Parameters("@ParCadUsuario").Direction = ParameterDirection.Input

        AnadeParametrosSalida(Cm)

        Cm.ExecuteNonQuery()
        ' Output values are readable only after the command has run. A DBNull message becomes an
        ' empty string through ToString.
        msgSalida = Cm.Parameters("@ParCadMsg").Value.ToString

        ' The Bit output comes back as Object and is converted implicitly to Boolean. If the
        ' procedure leaves it unset, the DBNull value cannot convert and this line throws.
        Return Cm.Parameters("@ParBitOpExitosa").Value
    End Function

    Public Function Elimina(ByRef idTipoCambio As Integer, ByRef usuario As String, ByRef msgSalida As String) As Boolean
        Cm = New SqlCommand("bdp.TipoCambioElimina", obtenConexion)
        Cm.CommandType = CommandType.StoredProcedure
        ' The delete identifies the rate by its integer id and passes the user along. The outcome
        ' comes back through the same output pair.
        Cm.Parameters.AddWithValue("@ParIntTipoCambio", idTipoCambio)
        Cm.Parameters("@ParIntTipoCambio").Direction = ParameterDirection.Input
        Cm.Parameters.AddWithValue("@ParCadUsuario", usuario)
        Cm.Parameters("@ParCadUsuario").Direction = ParameterDirection.Input

        AnadeParametrosSalida(Cm)
        Cm.ExecuteNonQuery()
        msgSalida = Cm.Parameters("@ParCadMsg").Value.ToString

        Return Cm.Parameters("@ParBitOpExitosa").Value
    End Function

    Public Function Lista(ByRef idBdp As String) As DataTable
        Cm = New SqlCommand("bdp.TipoCambioLista", obtenConexion)
        Cm.CommandType = CommandType.StoredProcedure
        Cm.Parameters.AddWithValue("@ParCadIdBdp", idBdp)
        Cm.Parameters("@ParCadIdBdp").Direction = ParameterDirection.Input

        Dim dmt As DataSet = New DataSet

        Dim adp As SqlDataAdapter = New SqlDataAdapter(Cm)
        ' Fill creates a table for each result set. Only the first is returned, so any further
        ' result sets are dropped.
        adp.Fill(dmt)

        Return dmt.Tables(0)
    End Function

    Public Function AplicarTipoCambio(ByRef idTipo As Integer, ByRef idBdp As String, ByRef msgSalida As String) As Boolean
        ' The rate id is sent together with idBdp, and the outcome is reported through the same
        ' output pair as the other writes.
        Cm = New SqlCommand("bdp.TipoCambioAplica", obtenConexion)
        Cm.CommandType = CommandType.StoredProcedure
        Cm.Parameters.AddWithValue("@ParIntIdTipoCambio", idTipo)
        Cm.Parameters("@ParIntIdTipoCambio").Direction = ParameterDirection.Input
        Cm.Parameters.AddWithValue("@ParCadIdBdp", idBdp)
        Cm.Parameters("@ParCadIdBdp").Direction = ParameterDirection.Input

        AnadeParametrosSalida(Cm)
        Cm.ExecuteNonQuery()
        msgSalida = Cm.Parameters("@ParCadMsg").Value.ToString

        Return Cm.Parameters("@ParBitOpExitosa").Value
    End Function

End Class
