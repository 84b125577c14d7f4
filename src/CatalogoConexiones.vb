''' <summary>
''' Stored procedures of the search catalogues (articles, salespeople, suppliers, clients...),
''' chosen by the numeric value of CatalogoController.Catalogos.
''' </summary>
Public Class CatalogoConexiones

    Public Function Get_Catalogos(ByVal opcion As Integer, ByVal sugerencia As String, ByVal usuario As String) As DataTable
        Return Consulta("bdp.Catalogos", "@ParIntOpcion", opcion, "@ParCadSugerencia", sugerencia, "@ParCadUsuario", usuario)
    End Function

    Public Function Get_Descripcion(ByVal opcion As Integer, ByVal clave As String) As String
        ' ComandoProcedimiento builds input parameters only, so the output is added afterwards.
        Dim Cm = ComandoProcedimiento("bdp.CatalogoDescripcion", "@ParIntOpcion", opcion, "@ParCadClave", clave)
        ' Up to 300 characters of description can come back.
        Cm.Parameters.Add("@ParCadDescripcion", SqlDbType.VarChar, 300).Direction = ParameterDirection.Output
        Cm.ExecuteNonQuery()
        ' A NULL output becomes DBNull, which turns into an empty string here.
        Return Cm.Parameters("@ParCadDescripcion").Value.ToString()
    End Function

    Public Function Get_FiltrosArchivos(ByVal clave As String) As DataTable
        Return Consulta("bdp.FiltrosArchivos", "@ParCadClave", clave)
    End Function

End Class
