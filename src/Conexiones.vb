Imports System.Data.SqlClient
Imports System.Configuration
Imports System.IO

''' <summary>
''' The shared connection of the program and the routines that every screen calls.
''' </summary>
Public Module Conexiones
    Private _cnnServer As SqlConnection = Nothing

    ''' <summary>
    ''' Returns the shared connection open, built from the connection string "dorraRio" of the settings.
    ''' </summary>
    Public Function Glb_cnnServer() As SqlConnection
        If _cnnServer Is Nothing Then
            _cnnServer = New SqlConnection(ConfigurationManager.ConnectionStrings("dorraRio").ConnectionString)
        End If
        If _cnnServer.State = ConnectionState.Broken Then _cnnServer.Close()
        If _cnnServer.State = ConnectionState.Closed Then _cnnServer.Open()
        Return _cnnServer
    End Function

    Public Function ChecaPermisoDeUsuario(ByVal usuario As String, ByVal permiso As String) As Boolean
        Dim Cm As New SqlCommand("ChecaPermisoDeUsuario", Glb_cnnServer())
        Cm.CommandType = CommandType.StoredProcedure
        Cm.Parameters.AddWithValue("@ParCadUsuario", usuario)
        Cm.Parameters.AddWithValue("@ParCadPermiso", permiso)
        Cm.Parameters.Add("@ParBitTienePermiso", SqlDbType.Bit)
        Cm.Parameters("@ParBitTienePermiso").Direction = ParameterDirection.Output
        Cm.ExecuteNonQuery()
        Return CBool(Cm.Parameters("@ParBitTienePermiso").Value)
    End Function

    Public Function ByteArrayToImage(ByVal bytes As Byte()) As Image
        Return Image.FromStream(New MemoryStream(bytes))
    End Function
End Module
