Imports System.Data.SqlClient
Imports System.Configuration
Imports System.IO

''' <summary>
''' The shared connection of the program and the routines that every screen calls.
''' </summary>
Partial Public Module Conexiones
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

    ''' <summary>
    ''' A command for the stored procedure on the shared connection, with its input parameters
    ''' given as pairs of name and value; Nothing is sent as NULL.
    ''' </summary>
    Public Function ComandoProcedimiento(ByVal procedimiento As String, ByVal ParamArray parametros() As Object) As SqlCommand
        Dim Cm As New SqlCommand(procedimiento, Glb_cnnServer())
        Cm.CommandType = CommandType.StoredProcedure
        For i As Integer = 0 To parametros.Length - 2 Step 2
            Cm.Parameters.AddWithValue(CStr(parametros(i)), If(parametros(i + 1), DBNull.Value))
        Next
        Return Cm
    End Function

    ''' <summary>Adds the table as a table-valued parameter of the type named.</summary>
    Public Sub AnadeTabla(ByVal Cm As SqlCommand, ByVal nombre As String, ByVal tipo As String, ByVal tabla As DataTable)
        Dim parametro = Cm.Parameters.AddWithValue(nombre, tabla)
        parametro.SqlDbType = SqlDbType.Structured
        parametro.TypeName = tipo
    End Sub

    ''' <summary>Every result set of the procedure.</summary>
    Public Function ConsultaProcedimiento(ByVal Cm As SqlCommand) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter(Cm)
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>The first result set of the procedure given with its input parameters.</summary>
    Public Function Consulta(ByVal procedimiento As String, ByVal ParamArray parametros() As Object) As DataTable
        Return ConsultaProcedimiento(ComandoProcedimiento(procedimiento, parametros)).Tables(0)
    End Function

    ''' <summary>
    ''' Runs a write procedure, which reports its result through @ParBitOpExitosa and @ParCadMsg
    ''' (cut at 300 characters).
    ''' </summary>
    Public Function EjecutaEscritura(ByVal Cm As SqlCommand, ByRef msgSalida As String) As Boolean
        Cm.Parameters.Add("@ParBitOpExitosa", SqlDbType.Bit, 1).Direction = ParameterDirection.Output
        Cm.Parameters.Add("@ParCadMsg", SqlDbType.VarChar, 300).Direction = ParameterDirection.Output
        Cm.ExecuteNonQuery()
        msgSalida = Cm.Parameters("@ParCadMsg").Value.ToString()
        Return CBool(Cm.Parameters("@ParBitOpExitosa").Value)
    End Function

    Public Function ChecaPermisoDeUsuario(ByVal usuario As String, ByVal permiso As String) As Boolean
        Dim Cm = ComandoProcedimiento("ChecaPermisoDeUsuario", "@ParCadUsuario", usuario, "@ParCadPermiso", permiso)
        Cm.Parameters.Add("@ParBitTienePermiso", SqlDbType.Bit)
        Cm.Parameters("@ParBitTienePermiso").Direction = ParameterDirection.Output
        Cm.ExecuteNonQuery()
        Return CBool(Cm.Parameters("@ParBitTienePermiso").Value)
    End Function

    Public Function ByteArrayToImage(ByVal bytes As Byte()) As Image
        Return Image.FromStream(New MemoryStream(bytes))
    End Function
End Module
