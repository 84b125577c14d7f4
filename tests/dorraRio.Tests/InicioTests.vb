''' <summary>
''' Reads the configuration, checks that it sets the global user ADMIN and company 1, then shows the
''' main menu and finds its exit button visible.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub ElInicioTomaAlUsuarioDeLaConfiguracionYAbreElMenu()
        Principal.LeeConfiguracion()
        Assert.Equal("ADMIN", NetVariables.Glb_Usuario)
        Assert.Equal("1", NetVariables.Glb_Id_Empresa)
        Using menu As New frmMenuPrincipal()
            menu.Show()
            Assert.True(menu.Controls.Find("btnSalir", True).Single().Visible)
            menu.Close()
        End Using
    End Sub

End Class
