''' <summary>
''' Stored procedures of the budget of a BDP per region, category and subcategory.
''' </summary>
Public Class PresupuestoConexiones

    Public Function Get_Regiones(ByVal idBdp As String, ByVal usuario As String) As DataTable
        Return Consulta("bdp.PresupuestoRegiones", "@ParCadIdBdp", idBdp, "@ParCadUsuario", usuario)
    End Function

    ''' <summary>
    ''' PresupuestoController.InicializaDatosGlobales reads only the first row of this table, taking
    ''' its montoTotal, montoDisponible, montoAsignado and montoCongelado columns.
    ''' </summary>
    Public Function Get_DatosGlobales(ByVal idBdp As String, ByVal usuario As String) As DataTable
        Return Consulta("bdp.PresupuestoDatosGlobales", "@ParCadIdBdp", idBdp, "@ParCadUsuario", usuario)
    End Function

    ''' <summary>
    ''' Each row becomes one Presupuesto item in PresupuestoController.GetPresupuesto, where the
    ''' esRegion, esCategoria and esSubcategoria columns tell that item's level.
    ''' </summary>
    Public Function Get_PresupuestoRegion(ByVal idBdp As String, ByVal idRegion As String, ByVal usuario As String) As DataTable
        Return Consulta("bdp.PresupuestoRegion", "@ParCadIdBdp", idBdp, "@ParCadIdRegion", idRegion, "@ParCadUsuario", usuario)
    End Function

    ''' <summary>
    ''' The same procedure saves an amount at any of the three levels, taking the item's region,
    ''' category and subcategory as they stand; PresupuestoController.GuardaMonto raises msgSalida
    ''' when this returns False.
    ''' </summary>
    Public Function Write_Presupuesto(ByVal idBdp As String, ByVal idRegion As String, ByVal idCategoria As String, ByVal idSubcategoria As String,
                                      ByVal monto As Decimal, ByVal usuario As String, ByRef msgSalida As String) As Boolean
        Return EjecutaEscritura(ComandoProcedimiento("bdp.PresupuestoGuarda", "@ParCadIdBdp", idBdp, "@ParCadIdRegion", idRegion,
                                                     "@ParCadIdCategoria", idCategoria, "@ParCadIdSubcategoria", idSubcategoria,
                                                     "@ParNumMonto", monto, "@ParCadUsuario", usuario), msgSalida)
    End Function

End Class
