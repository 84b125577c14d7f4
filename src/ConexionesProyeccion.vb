Imports System.Data.SqlClient
Imports System.Configuration
Imports System.IO
Imports System.Net.Mail
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The routines of the sales projections (frmProyeccionVtas and frmImportaProyeccionVta).
''' </summary>
Partial Public Module Conexiones

    ''' <summary>
    ''' A reader over its own connection, which closes with the reader: the screens keep readers
    ''' open while they run other commands, and leave some unclosed when an error stops them.
    ''' </summary>
    Private Function Lector(ByVal procedimiento As String, ByVal ParamArray parametros() As Object) As SqlDataReader
        Return Lector(ComandoProcedimiento(procedimiento, parametros))
    End Function

    Private Function Lector(ByVal Cm As SqlCommand) As SqlDataReader
        Cm.Connection = New SqlConnection(ConfigurationManager.ConnectionStrings("dorraRio").ConnectionString)
        Cm.Connection.Open()
        Return Cm.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>The salespeople (value Id_Vendedor), after "TODOS" with value "0"; filtro narrows the names.</summary>
    Public Sub RellenarVendbyPer(ByVal cbo As ComboBox, ByVal filtro As String)
        cbo.DisplayMember = "Nombre"
        cbo.ValueMember = "Id_Vendedor"
        cbo.DataSource = Consulta("CLI_SP_VendedoresProyeccion", "@ParCadEmpresa", Glb_Id_Empresa, "@ParCadFiltro", filtro)
    End Sub

    ''' <summary>The projections of the month, of the salesperson or of all of them ("0").</summary>
    Public Function CLI_SP_ProyVtasGrl(ByVal vendedor As String, ByVal ejercicio As Integer, ByVal periodo As Integer) As SqlDataReader
        Return Lector("CLI_SP_ProyVtasGrl", "@ParCadVendedor", vendedor, "@ParIntEjercicio", ejercicio, "@ParIntPeriodo", periodo)
    End Function

    Public Function CLI_SP_ProyVtasGrl_1(ByVal movimiento As String) As SqlDataReader
        Return Lector("CLI_SP_ProyVtasGrl_1", "@ParIntMovimiento", movimiento)
    End Function

    Public Function CLI_SP_ProyVtasGrl_2(ByVal movimiento As String, ByVal cliente As String, ByVal sucursal As String) As SqlDataReader
        Return Lector("CLI_SP_ProyVtasGrl_2", "@ParIntMovimiento", movimiento, "@ParCadCliente", cliente, "@ParCadSucursal", sucursal)
    End Function

    Public Function Cli_ObtieneRevisionVend(ByVal idVendedor As String, ByVal movimiento As String) As SqlDataReader
        Return Lector("Cli_ObtieneRevisionVend", "@ParCadVendedor", idVendedor, "@ParIntMovimiento", movimiento)
    End Function

    ''' <summary>
    ''' Generates the month's projection from {empresa, vendedor, ejercicio, periodo, usuario}: gives
    ''' {movimiento, "1"} when it could not ("0" otherwise).
    ''' </summary>
    Public Function CLI_SP_InsertaProyVtas(ByVal datos As String()) As String()
        Dim Cm = ComandoProcedimiento("CLI_SP_InsertaProyVtas", "@ParCadEmpresa", datos(0), "@ParCadVendedor", datos(1), "@ParIntEjercicio", datos(2),
                                      "@ParIntPeriodo", datos(3), "@ParCadUsuario", datos(4))
        Cm.Parameters.Add("@ParIntMovimiento", SqlDbType.Int).Direction = ParameterDirection.Output
        Dim msg As String = ""
        Dim exito = EjecutaEscritura(Cm, msg)
        Return {Cm.Parameters("@ParIntMovimiento").Value.ToString, If(exito, "0", "1")}
    End Function

    Public Function ObtenerMov(ByVal idVendedor As String, ByVal ejercicio As String, ByVal periodo As String) As String
        Return Convert.ToString(ComandoProcedimiento("CLI_SP_ObtenerMov", "@ParCadVendedor", idVendedor, "@ParIntEjercicio", ejercicio, "@ParIntPeriodo", periodo).ExecuteScalar())
    End Function

    ''' <summary>The salesperson's branches; the text shown is the branch id.</summary>
    Public Sub ObtieneSucursalesVendCli(ByVal cbo As ComboBox, ByVal idVendedor As String)
        cbo.DisplayMember = "Id_Sucursal"
        cbo.ValueMember = "Id_Sucursal"
        cbo.DataSource = Consulta("CLI_SP_SucursalesVendedor", "@ParCadVendedor", idVendedor)
    End Sub

    ''' <summary>The salesperson's clients in the branch that the projection's grid does not hold yet.</summary>
    Public Sub ObtieneSucursalesVendCliNombre(ByVal cbo As ComboBox, ByVal idVendedor As String, ByVal idSucursal As String, ByVal grid As DataGridView)
        Dim clientes = Consulta("CLI_SP_ClientesVendedorSucursal", "@ParCadVendedor", idVendedor, "@ParCadSucursal", idSucursal)
        For Each fila As DataGridViewRow In grid.Rows
            If fila.Cells("ColId_Sucursal").Value.ToString = idSucursal Then
                For Each cliente In clientes.Select("Id_Cliente = '" & fila.Cells("Id_Cliente").Value.ToString.Replace("'", "''") & "'")
                    clientes.Rows.Remove(cliente)
                Next
            End If
        Next
        cbo.DisplayMember = "Nombre"
        cbo.ValueMember = "Id_Cliente"
        cbo.DataSource = clientes
    End Sub

    ''' <summary>0 sends the projection, 1 sends it again after its corrections, 3 leaves it in capture.</summary>
    Public Sub ActualizaOperacionAct(ByVal operacion As Integer, ByVal movimiento As String)
        ComandoProcedimiento("CLI_SP_ActualizaOperacionAct", "@ParIntOperacion", operacion, "@ParIntMovimiento", movimiento).ExecuteNonQuery()
    End Sub

    ''' <summary>Mails the projection's status to its salesperson.</summary>
    Public Sub ComprMailProy(ByVal movimiento As String)
        Dim datos = Consulta("CLI_SP_CorreoProyeccion", "@ParIntMovimiento", movimiento).Rows(0)
        EnviaCorreo(datos("Correo").ToString, datos("Asunto").ToString, datos("Mensaje").ToString)
    End Sub

    ''' <summary>
    ''' Sends a message through the SMTP settings of the program (system.net/mailSettings: a
    ''' server, or a pickup folder).
    ''' </summary>
    Private Sub EnviaCorreo(ByVal para As String, ByVal asunto As String, ByVal mensaje As String)
        Dim correo As New MailMessage()
        correo.To.Add(para)
        correo.Subject = asunto
        correo.Body = mensaje
        ' Mono's SmtpClient takes only the server and the sender from the settings; the delivery
        ' method and the pickup folder are set from them here.
        Dim ajustes = CType(ConfigurationManager.GetSection("system.net/mailSettings/smtp"), Net.Configuration.SmtpSection)
        Dim servidor As New SmtpClient() With {.DeliveryMethod = ajustes.DeliveryMethod}
        If servidor.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory Then
            servidor.PickupDirectoryLocation = ajustes.SpecifiedPickupDirectory.PickupDirectoryLocation
            Directory.CreateDirectory(servidor.PickupDirectoryLocation)
        End If
        servidor.Send(correo)
    End Sub

    ''' <summary>Litres of the article billed to the client in the same month of the year before.</summary>
    Public Function ConsultaFacturado(ByVal idArticulo As String, ByVal idVendedor As String, ByVal idCliente As String, ByVal idSucursal As String,
                                      ByVal ejercicio As String, ByVal periodo As String, ByVal idEmpresa As String) As Decimal
        Return CDec(ComandoProcedimiento("CLI_SP_ConsultaFacturado", "@ParCadArticulo", idArticulo, "@ParCadVendedor", idVendedor, "@ParCadCliente", idCliente,
                                         "@ParCadSucursal", idSucursal, "@ParIntEjercicio", ejercicio, "@ParIntPeriodo", periodo, "@ParCadEmpresa", idEmpresa).ExecuteScalar())
    End Function

    ''' <summary>1 the client's name, 2 the article's name, 3 its sales unit, 4 its conversion factor.</summary>
    Public Function ObtenerCli_Art_Fac(ByVal id As String, ByVal opcion As Integer) As String
        Return Convert.ToString(ComandoProcedimiento("CLI_SP_ObtenerCli_Art_Fac", "@ParCadId", id, "@ParIntOpcion", opcion).ExecuteScalar())
    End Function

    Public Sub ConsultaArt(ByVal idArticulo As String, ByVal nombre As TextBox, ByVal unidad As TextBox, ByVal fc As TextBox)
        nombre.Text = ObtenerCli_Art_Fac(idArticulo, 2)
        unidad.Text = ObtenerCli_Art_Fac(idArticulo, 3)
        fc.Text = ObtenerCli_Art_Fac(idArticulo, 4)
    End Sub

    ''' <summary>Adds the client (or, for "PROS", the branch's prospect) without articles; gives the message to show.</summary>
    Public Function InsertarNuevoCliProy(ByVal movimiento As String, ByVal idSucursal As String, ByVal idCliente As String) As String
        Return Convert.ToString(ComandoProcedimiento("CLI_SP_InsertarNuevoCliProy", "@ParIntMovimiento", movimiento, "@ParCadSucursal", idSucursal, "@ParCadCliente", idCliente).ExecuteScalar())
    End Function

    Private Sub EjecutaLineasProy(ByVal Cm As SqlCommand, ByVal lineas As DataTable)
        AnadeTabla(Cm, "@ParTblLineas", "TipoProyVtasLineas", lineas)
        Cm.ExecuteNonQuery()
    End Sub

    ''' <summary>The client's articles replace theirs in the projection; 1 when they could not be saved (the error is shown).</summary>
    Public Function ActualizarDatosProyCli(ByVal lineas As DataTable, ByVal idSucursal As String, ByVal idCliente As String, ByVal movimiento As String, ByVal opcion As Integer) As Integer
        Try
            EjecutaLineasProy(ComandoProcedimiento("CLI_SP_ActualizarDatosProyCli", "@ParIntMovimiento", movimiento, "@ParCadSucursal", idSucursal, "@ParCadCliente", idCliente), lineas)
            Return 0
        Catch ex As SqlException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error ( ActualizarDatosProyCli )")
            Return 1
        End Try
    End Function

    ''' <summary>The lines given replace all of the projection's; 1 when they could not be saved.</summary>
    Public Function ActualizarDatosProyCliRev(ByVal lineas As DataTable, ByVal movimiento As String) As Integer
        Try
            EjecutaLineasProy(ComandoProcedimiento("CLI_SP_ActualizarDatosProyCliRev", "@ParIntMovimiento", movimiento), lineas)
            Return 0
        Catch ex As SqlException
            Return 1
        End Try
    End Function

    ''' <summary>Appends the projection's articles to the export grid of all projections (12 columns).</summary>
    Public Sub RellenarTableProyAll(ByVal dgv As DataGridView, ByVal movimiento As String, ByVal idVendedor As String, ByVal nomVendedor As String)
        Using rs = Cli_ObtieneRevisionVend(idVendedor, movimiento)
            While rs.Read
                dgv.Rows.Add(Trim(rs("Id_Sucursal")), idVendedor, nomVendedor, "'" & Trim(rs("Id_Cliente")), Trim(rs("NombreC")), "'" & Trim(rs("Articulo")),
                             Trim(rs("NombreA")), Trim(rs("Unidad")), Trim(rs("capacidad_operacion")), FormatNumber(rs("TotalFacturado"), 2),
                             FormatNumber(rs("TotalProyectadoxUnidad"), 2), FormatNumber(rs("TotalProyectadoxLts"), 2))
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Writes the grid (its headers, then its rows) to sheet "Hoja1" of a new workbook, saved where
    ''' the user says. A value that starts with "'" is kept as text, as Excel does.
    ''' </summary>
    Public Sub Exporta_a_Excel_Proyeccion(ByVal dgv As DataGridView)
        Dim dialogo As New SaveFileDialog With {.Filter = "Excel Files |*.xlsx", .FileName = "Proyeccion.xlsx"}
        If dialogo.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim app As New Excel.Application
        Dim libro = app.Workbooks.Add()
        Dim hoja As Excel.Worksheet = libro.Worksheets(1)
        hoja.Name = "Hoja1"
        For c As Integer = 0 To dgv.Columns.Count - 1
            hoja.Cells(1, c + 1) = dgv.Columns(c).HeaderText
            For Each fila As DataGridViewRow In dgv.Rows
                If Not fila.IsNewRow Then hoja.Cells(fila.Index + 2, c + 1) = fila.Cells(c).Value
            Next
        Next
        hoja.Columns.AutoFit()
        libro.SaveAs(dialogo.FileName)
        app.Quit()
    End Sub
End Module
