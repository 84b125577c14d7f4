''' <summary>
''' Runs stored procedures in the bdp schema to read, create and delete links between categories or
''' subcategories and ledger accounts, and to read the rows of the Combo procedure. Each method
''' builds a new SqlCommand on the connection from Conexiones.Glb_cnnServer and keeps it in the Cm
''' field, where it stays after the call returns. The two Get methods fill a DataSet through a
''' SqlDataAdapter and return its first table. The two Write methods add the output pair from
''' AnadeParametrosSalida, execute, then read the success bit and message back.
''' </summary>
Public Class CategoriaCuentaConexiones

    Private Cm As SqlClient.SqlCommand = Nothing

    Private Function obtenConexion() As SqlClient.SqlConnection
        Return Conexiones.Glb_cnnServer()
    End Function

    ''' <summary>
    ''' Registers the output pair that both Write procedures report through: a success bit and a
    ''' message of up to 300 characters. It must run before ExecuteNonQuery, because the values are
    ''' read back afterwards by these exact names.
    ''' </summary>
    Private Sub AnadeParametrosSalida(ByRef sqlCommand As SqlClient.SqlCommand)
        sqlCommand.Parameters.Add("@ParBitOpExitosa", SqlDbType.Bit, 1)
        sqlCommand.Parameters("@ParBitOpExitosa").Direction = ParameterDirection.Output

        sqlCommand.Parameters.Add("@ParCadMsg", SqlDbType.VarChar, 300)
        sqlCommand.Parameters("@ParCadMsg").Direction = ParameterDirection.Output
    End Sub

    Public Function Get_ObtenRelacionCuentasContables(ByRef idBdp As String) As DataTable
        Cm = New SqlClient.SqlCommand("bdp.RelacionCatCtasContablesDetalle", Me.obtenConexion)
        Cm.CommandType = CommandType.StoredProcedure

        Cm.Parameters.AddWithValue("@ParCadIdBdp", idBdp)
        Cm.Parameters("@ParCadIdBdp").Direction = ParameterDirection.Input

        ' Fill opens the connection itself if it is closed and then restores its state, unlike
        ' ExecuteNonQuery in the Write methods, which needs an already open connection.
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter(Cm)
        da.Fill(ds)

        ' A result set with no rows still gives a table with zero rows, but a procedure that
        ' returns no result set leaves the DataSet without tables and this index throws.
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Sends the ids, the account and both flags unchanged as input parameters. It returns the
    ''' procedure's success bit and passes its message back through msgSalida.
    ''' </summary>
    Public Function Write_EliminaRelacionCuentasContables(ByRef idBdp As String, ByRef idCategoria As String, ByRef idSubcategoria As String, ByRef ctaContable As String, ByVal esCategoria As Boolean, ByVal esSubcategoria As Boolean, ByRef msgSalida As String) As Boolean
        Cm = New SqlClient.SqlCommand("bdp.RelacionCatCtasContablesEliminar", Me.obtenConexion)
        Cm.CommandType = CommandType.StoredProcedure

        Cm.Parameters.AddWithValue("@ParCadIdBdp", idBdp)
        Cm.Parameters("@ParCadIdBdp").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParCadIdCategoria", idCategoria)
        Cm.Parameters("@ParCadIdCategoria").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParCadIdSubcategoria", idSubcategoria)
        Cm.Parameters("@ParCadIdSubcategoria").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParCadCtaContable", ctaContable)
        Cm.Parameters("@ParCadCtaContable").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParBitEsCategoria", esCategoria)
        Cm.Parameters("@ParBitEsCategoria").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParBitEsSubcategoria", esSubcategoria)
        Cm.Parameters("@ParBitEsSubcategoria").Direction = ParameterDirection.Input

        AnadeParametrosSalida(Cm)

        ' Output parameter values are only filled in once execution completes, so they are read
        ' after this call and not before.
        Cm.ExecuteNonQuery()

        ' If the procedure leaves the message unset, Value is DBNull and ToString gives an empty
        ' string. A DBNull success bit on the next line would instead make CBool throw
        ' InvalidCastException.
        msgSalida = Cm.Parameters("@ParCadMsg").Value.ToString()
        Return CBool(Cm.Parameters("@ParBitOpExitosa").Value)
    End Function

    Public Function Write_RelacionCuentasContablesCreaRelacion(ByRef idBdp As String, ByRef idCategoria As String, ByRef idSubcategoria As String, ByRef cuentaContable As String,
                                                               ByVal esCategoria As Boolean, ByVal esSubcategoria As Boolean, ByRef usuario As String, ByRef msgSalida As String) As Boolean
        Cm = New SqlClient.SqlCommand("bdp.RelacionCatCtasContablesCrearRelacion", Me.obtenConexion)
        Cm.CommandType = CommandType.StoredProcedure

        Cm.Parameters.AddWithValue("@ParCadIdBdp", idBdp)
        Cm.Parameters("@ParCadIdBdp").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParCadIdCategoria", idCategoria)
        Cm.Parameters("@ParCadIdCategoria").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParCadIdSubcategoria", idSubcategoria)
        Cm.Parameters("@ParCadIdSubcategoria").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParCadCuentaContable", cuentaContable)
        Cm.Parameters("@ParCadCuentaContable").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParBitEsCategoria", esCategoria)
        Cm.Parameters("@ParBitEsCategoria").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParBitEsSubcategoria", esSubcategoria)
        Cm.Parameters("@ParBitEsSubcategoria").Direction = ParameterDirection.Input

        Cm.Parameters.AddWithValue("@ParCadUsuario", usuario)
        Cm.Parameters("@ParCadUsuario").Direction = ParameterDirection.Input

        AnadeParametrosSalida(Cm)

        Cm.ExecuteNonQuery()

        msgSalida = Cm.Parameters("@ParCadMsg").Value.ToString()
        ' Assigning to the function name sets the return value. Because this is the last
        ' statement, it acts the same as Return.
        Write_RelacionCuentasContablesCreaRelacion = CBool(Cm.Parameters("@ParBitOpExitosa").Value)
    End Function

    ''' <summary>
    ''' Uses the same fill-and-return-first-table steps as Get_ObtenRelacionCuentasContables,
    ''' against the Combo procedure, and the same empty-result rules apply.
    ''' </summary>
    Public Function Get_ComboCuentasContables(ByRef idBdp As String) As DataTable
        Cm = New SqlClient.SqlCommand("bdp.RelacionCatCtasContablesCombo", Me.obtenConexion)
        Cm.CommandType = CommandType.StoredProcedure

        Cm.Parameters.AddWithValue("@ParCadIdBdp", idBdp)
        Cm.Parameters("@ParCadIdBdp").Direction = ParameterDirection.Input

        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter(Cm)
        da.Fill(ds)

        Return ds.Tables(0)
    End Function

End Class
