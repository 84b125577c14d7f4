''' <summary>
''' Checks that Conexiones.ChecaPermisoDeUsuario grants CREAR_COTIZACIONES to ADMIN and refuses it
''' to CAPTURA, after Principal.LeeConfiguracion has run.
''' </summary>
Public Class PermisosTests

    <Fact>
    Public Sub ChecaPermisoDeUsuarioConYSinPermiso()
        Principal.LeeConfiguracion()
        Assert.True(Conexiones.ChecaPermisoDeUsuario("ADMIN", "CREAR_COTIZACIONES"))
        Assert.False(Conexiones.ChecaPermisoDeUsuario("CAPTURA", "CREAR_COTIZACIONES"))
    End Sub

End Class
