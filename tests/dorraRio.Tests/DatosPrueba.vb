Imports System.Data.SqlClient

' The program shares one connection, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Rows the tests need before the program's own screens can create them, written through the
''' program's connection (the SQL Server stand-in and MariaDB).
''' </summary>
Public Module DatosPrueba

    Public Function Ejecuta(sql As String, ParamArray valores() As Object) As Object
        Principal.LeeConfiguracion()
        Dim cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd.ExecuteScalar()
    End Function

    Public Function NuevoBdp(anio As Integer) As String
        Return CStr(Ejecuta("INSERT INTO bdp.Bdp (anio, monto, diasValidosPrev, idTipoBdp, empresa, usuario) VALUES (@p0, 100000, 30, 'NAC', '1', 'ADMIN'); SELECT LAST_INSERT_ID()", anio))
    End Function

    Public Function NuevaCategoria(idBdp As String, nombre As String) As String
        Return CStr(Ejecuta("INSERT INTO bdp.Categorias (idBdp, nombre, pctjeDescuento, empresa, usuario) VALUES (@p0, @p1, 10, '1', 'ADMIN'); SELECT LAST_INSERT_ID()", idBdp, nombre))
    End Function

    Public Function NuevaSubcategoria(idCategoria As String, nombre As String) As String
        Return CStr(Ejecuta("INSERT INTO bdp.Subcategorias (idCategoria, nombre, descripcion, aplicaPctjePadre, aplicaPctjePropio, empresa, usuario) VALUES (@p0, @p1, 'PRUEBA', 1, 0, '1', 'ADMIN'); SELECT LAST_INSERT_ID()", idCategoria, nombre))
    End Function

End Module
