' Serves the history tab of the sales-projection review form. The company, region, zone and branch
' lists feed each other, and the query button loads the matching projection movements into
' dgv_h_main with totals for billed and projected amounts. Clicking a movement loads its line
' detail into dgv_H_det. The export buttons copy reader rows into temporary grids and pass them to
' Exporta_a_Excel_Proyeccion while BackgroundWorker1 shows a wait dialog. The apply button turns
' the status text shown in the main grid back into numeric codes and sends them for update, and
' each handler that opens a SqlDataReader closes it on both the normal path and the error path.
Imports System.ComponentModel

Partial Public Class FrmRevProyVtas
    Inherits Form

    Private Sub btn_H_consulta_Click(sender As Object, e As EventArgs) Handles btn_H_consulta.Click
        On Error GoTo ErrorHandler
        ' The company and branch selections go to the query as two five-column tables. Each
        ' selected item becomes one row, with its text in Campo1 and empty strings in the other
        ' four columns.
        Dim dtEmpresas As DataTable = New DataTable()
        dtEmpresas.Columns.Add("Campo1")
        dtEmpresas.Columns.Add("Campo2")
        dtEmpresas.Columns.Add("Campo3")
        dtEmpresas.Columns.Add("Campo4")
        dtEmpresas.Columns.Add("Campo5")
        Dim dtSucursal As DataTable = New DataTable()
        dtSucursal.Columns.Add("Campo1")
        dtSucursal.Columns.Add("Campo2")
        dtSucursal.Columns.Add("Campo3")
        dtSucursal.Columns.Add("Campo4")
        dtSucursal.Columns.Add("Campo5")
        Dim i As Integer
        ' If nothing is selected in a list, its table has no rows but is still passed with its
        ' column shape.
        For i = 0 To lb_H_empresa.SelectedItems.Count - 1
            Dim empresa As String = lb_H_empresa.SelectedItems(i)
            dtEmpresas.Rows.Add(empresa, "", "", "", "")
        Next

        Dim j As Integer
        For j = 0 To lb_H_sucursal.SelectedItems.Count - 1
            Dim sucursal As String = lb_H_sucursal.SelectedItems(j)
            dtSucursal.Rows.Add(sucursal, "", "", "", "")
        Next
        Dim estatus As Integer = 0
        Select Case cmb_H_estatus.Text
            Case "TODOS"
                estatus = 10
            Case "SIN CAPTURA"
                estatus = -1
            Case "EN CAPTURA"
                estatus = 0
            Case "EN REVISIÓN"
                estatus = 1
            Case "APROBADA COORDINACIÓN "
                estatus = 2
            Case "FINALIZADO"
                estatus = 3
        End Select

        Dim Rs As SqlClient.SqlDataReader
        Dim sEstatus As String
        ' With the branch filter checked, the per-branch query runs. The period sent is the
        ' combo's zero-based index plus one, so the first period listed is sent as 1.
        If Me.chkFiltroSucursal.Checked = True Then
            Rs = Cli_ProyVentasPendientesxSucursal(cmb_H_ejercicio.Text, cmb_H_periodo.SelectedIndex + 1, dtEmpresas, dtSucursal, estatus, txt_idVendedor.Text)
        Else
            Rs = Cli_ProyVentasPendientes(cmb_H_ejercicio.Text, cmb_H_periodo.SelectedIndex + 1, dtEmpresas, dtSucursal, estatus, txt_idVendedor.Text)
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared before the reader is checked, so a query with no results leaves an
        ' empty grid and zero totals.
        dgv_h_main.Rows.Clear()
        If Rs.HasRows = True Then
            Dim fct As Double = 0
            Dim pca As Double = 0
            While Rs.Read()
                ' Turns each row's numeric status back into display text. Codes 0 and 5 both show
                ' as "En Captura", and -1 or any unknown code shows as "N/A".
                Select Case Rs.Item("Estatus")
                    Case -1
                        sEstatus = "N/A"
                    Case 0
                        sEstatus = "En Captura"
                    Case 1
                        sEstatus = "Pendiente Revisión"
                    Case 2
                        sEstatus = "Aprobado Coordinación"
                    Case 3
                        sEstatus = "Finalizado"
                    Case 5
                        sEstatus = "En Captura"
                    Case Else
                        sEstatus = "N/A"
                End Select
                ' The eight values follow the grid's column order, so the status text ends up in
                ' cell index 7, which the checks below read.
                dgv_h_main.Rows.Add(Trim(Rs.Item("Movimiento")),
                                Trim(Rs.Item("id_empresa")),
                                Trim(Rs.Item("Sucursal")),
                                Trim(Rs.Item("id_vendedor")),
                                Trim(Rs.Item("nombre")),
                                Format(Rs.Item("Facturado"), "#,##0.00"),
                                Format(Rs.Item("Proyectado"), "#,##0.00"),
                                sEstatus
                                )
                ' Rows with no capture (status -1) are tinted MistyRose so they stand out from
                ' movements that exist.
                If Rs.Item("Estatus") = -1 Then
                    dgv_h_main.Rows(dgv_h_main.Rows.Count - 1).DefaultCellStyle.BackColor = Color.MistyRose
                End If
                ' Users with the "Coordinador vts" profile cannot edit the status of a finalized
                ' movement. Rows marked "N/A" are locked for every profile.
                If Glb_PerfilUsuario = "Coordinador vts" Then
                    If dgv_h_main.Rows(dgv_h_main.Rows.Count - 1).Cells(7).Value.ToString = "Finalizado" Then
                        dgv_h_main.Rows(dgv_h_main.Rows.Count - 1).Cells(7).ReadOnly = True
                    End If
                End If
                If dgv_h_main.Rows(dgv_h_main.Rows.Count - 1).Cells(7).Value.ToString = "N/A" Then
                    dgv_h_main.Rows(dgv_h_main.Rows.Count - 1).Cells(7).ReadOnly = True
                End If
                ' The totals add the raw reader values, not the formatted text. For example, rows
                ' billed 1200.5 and 300 give lbl_TF1 the text "1,500.50".
                fct = fct + Rs.Item("Facturado")
                pca = pca + Rs.Item("Proyectado")
            End While
            lbl_TF1.Text = Format(fct, "#,##0.00")
            lbl_TP1.Text = Format(pca, "#,##0.00")
        Else
            lbl_TF1.Text = "0.00"
            lbl_TP1.Text = "0.00"
        End If
        Me.Cursor = Cursors.Default
        ' The product name and the tab title are joined with no separator.
        Me.Text = My.Application.Info.ProductName & "Historial de Proyecciones"
        Rs.Close()
        Rs = Nothing
        ' Sizes the left splitter pane to fit the visible grid columns plus a 10-pixel margin. For
        ' example, visible widths 100, 200 and 150 give a SplitterDistance of 460.
        Dim totalWidth As Integer = 0
        Dim column As DataGridViewColumn
        For Each column In dgv_h_main.Columns
            If column.Visible Then
                totalWidth += column.Width
            End If
        Next
        SplitContainer2.SplitterDistance = totalWidth + 10
        Exit Sub
' Restores the cursor and closes the reader only if the query got far enough to assign it, then
' shows the error text.
ErrorHandler:
        Me.Cursor = Cursors.Default
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( RellenaHistorial )")
    End Sub

    Private Sub chk_H_Empresa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_H_Empresa.CheckedChanged
        ' Checking the box selects every entry through VOficina.seleccionarTodo, and unchecking it
        ' clears the selection. Either way, the list's SelectedIndexChanged handler can then
        ' refill the lists below it.
        If chk_H_Empresa.Checked Then VOficina.seleccionarTodo(lb_H_empresa) Else lb_H_empresa.ClearSelected()
    End Sub

    Private Sub chk_H_Region_CheckedChanged(sender As Object, e As EventArgs) Handles chk_H_Region.CheckedChanged
        If chk_H_Region.Checked Then VOficina.seleccionarTodo(lb_H_region) Else lb_H_region.ClearSelected()
    End Sub

    Private Sub chk_H_Zona_CheckedChanged(sender As Object, e As EventArgs) Handles chk_H_Zona.CheckedChanged
        If chk_H_Zona.Checked Then VOficina.seleccionarTodo(lb_H_zona) Else lb_H_zona.ClearSelected()
    End Sub

    Private Sub chk_H_Sucursal_CheckedChanged(sender As Object, e As EventArgs) Handles chk_H_Sucursal.CheckedChanged
        If chk_H_Sucursal.Checked Then VOficina.seleccionarTodo(lb_H_sucursal) Else lb_H_sucursal.ClearSelected()
    End Sub

    Private Sub lb_H_empresa_MouseDown(sender As Object, e As MouseEventArgs) Handles lb_H_empresa.MouseDown
        If Control.ModifierKeys = Keys.Control Or (Control.ModifierKeys = Keys.Control Or e.Button = MouseButtons.Left) Then
            lb_H_empresa.SelectionMode = SelectionMode.MultiExtended

        ElseIf e.Button = MouseButtons.Left Then
            lb_H_empresa.SelectionMode = SelectionMode.MultiSimple
        End If
    End Sub

    Private Sub lb_H_region_MouseDown(sender As Object, e As MouseEventArgs) Handles lb_H_region.MouseDown
        If Control.ModifierKeys = Keys.Control Or (Control.ModifierKeys = Keys.Control Or e.Button = MouseButtons.Left) Then
            lb_H_region.SelectionMode = SelectionMode.MultiExtended

        ElseIf e.Button = MouseButtons.Left Then
            lb_H_region.SelectionMode = SelectionMode.MultiSimple
        End If
    End Sub

    Private Sub lb_H_zona_MouseDown(sender As Object, e As MouseEventArgs) Handles lb_H_zona.MouseDown
        If Control.ModifierKeys = Keys.Control Or (Control.ModifierKeys = Keys.Control Or e.Button = MouseButtons.Left) Then
            lb_H_zona.SelectionMode = SelectionMode.MultiExtended

        ElseIf e.Button = MouseButtons.Left Then
            lb_H_zona.SelectionMode = SelectionMode.MultiSimple
        End If
    End Sub

    Private Sub lb_H_sucursal_MouseDown(sender As Object, e As MouseEventArgs) Handles lb_H_sucursal.MouseDown
        If Control.ModifierKeys = Keys.Control Or (Control.ModifierKeys = Keys.Control Or e.Button = MouseButtons.Left) Then
            lb_H_sucursal.SelectionMode = SelectionMode.MultiExtended

        ElseIf e.Button = MouseButtons.Left Then
            lb_H_sucursal.SelectionMode = SelectionMode.MultiSimple
        End If
    End Sub

    Private Sub lb_H_empresa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lb_H_empresa.SelectedIndexChanged
        ' Changing the company selection makes every lower level out of date. Their select-all
        ' boxes are unchecked and their items removed before regions are reloaded for the selected
        ' companies.
        chk_H_Region.Checked = False
        chk_H_Zona.Checked = False
        chk_H_Sucursal.Checked = False
        lb_H_region.Items.Clear()
        lb_H_zona.Items.Clear()
        lb_H_sucursal.Items.Clear()
        ' Only the region list is refilled here. Zones and branches stay empty until a region, and
        ' then a zone, is selected.
        LlenarGridConRegionMulti(lb_H_region, lb_H_empresa)
    End Sub

    Private Sub lb_H_region_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lb_H_region.SelectedIndexChanged
        ' Same cascade one level down. Zones are rebuilt from both the selected regions and the
        ' selected companies.
        chk_H_Zona.Checked = False
        chk_H_Sucursal.Checked = False
        lb_H_zona.Items.Clear()
        lb_H_sucursal.Items.Clear()
        LlenarGridConZonaMulti(lb_H_zona, lb_H_region, lb_H_empresa)
    End Sub

    Private Sub lb_H_zona_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lb_H_zona.SelectedIndexChanged
        ' Branches are rebuilt from the selected companies and zones. The region selection is not
        ' passed at this level.
        chk_H_Sucursal.Checked = False
        lb_H_sucursal.Items.Clear()
        LlenarSucDataListEmpMulti(lb_H_sucursal, lb_H_empresa, lb_H_zona)
    End Sub

    ''' <summary>
    ''' Loads the detail lines for the movement in the current cell's row. With the branch filter
    ''' checked, that row's branch is passed too, so only that branch's lines come back.
    ''' </summary>
    Private Sub dgv_h_main_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_h_main.CellClick
        On Error GoTo ErrorHandler
        Dim RsMain As SqlClient.SqlDataReader
        If Me.chkFiltroSucursal.Checked = True Then
            RsMain = Cli_ObtieneRevisionHistbySucursal(dgv_h_main.Item("Col_H_Movimientos", dgv_h_main.CurrentCell.RowIndex).Value.ToString, dgv_h_main.Item("colSucursal", dgv_h_main.CurrentCell.RowIndex).Value.ToString)
        Else
            RsMain = Cli_ObtieneRevisionHist(dgv_h_main.Item("Col_H_Movimientos", dgv_h_main.CurrentCell.RowIndex).Value.ToString)
        End If

        Me.Cursor = Cursors.WaitCursor
        dgv_H_det.Rows.Clear()
        If RsMain.HasRows = True Then
            Dim fct As Double = 0
            Dim pca As Double = 0
            While RsMain.Read()
                ' DBNull amounts are replaced by "0" before FormatNumber, so empty totals show as
                ' 0.00 instead of raising an error.
                dgv_H_det.Rows.Add(Trim(RsMain.Item("Id_Sucursal")),
                               Trim(RsMain.Item("Id_Cliente")),
                               Trim(RsMain.Item("NombreC")),
                               Trim(RsMain.Item("Articulo")),
                               Trim(RsMain.Item("NombreA")),
                               Trim(RsMain.Item("Unidad")),
                               Trim(RsMain.Item("capacidad_operacion")),
                               FormatNumber(IIf(RsMain.Item("TotalFacturado") Is DBNull.Value, "0", RsMain.Item("TotalFacturado")), 2),
                               FormatNumber(IIf(RsMain.Item("TotalProyectadoxUnidad") Is DBNull.Value, "0", RsMain.Item("TotalProyectadoxUnidad")), 2),
                               FormatNumber(IIf(RsMain.Item("TotalProyectadoxLts") Is DBNull.Value, "0", RsMain.Item("TotalProyectadoxLts")), 2)
                        )
                ' fct is overwritten on every row, so lbl_TF2 shows the PromFct of the last row
                ' read. pca adds up TotalProyectadoxLts across all rows.
                fct = FormatNumber(IIf(RsMain.Item("PromFct") Is DBNull.Value, "0", RsMain.Item("PromFct")), 2)
                pca += FormatNumber(IIf(RsMain.Item("TotalProyectadoxLts") Is DBNull.Value, "0", RsMain.Item("TotalProyectadoxLts")), 2)
            End While
            lbl_TF2.Text = Format(fct, "#,##0.00")
            lbl_TP2.Text = Format(pca, "#,##0.00")
        Else
            lbl_TF2.Text = "0.00"
            lbl_TP2.Text = "0.00"
        End If
        Me.Cursor = Cursors.Default
        RsMain.Close()
        RsMain = Nothing
        Exit Sub
ErrorHandler:
        Me.Cursor = Cursors.Default
        If RsMain IsNot Nothing Then RsMain.Close()
        RsMain = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ProyeccionRevisar )")
    End Sub

    Private Sub btn_H_Buscar_Click(sender As Object, e As EventArgs) Handles btn_H_Buscar.Click
        ' The selector dialog is modal. After it closes, the vendor id and name are read from
        ' sId_VendedorSel and sNombre_VendedorSel, which the dialog is expected to have set.
        Dim ventana_sv = New frmSelVendedor()
        ventana_sv.ShowDialog()
        txt_idVendedor.Text = sId_VendedorSel
        txt_Vendedor.Text = sNombre_VendedorSel
    End Sub

    Private Sub txt_idVendedor_TextChanged(sender As Object, e As EventArgs) Handles txt_idVendedor.TextChanged
        ' Clears the vendor name when the id box is empty or holds a single space, so a name is
        ' not left behind without an id.
        If txt_idVendedor.Text.Length = 0 Or txt_idVendedor.Text = " " Then
            txt_Vendedor.Clear()
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Starts the wait dialog on the worker thread. RunWorkerAsync raises an error if the
        ' worker is still busy, so a previous ReportProgress(100) must have closed the dialog
        ' first.
        BackgroundWorker1.RunWorkerAsync()
        On Error GoTo ErrorHandler
        Dim mov As String
        ' The movement and vendor id come from the row of the current cell in the main grid.
        mov = dgv_h_main.Item("Col_H_Movimientos", dgv_h_main.CurrentCell.RowIndex).Value.ToString
        Dim Rs As SqlClient.SqlDataReader
        Rs = Cli_ObtieneRevisionVend(dgv_h_main.Item("Col_H_IdVen", dgv_h_main.CurrentCell.RowIndex).Value.ToString, mov)

        Dim cont As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        If Rs.HasRows = True Then
            ' The grid is built in memory only to carry the detail lines to the export routine.
            ' Its column order matches the values added per row below.
            Dim reporte As DataGridView = New DataGridView()
            reporte.RowHeadersVisible = False
            reporte.Columns.Add("Sucursal", "Sucursal")
            reporte.Columns.Add("Id_Cliente", "Id Cliente")
            reporte.Columns.Add("Cliente", "Cliente")
            reporte.Columns.Add("Id_Articulo", "Id Articulo")
            reporte.Columns.Add("Articulo", "Articulo")
            reporte.Columns.Add("Unidad_Vta", "Unidad Vta")
            reporte.Columns.Add("FC", "Factor Conversion")
            reporte.Columns.Add("Facturado_Lts", "Facturado Lts")
            reporte.Columns.Add("ProyectadosxUnidad", "Proyectados x Unidad")
            reporte.Columns.Add("ProyectadosxLts", "Proyectados xL ts")
            While Rs.Read()
                ' The client and article ids get a leading apostrophe, unlike the other text
                ' columns.
                reporte.Rows.Add(Trim(Rs.Item("Id_Sucursal")),
                              "'" & Trim(Rs.Item("Id_Cliente").ToString),
                               Trim(Rs.Item("NombreC")),
                               "'" & Trim(Rs.Item("Articulo").ToString),
                               Trim(Rs.Item("NombreA")),
                               Trim(Rs.Item("Unidad")),
                               Trim(Rs.Item("capacidad_operacion")),
                               FormatNumber(IIf(Rs.Item("TotalFacturado") Is DBNull.Value, "0", Rs.Item("TotalFacturado")), 2),
                               FormatNumber(IIf(Rs.Item("TotalProyectadoxUnidad") Is DBNull.Value, "0", Rs.Item("TotalProyectadoxUnidad")), 2),
                               FormatNumber(IIf(Rs.Item("TotalProyectadoxLts") Is DBNull.Value, "0", Rs.Item("TotalProyectadoxLts")), 2)
                        )
                cont = cont + 1
            End While
            ' Export only runs when the reader had rows. If the reader is empty, the procedure
            ' ends quietly without the message on this line.
            If reporte.Rows.Count = 0 Then
                MessageBox.Show("No se puede exportar a excel porque no hay registros")
            Else
                Exporta_a_Excel_Proyeccion(reporte)
            End If
        End If
        Me.Cursor = Cursors.Default
        Rs.Close()
        Rs = Nothing
        ' Progress 100 is the signal the ProgressChanged handler uses to close the wait dialog. It
        ' is also sent on the error path so the dialog is always dismissed.
        BackgroundWorker1.ReportProgress(100)
        Exit Sub
ErrorHandler:
        BackgroundWorker1.ReportProgress(100)
        Me.Cursor = Cursors.Default
        If Rs IsNot Nothing Then Rs.Close()
        Rs = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( cmdExportarXLS2_Click_Historial )")
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on the worker thread and blocks there for as long as the modal dialog stays open.
        ' The worker's run ends only after ProgressChanged closes _modalInicio.
        Control.CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Only the value 100 closes the dialog. Any other progress value is ignored.
        If e.ProgressPercentage = 100 Then
            Control.CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        BackgroundWorker1.RunWorkerAsync()
        Dim mov, vnd, nVnd As String
        On Error GoTo ErrorHandler
        ' Unlike the single-movement export, this grid also carries vendor id and name columns,
        ' because it gathers lines for every movement in the main grid.
        Dim reporte As DataGridView = New DataGridView()
        reporte.RowHeadersVisible = False
        reporte.Columns.Add("Sucursal", "Sucursal")
        reporte.Columns.Add("ID_Vend", "Id Vendedor")
        reporte.Columns.Add("NomVend", "Vendedor")
        reporte.Columns.Add("Id_Cliente", "Id Cliente")
        reporte.Columns.Add("Cliente", "Cliente")
        reporte.Columns.Add("Id_Articulo", "Id Articulo")
        reporte.Columns.Add("Articulo", "Articulo")
        reporte.Columns.Add("Unidad_Vta", "Unidad Vta")
        reporte.Columns.Add("FC", "Factor Conversion")
        reporte.Columns.Add("Facturado_Lts", "Facturado Lts")
        reporte.Columns.Add("ProyectadosxUnidad", "Proyectados x Unidad")
        reporte.Columns.Add("ProyectadosxLts", "Proyectados xL ts")
        ' Each main-grid row contributes its movement, vendor id and vendor name. Rows whose
        ' movement is "NA" are skipped, and all other rows are appended to the same grid by
        ' RellenarTableProyAll before one export call.
        If dgv_h_main.Rows.Count() >= 1 Then
            For Each registro As DataGridViewRow In dgv_h_main.Rows
                mov = registro.Cells("Col_H_Movimientos").Value.ToString()
                vnd = registro.Cells("Col_H_IdVen").Value.ToString()
                nVnd = registro.Cells("Col_H_Vendedor").Value.ToString()
                If mov <> "NA" Then
                    RellenarTableProyAll(reporte, mov, vnd, nVnd)
                End If
            Next
            Exporta_a_Excel_Proyeccion(reporte)
            BackgroundWorker1.ReportProgress(100)
        Else
            ' An empty main grid still sends progress 100 so the wait dialog opened above gets
            ' closed.
            MsgBox("No hay elementos a exportar")
            BackgroundWorker1.ReportProgress(100)
        End If
        Exit Sub
ErrorHandler:
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Error exportar historial proyecciones )")
    End Sub

    Private Sub btn_H_aplicar_Click(sender As Object, e As EventArgs) Handles btn_H_aplicar.Click
        BackgroundWorker1.RunWorkerAsync()
        On Error GoTo ErrorHandler
        ' Carries the movement in Campo1 and its status code in Campo2. The five-column shape
        ' matches the tables sent to the queries.
        Dim dtEstatus As DataTable = New DataTable()
        Dim estatus As Integer
        dtEstatus.Columns.Add("Campo1")
        dtEstatus.Columns.Add("Campo2")
        dtEstatus.Columns.Add("Campo3")
        dtEstatus.Columns.Add("Campo4")
        dtEstatus.Columns.Add("Campo5")
        For Each registrom As DataGridViewRow In dgv_h_main.Rows
            If registrom.Cells("Col_H_Movimientos").Value.ToString <> "NA" Then
                ' Reverses the display text set during the query: "En Captura" goes to 0,
                ' "Pendiente Revisión" to 1, "Aprobado Coordinación" to 2 and "Finalizado" to 3.
                Select Case registrom.Cells("Col_H_Estatus").Value.ToString
                    Case "En Captura"
                        estatus = 0
                    Case "Pendiente Revisión"
                        estatus = 1
                    Case "Aprobado Coordinación"
                        estatus = 2
                    Case "Finalizado"
                        estatus = 3
                End Select
                dtEstatus.Rows.Add(registrom.Cells("Col_H_Movimientos").Value.ToString, estatus)
            End If
        Next
        ' The update call is skipped when every row had the movement "NA".
        If dtEstatus.Rows.Count > 0 Then
            Cli_ProyVentasActualizarH(dtEstatus)
        End If
        BackgroundWorker1.ReportProgress(100)
        Exit Sub
ErrorHandler:
        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Aplicar estatus historial )")
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        MyBase.Dispose()
        Me.Close()
    End Sub


    Private Sub cmb_Ejercicio_Rev_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Ejercicio_Rev.SelectedIndexChanged
        ' The vendor combo's handler is detached while CargarVendedores refills the list, so
        ' repopulating it does not run cmb_vend_SelectedIndexChanged. The handler is attached
        ' again right after.
        RemoveHandler cmb_vend.SelectedIndexChanged, AddressOf cmb_vend_SelectedIndexChanged
        CargarVendedores()
        AddHandler cmb_vend.SelectedIndexChanged, AddressOf cmb_vend_SelectedIndexChanged
    End Sub

    Private Sub cmb_Periodo_Rev_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Periodo_Rev.SelectedIndexChanged
        ' Same detach-reload-reattach step as for the fiscal-year combo, run when the period
        ' changes.
        RemoveHandler cmb_vend.SelectedIndexChanged, AddressOf cmb_vend_SelectedIndexChanged
        CargarVendedores()
        AddHandler cmb_vend.SelectedIndexChanged, AddressOf cmb_vend_SelectedIndexChanged
    End Sub

    Private Sub dgv_h_main_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_h_main.ColumnHeaderMouseClick
        Dim sortedColumnIndex As Integer = e.ColumnIndex
        ' Clicking the same header again flips the direction, and a different header starts
        ' ascending. For example, clicking column 5 twice sorts it ascending and then descending.
        If sortedColumnIndex = lastSortedColumnIndex Then
            sortDirectionAscending = Not sortDirectionAscending
        Else
            sortDirectionAscending = True
        End If
        lastSortedColumnIndex = sortedColumnIndex
        ' Only columns 5 and 6 (billed and projected) are sorted, using the decimal comparer.
        ' Clicks on other headers still record the index, so returning to a sortable column
        ' starts ascending.
        If sortedColumnIndex = 5 Or sortedColumnIndex = 6 Then
            dgv_h_main.Sort(New DecimalColumnComparer(sortedColumnIndex, sortDirectionAscending))
        End If
    End Sub

End Class
