Imports System.Data.SqlClient

''' <summary>
''' The routines of the review of the sales projections (FrmRevProyVtas) and of the customers'
''' relation types (Frm_modalAsignacion).
''' </summary>
Partial Public Module Conexiones

    ''' <summary>The salespeople (value Id_Vendedor) whose projection of the month waits for the review level.</summary>
    Public Sub pubRellenarCboVendedoresbyProyeccion(ByVal cbo As ComboBox, ByVal idEmpresa As String, ByVal nivelRevisa As String, ByVal ejercicio As String, ByVal periodo As Integer)
        cbo.DisplayMember = "Nombre"
        cbo.ValueMember = "Id_Vendedor"
        cbo.DataSource = Consulta("CLI_SP_VendedoresPorRevisar", "@ParCadEmpresa", idEmpresa, "@ParCadNivel", nivelRevisa,
                                  "@ParIntEjercicio", ejercicio, "@ParIntPeriodo", periodo)
    End Sub

    ''' <summary>
    ''' The articles of the salesperson's projection of the month when it waits for the level
    ''' (perfil 1 coordination, 2 management, 3 administration).
    ''' </summary>
    Public Function Cli_ObtieneRevision(ByVal perfil As Integer, ByVal idVendedor As String, ByVal idEmpresa As String, ByVal ejercicio As String, ByVal periodo As Integer) As SqlDataReader
        Return Lector("Cli_ObtieneRevision", "@ParIntPerfil", perfil, "@ParCadVendedor", idVendedor, "@ParCadEmpresa", idEmpresa, "@ParIntEjercicio", ejercicio, "@ParIntPeriodo", periodo)
    End Function

    Public Function Cli_ObtieneRevisionHist(ByVal movimiento As String) As SqlDataReader
        Return Cli_ObtieneRevisionHistbySucursal(movimiento, Nothing)
    End Function

    Public Function Cli_ObtieneRevisionHistbySucursal(ByVal movimiento As String, ByVal idSucursal As String) As SqlDataReader
        Return Lector("CLI_SP_DetalleProyeccion", "@ParCadMovimiento", movimiento, "@ParCadSucursal", idSucursal)
    End Function

    Public Function TraeClienteByProyeccion(ByVal idVendedor As String, ByVal idEmpresa As String, ByVal idCliente As String) As String
        Return ObtenerCli_Art_Fac(idCliente, 1)
    End Function

    ''' <summary>1 the article's name, 2 its sales unit, 3 its conversion factor.</summary>
    Public Function TraeArticuloByProyeccion(ByVal idEmpresa As String, ByVal idArticulo As String, ByVal campo As Integer) As String
        Return ObtenerCli_Art_Fac(idArticulo, campo + 1)
    End Function

    ''' <summary>1 accepts the projection under review, 2 returns it for corrections; gives the message to show.</summary>
    Public Function AceptarProy(ByVal movimiento As String, ByVal accion As Integer) As String
        Return Convert.ToString(ComandoProcedimiento("CLI_SP_AceptarProy", "@ParIntMovimiento", movimiento, "@ParIntAccion", accion).ExecuteScalar())
    End Function

    ''' <summary>The salespeople of the region (by its place in the list, 0 all) without next month's projection.</summary>
    Public Sub TraerVendedoresPendientesDeCapturar(ByVal dgv As DataGridView, ByVal region As Integer)
        dgv.Rows.Clear()
        For Each fila As DataRow In Consulta("CLI_SP_VendedoresSinProyeccion", "@ParIntRegion", region).Rows
            dgv.Rows.Add(fila(0), fila(1), fila(2), fila(3), fila(4), False)
        Next
    End Sub

    ''' <summary>Reminds each address of the table (column "Correo") to capture next month's projection.</summary>
    Public Sub EnviarCorreoRecordatorio(ByVal correos As DataTable)
        Dim mes = Today.AddMonths(1).ToString("MM/yyyy")
        For Each fila As DataRow In correos.Rows
            EnviaCorreo(fila("Correo").ToString, "Recordatorio: proyección de ventas " & mes, "Su proyección de ventas de " & mes & " está pendiente de captura.")
        Next
    End Sub

    ''' <summary>
    ''' The salespeople of the companies and branches of the tables (Campo1; empty tables: all)
    ''' with their projection of the month (estatus 10: any status; idVendedor "": all).
    ''' </summary>
    Public Function Cli_ProyVentasPendientes(ByVal ejercicio As String, ByVal periodo As Integer, ByVal empresas As DataTable, ByVal sucursales As DataTable, ByVal estatus As Integer, ByVal idVendedor As String) As SqlDataReader
        Return Historial(False, ejercicio, periodo, empresas, sucursales, estatus, idVendedor)
    End Function

    ''' <summary>The same, one row for each branch of each projection.</summary>
    Public Function Cli_ProyVentasPendientesxSucursal(ByVal ejercicio As String, ByVal periodo As Integer, ByVal empresas As DataTable, ByVal sucursales As DataTable, ByVal estatus As Integer, ByVal idVendedor As String) As SqlDataReader
        Return Historial(True, ejercicio, periodo, empresas, sucursales, estatus, idVendedor)
    End Function

    Private Function Historial(ByVal porSucursal As Boolean, ByVal ejercicio As String, ByVal periodo As Integer, ByVal empresas As DataTable, ByVal sucursales As DataTable, ByVal estatus As Integer, ByVal idVendedor As String) As SqlDataReader
        Dim Cm = ComandoProcedimiento("CLI_SP_HistorialProyecciones", "@ParBitPorSucursal", porSucursal, "@ParIntEjercicio", ejercicio, "@ParIntPeriodo", periodo,
                                      "@ParIntEstatus", estatus, "@ParCadVendedor", idVendedor)
        AnadeTabla(Cm, "@ParTblEmpresas", "TipoCampos", empresas)
        AnadeTabla(Cm, "@ParTblSucursales", "TipoCampos", sucursales)
        Return Lector(Cm)
    End Function

    ''' <summary>Saves the statuses of the table: Campo1 the projection, Campo2 its status.</summary>
    Public Sub Cli_ProyVentasActualizarH(ByVal estatus As DataTable)
        Dim Cm = ComandoProcedimiento("Cli_ProyVentasActualizarH")
        AnadeTabla(Cm, "@ParTblEstatus", "TipoCampos", estatus)
        Cm.ExecuteNonQuery()
    End Sub

    Public Sub LlenarGridConRegionMulti(ByVal lbRegion As ListBox, ByVal lbEmpresa As ListBox)
        LlenaLista(lbRegion, 1, lbEmpresa, lbEmpresa)
    End Sub

    Public Sub LlenarGridConZonaMulti(ByVal lbZona As ListBox, ByVal lbRegion As ListBox, ByVal lbEmpresa As ListBox)
        LlenaLista(lbZona, 2, lbEmpresa, lbRegion)
    End Sub

    Public Sub LlenarSucDataListEmpMulti(ByVal lbSucursal As ListBox, ByVal lbEmpresa As ListBox, ByVal lbZona As ListBox)
        LlenaLista(lbSucursal, 3, lbEmpresa, lbZona)
    End Sub

    ''' <summary>Adds the regions (1), zones (2) or branches (3) of the companies selected under the parents selected.</summary>
    Private Sub LlenaLista(ByVal lista As ListBox, ByVal nivel As Integer, ByVal empresas As ListBox, ByVal padres As ListBox)
        LlenaItems(lista.Items, "CLI_SP_ListaEstructura", "@ParIntNivel", nivel, "@ParCadEmpresas", String.Join(",", empresas.SelectedItems.Cast(Of Object)),
                   "@ParCadPadres", String.Join(",", padres.SelectedItems.Cast(Of Object)))
    End Sub

    ''' <summary>Adds the first column of the procedure's rows to the items, as text.</summary>
    Private Sub LlenaItems(ByVal items As IList, ByVal procedimiento As String, ByVal ParamArray parametros() As Object)
        For Each fila As DataRow In Consulta(procedimiento, parametros).Rows
            items.Add(fila(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' The ids of the company's branches (after "TODAS" when todas is set). tipo names the kind of
    ''' branch of the list; every branch serves clients here.
    ''' </summary>
    Public Sub pubRellenarCboSucursales(ByVal cbo As ComboBox, ByVal todas As Boolean, ByVal tipo As String)
        cbo.Items.Clear()
        If todas Then cbo.Items.Add("TODAS")
        LlenaItems(cbo.Items, "CLI_SP_SucursalesEmpresa", "@ParCadEmpresa", Glb_Id_Empresa)
    End Sub

    ''' <summary>The ids of the salespeople the client of the branch can be related with (after "TODOS" when todos is set).</summary>
    Public Sub pubRellenarCboVendedores(ByVal cbo As ComboBox, ByVal todos As Boolean, ByVal idCliente As String, ByVal idSucursal As String)
        cbo.Items.Clear()
        If todos Then cbo.Items.Add("TODOS")
        LlenaItems(cbo.Items, "CLI_SP_VendedoresClienteSucursal", "@ParCadCliente", idCliente, "@ParCadSucursal", idSucursal)
    End Sub

    ''' <summary>The client of the branch in Glb_IdCliente and Glb_NombreCliente, both empty when it is not there.</summary>
    Public Sub CLI_SP_TraerDatosxClientexSucursal(ByVal idSucursal As String, ByVal idCliente As String)
        Dim fila = Consulta("CLI_SP_BuscaClientes", "@ParCadSugerencia", idCliente, "@ParCadSucursal", idSucursal).AsEnumerable().FirstOrDefault(Function(f) f("Id_Cliente").ToString = idCliente)
        Glb_IdCliente = If(fila Is Nothing, "", idCliente)
        Glb_NombreCliente = If(fila Is Nothing, "", fila("Nombre").ToString)
    End Sub
End Module
