''' <summary>
''' Thin pass-through to a CatalogoConexiones instance created with the controller. List lookups
''' return a DataTable filtered by the suggestion and user. Key lookups return a description string.
''' File filters return a DataTable for a key.
''' </summary>
Public Class CatalogoController
    ''' <summary>
    ''' The values start at 1 and rise by one, so Articulos is 1 and Beneficiarios is 6. The data
    ''' layer receives this enum as the catalogue selector.
    ''' </summary>
    Enum Catalogos
        Articulos = 1
        Vendedores
        Proveedores
        ClientesRfc
        ProveedoresRfc
        Beneficiarios
    End Enum

    Private _conexiones As New CatalogoConexiones

    Public Function ObtenCatalogo(opcion As Catalogos, ByRef sugerencia As String, ByRef usuario As String) As DataTable
        Return _conexiones.Get_Catalogos(opcion, sugerencia, usuario)
    End Function

    Public Function ObtenCatalogosClave(opcion As Catalogos, ByRef clave As String) As String
        Return _conexiones.Get_Descripcion(opcion, clave)
    End Function

    Public Function FiltrosArchivos(ByRef clave As String) As DataTable
        Return _conexiones.Get_FiltrosArchivos(clave)
    End Function

End Class
