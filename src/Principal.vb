Imports System.Configuration

''' <summary>
''' Start of the program: reads the signed-in user and company from the settings (sign-in itself is
''' not part of this program), opens the connection and runs the main menu.
''' </summary>
Public Module Principal

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' A refused operation raises an exception with the database's message: it is shown and the
        ' program goes on.
        AddHandler Application.ThreadException, Sub(s, e) MsgBox(e.Exception.Message, MsgBoxStyle.Exclamation, "Error")
        LeeConfiguracion()
        Try
            Conexiones.Glb_cnnServer()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error (Conexión)")
            Return
        End Try
        Application.Run(New frmMenuPrincipal())
    End Sub

    Public Sub LeeConfiguracion()
        Dim valores = ConfigurationManager.AppSettings
        Glb_Usuario = valores("Usuario")
        Glb_Id_Usuario = valores("IdUsuario")
        Glb_TipoPerfil = valores("TipoPerfil")
        Glb_PerfilUsuario = valores("PerfilUsuario")
        Glb_Id_Empresa = valores("IdEmpresa")
        Glb_NombreEmpresa = valores("NombreEmpresa")
        Glb_Periodo_proyeccionVentas = valores("PeriodoProyeccionVentas")
    End Sub

End Module
