''' <summary>
''' Values of the signed-in user and company, read from the settings by Principal.Main.
''' </summary>
Public Module NetVariables
    Public Glb_Usuario As String = ""
    Public Glb_Id_Usuario As String = ""
    Public Glb_TipoPerfil As String = ""
    Public Glb_PerfilUsuario As String = ""
    Public Glb_Id_Empresa As String = ""
    Public Glb_NombreEmpresa As String = ""
    Public Glb_Periodo_proyeccionVentas As String = ""
    ' The article chosen in frmSelArticulo.
    Public Glb_Articulo As String
    ' The salesperson chosen in frmSelVendedor, and the client in frmSelCliente.
    Public sId_VendedorSel As String = ""
    Public sNombre_VendedorSel As String = ""
    Public Glb_IdCliente As String = ""
    Public Glb_NombreCliente As String = ""
    Public Glb_TipoSucursales_Clientes As String = ""
End Module
