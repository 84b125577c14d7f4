' Manages sales projections across three tabs: a general grid of projections per seller, year and
' month; the clients of one projection; and the articles projected for one client and branch. Data
' comes from stored-procedure readers returned by Conexiones, is written into DataGridView rows
' with two decimals, and rows are shaded by status or correction flag. Shared fields carry the
' selection between tabs: mov holds the current movement, CvVendedor and CvVendedorNom the seller,
' and Statu the edit state. Statu must be set before Permisos runs, and mov before the client and
' article grids are loaded.
Imports System.Data.SqlClient
Partial Public Class frmProyeccionVtas
    Inherits System.Windows.Forms.Form
#Region "funciones generales"
    ''' <summary>
    ''' Turns Statu into control states. "0", "1" and "5" open editing of articles, clients and the
    ''' per-unit projection column. "3" locks everything except export. "-1" also locks editing but
    ''' enables CmdAceptar so a new projection can be generated. Any other value leaves the controls
    ''' as they were, and each matched branch clears the client combo selection.
    ''' </summary>
    Private Sub Permisos()
        If Statu = "0" Or Statu = "5" Or Statu = "1" Then
            Me.CmdAceptar.Enabled = False
            Me.cmdImportar.Enabled = True
            Me.cmdExportarXLS2.Enabled = True
            Me.BtnBuscarArticulo.Enabled = True
            Me.cmdAgregaaArt.Enabled = True
            Me.cmdQuitarArt.Enabled = True
            Me.Button1.Enabled = True
            GridHistorial.Columns("ColArtProyxUnidad").ReadOnly = False
            Me.txtPoyUVta.Enabled = True
            Me.btn_AddCli.Enabled = True
            Me.Button2.Enabled = True
            Me.cmb_Suc.Enabled = True
            Me.cmb_Cli.Enabled = True
            Me.cmb_Cli.SelectedIndex = -1
        End If
        If Statu = "3" Then
            Me.cmdImportar.Enabled = False
            Me.CmdAceptar.Enabled = False
            Me.cmdExportarXLS2.Enabled = True
            Me.BtnBuscarArticulo.Enabled = False
            Me.cmdAgregaaArt.Enabled = False
            Me.cmdQuitarArt.Enabled = False
            Me.Button1.Enabled = False
            GridHistorial.Columns("ColArtProyxUnidad").ReadOnly = True
            Me.txtPoyUVta.Enabled = False
            Me.btn_AddCli.Enabled = False
            Me.Button2.Enabled = False
            Me.cmb_Suc.Enabled = False
            Me.cmb_Cli.Enabled = False
            Me.cmb_Cli.SelectedIndex = -1
        End If
        If Statu = "-1" Then
            Me.cmdImportar.Enabled = False
            Me.CmdAceptar.Enabled = True
            Me.cmdExportarXLS2.Enabled = True
            Me.BtnBuscarArticulo.Enabled = False
            Me.cmdAgregaaArt.Enabled = False
            Me.cmdQuitarArt.Enabled = False
            Me.Button1.Enabled = False
            GridHistorial.Columns("ColArtProyxUnidad").ReadOnly = True
            txtPoyUVta.Enabled = False
            btn_AddCli.Enabled = False
            Button2.Enabled = False
            Me.cmb_Suc.Enabled = False
            Me.cmb_Cli.Enabled = False
            Me.cmb_Cli.SelectedIndex = -1
        End If
    End Sub
    Private Sub cmd_Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Salir.Click
        MyBase.Dispose()
        Me.Close()
    End Sub
#End Region
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGridGral()
    End Sub
    ''' <summary>
    ''' Reloads the general grid from CLI_SP_ProyVtasGrl for the seller, year and month chosen in
    ''' the query combos, replacing every previous row.
    ''' </summary>
    Private Sub RellenaGridGral()
        On Error GoTo ErrHandler
        Dim rs As SqlDataReader
        Dim Vendedor As String
        If CboVendedorConsulta.Text.Trim.ToUpper <> "TODAS" And CboVendedorConsulta.Text.Trim.Length > 0 Then
            ' A specific seller is taken from SelectedValue, so the combo needs a bound value; if
            ' it is Nothing, Trim raises an error and ErrHandler shows it.
            Vendedor = CboVendedorConsulta.SelectedValue.Trim
        Else
            'SI ES CERO TRAE TODOS
            Vendedor = "0"
        End If
        ' The year is converted implicitly from the combo text, so non-numeric text raises an
        ' error that lands in ErrHandler.
        Dim Ejercicio As Integer = CboEjercicioConsulta.Text
        ' Combo index 0 is the first month, so index + 1 gives the period number, e.g. index 9
        ' sends period 10.
        Dim Periodo As Integer = CboMesConsulta.SelectedIndex + 1
        '29-10-2019
        rs = Conexiones.CLI_SP_ProyVtasGrl(Vendedor, Ejercicio, Periodo)
        Me.Cursor = Cursors.WaitCursor

        Dim Estatus As String
        GridGral.Rows.Clear()
        If rs.HasRows = True Then
            Do While rs.Read
                ' Status codes 1 and 2 share the "Enviado" label, and every code other than 0, 1,
                ' 2 and 5 shows as "Aprobado". RellenarTabClientesMod and cmdEliminar compare
                ' against these exact labels, so renaming one breaks them.
                If rs!Estatus = 0 Then
                    Estatus = "En Captura"
                ElseIf rs!Estatus = 1 Or rs!Estatus = 2 Then
                    Estatus = "Enviado"
                ElseIf rs!Estatus = 5 Then
                    Estatus = "Correcciones"
                Else
                    Estatus = "Aprobado"
                End If
                '11-10-2019 se agrego el tipo de proyeccion (volumen, monto, variacion)
                GridGral.Rows.Add(Trim(rs!Movimiento), Trim(rs!Id_Vendedor), Trim(rs!NomVendedor), rs!Ejercicio, rs!Periodo,
                                  FormatNumber(rs("Facturado Lts."), 2), FormatNumber(rs("Proyectado Lts."), 2), Trim(rs!Tipo), Estatus)
                ' Uses the same split of codes as the label; the row just added is always the last
                ' one, at Count - 1.
                If rs!Estatus = 0 Then
                    GridGral.Rows.Item(GridGral.Rows.Count - 1).DefaultCellStyle.BackColor = Color.MistyRose
                ElseIf rs!Estatus = 1 Or rs!Estatus = 2 Then
                    GridGral.Rows.Item(GridGral.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightBlue
                ElseIf rs!Estatus = 5 Then
                    GridGral.Rows.Item(GridGral.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCoral
                Else
                    GridGral.Rows.Item(GridGral.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGreen
                End If
            Loop
        End If
        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " Registros de Proyeccion Ventas"
        rs.Close()
        rs = Nothing
        Exit Sub
' Restores the cursor and closes the reader if one was opened before showing the error text.
ErrHandler:
        Me.Cursor = Cursors.Default
        If rs IsNot Nothing Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridGral )")
    End Sub
    ''' <summary>
    ''' Opens the client tab only when a projection row is selected, the same as a double click on
    ''' the general grid.
    ''' </summary>
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        If GridGral.CurrentRow IsNot Nothing Then
            RellenarTabClientesMod()
        End If
    End Sub

    Private Sub GridGral_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridGral.CellDoubleClick
        'validar que si existe al menos un vendedor, al darle doble click
        If GridGral.CurrentRow IsNot Nothing Then
            RellenarTabClientesMod()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid for the current filters and refuses a new projection if any listed row
    ''' already has the selected year and month text; otherwise the new-projection tab is prepared.
    ''' </summary>
    Private Sub cmdNuevo_Click(sender As Object, e As EventArgs) Handles cmdNuevo.Click
        If CboVendedorConsulta.Text <> "TODOS" Then
            RellenaGridGral()
            If GridGral.RowCount > 0 Then
                For gr = 0 To GridGral.RowCount - 1
                    ' Period is compared as text against the month combo, so the grid period must
                    ' hold the same month name the combo shows.
                    If GridGral.Item("ColEjercicio", gr).Value.ToString = CboEjercicioConsulta.Text.ToString And
                        GridGral.Item("ColPeriodo", gr).Value.ToString = CboMesConsulta.Text.ToString Then
                        MsgBox("Vendedor con proyección ya generada.")
                        Exit Sub
                    End If
                Next
                RellenarTabClientesNuev()
            Else
                RellenarTabClientesNuev()
            End If
        Else
            MsgBox("Sin vendedor seleccionado..")
        End If
    End Sub

    Private Sub cmdEliminar_Click(sender As Object, e As EventArgs) Handles cmdEliminar.Click
        '8-8-2019
        If GridGral.CurrentRow IsNot Nothing Then
            ' Only rows labelled "En Captura", status code 0, can be deleted.
            If GridGral.Item("Col_stat", GridGral.CurrentCell.RowIndex).Value.ToString = "En Captura" Then
                If MessageBox.Show("¿Realmente desea eliminar esta proyección?", "Confirmación",
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                    Dim movimiento As String = GridGral.Item("ColMovimiento", GridGral.CurrentCell.RowIndex).Value.ToString
                    ' Both statements run as one batch sharing the @Movimiento parameter, removing
                    ' the header and its per-client/article detail rows for that movement.
                    Dim sSQL As String = " DELETE FROM Cli_ProyVtas WHERE Movimiento = @Movimiento "
                    sSQL &= " DELETE FROM Cli_ProyVtasxClixArt WHERE Movimiento = @Movimiento "
                    Dim cmmFac As New SqlCommand(sSQL, Glb_cnnServer())
                    cmmFac.Parameters.AddWithValue("@Movimiento", movimiento)
                    cmmFac.ExecuteNonQuery()
                    ' Reloads the general grid so the deleted projection disappears from it.
                    RellenaGridGral()
                End If
            Else
                MsgBox("La proyección se encuentra en revisión, no puede ser eliminada.")
            End If
        Else
            MsgBox("Seleccione una proyección..")
        End If
    End Sub
    ''' <summary>
    ''' Copies the selected general row into the shared seller fields and sFacturado, fills the
    ''' branch combo for that seller, turns the status label back into a Statu code and the month
    ''' name into a number, then opens the client tab. A row labelled "Enviado" always becomes "1",
    ''' even when its stored code was 2.
    ''' </summary>
    Private Sub RellenarTabClientesMod()
        Dim Movimiento As String = GridGral.Item("ColMovimiento", GridGral.CurrentCell.RowIndex).Value.ToString
        Dim VendedorNom As String = GridGral.Item("ColNomVendedor", GridGral.CurrentCell.RowIndex).Value.ToString
        Dim Statu1 As String = GridGral.Item("Col_stat", GridGral.CurrentCell.RowIndex).Value.ToString
        sFacturado = GridGral.Item("ColTotalFacturado", GridGral.CurrentCell.RowIndex).Value.ToString
        Dim StrPeriodo As String = GridGral.Item("ColPeriodo", GridGral.CurrentCell.RowIndex).Value.ToString
        Dim intPeriodo As Integer
        Dim StrEjercicio As String = GridGral.Item("ColEjercicio", GridGral.CurrentCell.RowIndex).Value.ToString
        '9-10-2019
        CvVendedor = GridGral.Item("ColId_Vendedor", GridGral.CurrentCell.RowIndex).Value.ToString
        CvVendedorNom = GridGral.Item("ColNomVendedor", GridGral.CurrentCell.RowIndex).Value.ToString
        Conexiones.ObtieneSucursalesVendCli(Me.cmb_Suc, CvVendedor)
        '9-10-2019
        If Statu1 = "En Captura" Then
            Statu = "0"
        ElseIf Statu1 = "Enviado" Then
            Statu = "1"
        ElseIf Statu1 = "Aprobado" Then
            Statu = "3"
        ElseIf Statu1 = "Correcciones" Then
            Statu = "5"
        End If
        ' A month name that matches no case leaves intPeriodo at 0, which never equals next month,
        ' so the projection becomes read-only unless it is in corrections.
        Select Case StrPeriodo
            Case "Enero" : intPeriodo = 1
            Case "Febrero" : intPeriodo = 2
            Case "Marzo" : intPeriodo = 3
            Case "Abril" : intPeriodo = 4
            Case "Mayo" : intPeriodo = 5
            Case "Junio" : intPeriodo = 6
            Case "Julio" : intPeriodo = 7
            Case "Agosto" : intPeriodo = 8
            Case "Septiembre" : intPeriodo = 9
            Case "Octubre" : intPeriodo = 10
            Case "Noviembre" : intPeriodo = 11
            Case "Diciembre" : intPeriodo = 12
        End Select

        ' Only a projection for next month stays editable; any other month, or the same month of
        ' another year, is forced to "3" (read-only) unless it is in corrections. Month Mod 12
        ' makes December wrap to January: 12 Mod 12 = 0, plus 1 gives 1.
        If (intPeriodo <> (DateTime.Now.Month Mod 12) + 1 Or StrEjercicio <> DateTime.Now.AddMonths(1).Year.ToString) And Statu <> 5 Then
            Statu = 3
        End If

        '9-10-2019
        Call Permisos()
        '9-10-2019
        TabPageIndex = 1
        ' Switches to the client tab; TabPageIndex is kept in step with the selected tab.
        SStab.SelectedIndex = TabPageIndex
        '9-10-2019
        CboVendedor.Text = VendedorNom
        CboEjercicio.Text = StrEjercicio
        CboMes.Text = StrPeriodo
        ' Loads the client rows and, through RellenaGridCli, sets mov to this movement.
        RellenaGridCli(Movimiento)
    End Sub
    ''' <summary>
    ''' Returns to the client tab reusing Statu, CvVendedorNom and mov from the previous selection;
    ''' year and month come from the query combos rather than from a grid row.
    ''' </summary>
    Private Sub RellenarTabClientesMod2()
        '9-10-2019
        Call Permisos()
        TabPageIndex = 1
        SStab.SelectedIndex = TabPageIndex
        CboVendedor.Text = CvVendedorNom
        CboEjercicio.Text = CboEjercicioConsulta.Text
        CboMes.Text = CboMesConsulta.Text
        ' Reloads the clients with mov so totals reflect any change made on the article tab.
        RellenaGridCli(mov)
    End Sub
    ''' <summary>
    ''' Prepares a projection that does not exist yet: Statu "-1" makes Permisos enable only
    ''' CmdAceptar among the edit buttons, and GridDet is not loaded here.
    ''' </summary>
    Private Sub RellenarTabClientesNuev()
        Statu = "-1"
        '9-10-2019
        CvVendedorNom = CboVendedorConsulta.Text
        CvVendedor = CboVendedorConsulta.SelectedValue.ToString
        TabPageIndex = 1
        SStab.SelectedIndex = TabPageIndex
        CboVendedor.Text = CvVendedorNom
        CboEjercicio.Text = CboEjercicioConsulta.Text
        CboMes.Text = CboMesConsulta.Text
        Call Permisos()
    End Sub

    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
        Dim bandera As Integer = 0
        For Each fl As DataGridViewRow In GridDet.Rows
            ' The projected value is compared as text, so only the four listed zero spellings set
            ' bandera; a value shown as "0.0000" would not.
            If fl.Cells("Proyectado").Value.ToString = "0.00" Or fl.Cells("Proyectado").Value.ToString = "0.0" _
            Or fl.Cells("Proyectado").Value.ToString = "0" Or fl.Cells("Proyectado").Value.ToString = "0.000" Then
                bandera = 1
            End If
        Next
        ' An empty client grid counts the same as a zero projection.
        If GridDet.Rows.Count = 0 Then
            bandera = 1
        End If
        ' Select Case True takes the first true case. A zero or empty projection in capture ("0"
        ' or "5") goes to state 3, and mail is sent only when bandera is 0 and the status is "0"
        ' or "5". Any other status, as a sent projection or one not generated yet, is left
        ' unchanged.
        Select Case True
            Case (bandera = 1) And (Statu = "0" Or Statu = "5")
                Conexiones.ActualizaOperacionAct(3, mov)
            Case (bandera = 0) And (Statu = "0")
                Conexiones.ActualizaOperacionAct(0, mov)
                Conexiones.ComprMailProy(mov)
            Case (bandera = 0) And (Statu = "5")
                Conexiones.ActualizaOperacionAct(1, mov)
                Conexiones.ComprMailProy(mov)
        End Select
        ' Returns to the general tab and resets the client-tab labels before reloading the list
        ' with the new status.
        TabPageIndex = 0
        SStab.SelectedIndex = TabPageIndex
        CboVendedor.Text = ""
        CboEjercicio.Text = ""
        CboMes.Text = ""
        lblNumRegistro.Text = "0"
        lblFacturadoA.Text = "0"
        lblProyectadoA.Text = "0"
        GridDet.Rows.Clear()
        ' Permisos runs with Statu unchanged, so the controls keep the state of the projection
        ' just closed.
        Call Permisos()
        RellenaGridGral()
    End Sub
    ''' <summary>
    ''' Sets mov before reading, so later article loads and status updates use this movement even
    ''' when the read fails.
    ''' </summary>
    Private Sub RellenaGridCli(ByVal Movimiento As String)
        On Error GoTo ErrHandler
        mov = Movimiento
        Dim rs As SqlDataReader
        rs = Conexiones.CLI_SP_ProyVtasGrl_1(Movimiento)
        Me.Cursor = Cursors.WaitCursor
        Dim num As Integer = 0
        GridDet.Rows.Clear()
        If rs.HasRows = True Then
            Do While rs.Read
                GridDet.Rows.Add(Trim(rs!Id_Sucursal), Trim(rs!Id_Cliente), Trim(rs!Nombre), FormatNumber(rs("Facturado Lts."), 2), FormatNumber(rs("Proyectado Lts."), 2))
                ' Rows whose Corr value is 1 or more are shaded coral as needing correction.
                If FormatNumber(rs!Corr, 1) >= 1 Then
                    GridDet.Rows.Item(GridDet.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCoral
                End If
                num += 1
            Loop
        End If
        Me.lblNumRegistro.Text = num.ToString
        ' Totals are summed from the grid cells, so they use the rounded two-decimal values shown,
        ' e.g. 10.004 and 5.004 appear as 10.00 and 5.00 and total 15.00.
        Me.lblFacturadoA.Text = GridDet.Rows.Cast(Of DataGridViewRow).Sum(Function(x) Convert.ToDecimal(x.Cells("Facturado").Value)).ToString
        Me.lblProyectadoA.Text = GridDet.Rows.Cast(Of DataGridViewRow).Sum(Function(x) Convert.ToDecimal(x.Cells("Proyectado").Value)).ToString
        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " Registros"
        rs.Close()
        rs = Nothing
        Exit Sub
ErrHandler:
        Me.Cursor = Cursors.Default
        If rs IsNot Nothing Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridCli )")
    End Sub
    ''' <summary>
    ''' Sends company, seller, query year, month number and user to CLI_SP_InsertaProyVtas. Element
    ''' 0 of the result is used as the movement and element 1 as a flag where 1 means failure.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        On Error GoTo ErrHandler
        Dim Id As String() = Conexiones.CLI_SP_InsertaProyVtas({Glb_Id_Empresa, CvVendedor, CboEjercicioConsulta.Text.ToString, (CboMesConsulta.SelectedIndex + 1).ToString, CStr(Glb_Id_Usuario)})
        If Id(1) = 1 Then
            MsgBox("Error al generar la proyeccion.")
            Exit Sub
        End If
        ' Loads the client rows of the new movement, then mov is read again through ObtenerMov for
        ' the same seller, year and month, replacing the value set by RellenaGridCli.
        RellenaGridCli(Id(0))
        mov = Conexiones.ObtenerMov(CvVendedor, CboEjercicioConsulta.Text, CStr(CboMesConsulta.SelectedIndex + 1))
        ' Status "0" makes the new projection editable through Permisos, and the general grid is
        ' reloaded to list it.
        Statu = "0"
        Call Permisos()
        RellenaGridGral()
        Conexiones.ObtieneSucursalesVendCli(Me.cmb_Suc, CvVendedor)
        Exit Sub
ErrHandler:
        Me.Cursor = Cursors.Default
        Id = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GENERAR PROYECCION AUTOMATICA )")
    End Sub

#Region "TAB3"
    Private Sub GridDet_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridDet.CellDoubleClick
        If GridDet.CurrentRow IsNot Nothing Then
            RellenarTAB3()
        End If
    End Sub
    ''' <summary>
    ''' Takes client, name and branch from the selected client row, loads the article grid and the
    ''' comparison table for the current mov, and opens the article tab.
    ''' </summary>
    Private Sub RellenarTAB3()
        Dim Cliente As String = GridDet.Item("Id_Cliente", GridDet.CurrentCell.RowIndex).Value.ToString
        NomCliente = GridDet.Item("Nombre", GridDet.CurrentCell.RowIndex).Value.ToString
        Dim Sucursal As String = GridDet.Item("ColId_Sucursal", GridDet.CurrentCell.RowIndex).Value.ToString

        '9-10-2019
        RellenaGridCliente(Cliente, Sucursal)
        RellenarTableCom(Cliente, Sucursal)
        TxtIdCliente.Text = Cliente
        txtSucursal.Text = Sucursal
        TabPageIndex = 2
        SStab.SelectedIndex = TabPageIndex
    End Sub

    ''' <summary>
    ''' Rebuilds DTableComp on every call, clearing rows before columns, with client, article,
    ''' per-unit projection and the corrections flag from the same procedure used by
    ''' RellenaGridCliente.
    ''' </summary>
    Private Sub RellenarTableCom(ByVal cliente As String, ByVal Sucursal As String)
        On Error GoTo ErrHandler
        '06-05-2019
        DTableComp.Rows.Clear()
        DTableComp.Columns.Clear()
        DTableComp.Columns.Add("Id_Cliente")
        DTableComp.Columns.Add("Articulo")
        DTableComp.Columns.Add("ProyectadoxUnidad")
        '06-05-2019
        DTableComp.Columns.Add("corregir")
        Dim rs As SqlDataReader
        rs = Conexiones.CLI_SP_ProyVtasGrl_2(mov, cliente, Sucursal)
        Me.Cursor = Cursors.WaitCursor
        If rs.HasRows = True Then
            Do While rs.Read
                '06-05-2019
                DTableComp.Rows.Add(cliente, Trim(rs!Articulo), FormatNumber(rs!ProyectadoxUnidad, 2), rs!corregir)
            Loop
        End If
        Me.Cursor = Cursors.Default
        rs.Close()
        rs = Nothing
        Exit Sub
ErrHandler:
        Me.Cursor = Cursors.Default
        If rs IsNot Nothing Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenarTableCom )")
    End Sub
    ''' <summary>
    ''' Loads the article grid for one client and branch of the current movement, replacing earlier
    ''' rows; Contador runs after all rows are added.
    ''' </summary>
    Private Sub RellenaGridCliente(ByVal cliente As String, ByVal Sucursal As String)
        On Error GoTo ErrHandler
        Dim rs As SqlDataReader
        rs = Conexiones.CLI_SP_ProyVtasGrl_2(mov, cliente, Sucursal)
        Me.Cursor = Cursors.WaitCursor
        GridHistorial.Rows.Clear()
        If rs.HasRows = True Then
            Do While rs.Read
                GridHistorial.Rows.Add(Trim(rs!Articulo), Trim(rs!Nombre), Trim(rs!unidadvta), Trim(rs!Factor), FormatNumber(rs!Facturado, 2),
                                       FormatNumber(rs!ProyectadoxUnidad, 2), FormatNumber(rs!ProyectadoxLts, 2))
                '06-05-2019
                If rs!corregir = 1 Then
                    GridHistorial.Rows.Item(GridHistorial.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCoral
                End If
            Loop
        End If
        Call Contador()
        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " Registros"
        rs.Close()
        rs = Nothing
        Exit Sub
ErrHandler:
        Me.Cursor = Cursors.Default
        If rs IsNot Nothing Then rs.Close()
        rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaGridCliente )")
    End Sub
#End Region
    ''' <summary>
    ''' Goes back to the client tab through RellenarTabClientesMod2, then clears the article grid
    ''' and every article-tab field so the next client starts empty.
    ''' </summary>
    Private Sub CmdRegresar_Click(sender As Object, e As EventArgs) Handles CmdRegresar.Click
        '9-10-2019
        Call RellenarTabClientesMod2()
        GridHistorial.Rows.Clear()
        TxtCodigoArticulo.Text = ""
        txtUnidadVta.Text = ""
        txtFC.Text = ""
        TxtNombreArticulo.Text = ""
        txtPoyUVta.Text = ""
        txtNumRegArticulos.Text = "0"
        txtFacturadoTArt.Text = "0"
        txtProyectadoTArt.Text = "0"
        TxtIdCliente.Text = ""
        txtSucursal.Text = ""
    End Sub
End Class
