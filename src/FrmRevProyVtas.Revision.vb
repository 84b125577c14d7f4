' A reviewer picks a company, a review level, a year and a month, then a salesperson, and that
' salesperson's projection loads into an editable grid. Choosing a salesperson runs
' ProyeccionRevisar, and changing company refills the salesperson list through CargarVendedores.
' While code fills or rewrites the grid, the _sinRecalculo flag stops the cell handler from
' re-deriving names, factors and liters. Other buttons save the grid back as a DataTable, accept
' or reject the movement shown in lblMov, export to Excel or import from it, and list or email
' salespeople found by TraerVendedoresPendientesDeCapturar.
Imports Microsoft.Office.Interop

Partial Public Class FrmRevProyVtas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The user's profile chooses the review level: "Coordinador vts" selects index 0, "Gerente
    ''' vts" index 1 and the two administrator profiles index 2. Any other profile leaves cmb_revisa
    ''' as it is. Setting cmb_selEmpr here raises its change handler, but the year combos are still
    ''' empty at that point, so no salespeople load yet.
    ''' </summary>
    Private Sub FrmRevProyVtas_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        If Glb_PerfilUsuario = "Coordinador vts" Then
            cmb_revisa.SelectedIndex = 0
        End If

        If Glb_PerfilUsuario = "Gerente vts" Then
            cmb_revisa.SelectedIndex = 1
        End If

        If Glb_PerfilUsuario = "ADMINISTRADOR" Or Glb_PerfilUsuario = "ADT_XTR" Then
            cmb_revisa.SelectedIndex = 2
        End If

        cmb_selEmpr.SelectedIndex = 0
        cmb_Region.SelectedIndex = 0

        ' Four years go into each year combo, counting back from next year: if the current year is
        ' Y, the items are Y+1, Y, Y-1 and Y-2.
        Dim SumaValue As Integer = 0
        Do While SumaValue <= 3
            cmb_H_ejercicio.Items.Add(DateAdd(DateInterval.Year, -SumaValue, DateAdd(DateInterval.Year, 1, Date.Now)).Year)
            cmb_Ejercicio_Rev.Items.Add(DateAdd(DateInterval.Year, -SumaValue, DateAdd(DateInterval.Year, 1, Date.Now)).Year)

            SumaValue = SumaValue + 1
        Loop

        ' CargarVendedores and ProyeccionRevisar query nothing while either review combo's
        ' SelectedIndex is -1. The month index is zero-based: March selects index 2, and the +1 at
        ' each call site turns it back into 3.
        cmb_H_ejercicio.Text = Date.Now.Year
        cmb_H_periodo.SelectedIndex = Date.Now.Month - 1

        cmb_Ejercicio_Rev.Text = Date.Now.Year
        cmb_Periodo_Rev.SelectedIndex = Date.Now.Month - 1

        cmb_H_estatus.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' The salesperson handler is detached while the list is refilled, so rebinding cmb_vend and
    ''' clearing its selection do not run ProyeccionRevisar, and the grid keeps its rows after a
    ''' company change.
    ''' </summary>
    Private Sub cmb_selEmpr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_selEmpr.SelectedIndexChanged
        RemoveHandler cmb_vend.SelectedIndexChanged, AddressOf cmb_vend_SelectedIndexChanged
        CargarVendedores()
        AddHandler cmb_vend.SelectedIndexChanged, AddressOf cmb_vend_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Nothing loads until a review level, a year and a month are chosen, and the month goes out as
    ''' 1 to 12. Clearing the selection forces an explicit pick. When the handler is attached, as it
    ''' is from the accept and reject buttons, that reset can run ProyeccionRevisar, which then
    ''' finds no salesperson and empties the grid and labels.
    ''' </summary>
    Public Sub CargarVendedores()
        If Not (cmb_revisa.SelectedIndex = -1 Or cmb_revisa.Text = "") Then
            If cmb_Ejercicio_Rev.SelectedIndex <> -1 And cmb_Periodo_Rev.SelectedIndex <> -1 Then
                pubRellenarCboVendedoresbyProyeccion(cmb_vend, cmb_selEmpr.Text, cmb_revisa.Text, cmb_Ejercicio_Rev.Text, cmb_Periodo_Rev.SelectedIndex + 1)

                cmb_vend.SelectedIndex = -1
            End If
        End If
    End Sub
    Private Sub cmb_vend_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_vend.SelectedIndexChanged
        ProyeccionRevisar()
    End Sub

    ''' <summary>
    ''' Loads the review rows for the chosen salesperson, company, year and month at the level
    ''' picked in cmb_revisa, sending index 0 to 2 as 1 to 3. With no salesperson selected the grid
    ''' and the three labels are emptied, and an empty lblMov is what the accept and reject buttons
    ''' treat as nothing loaded.
    ''' </summary>
    Private Sub ProyeccionRevisar()
        Dim UserPerfil As Integer

        Dim mdrResultados As SqlClient.SqlDataReader

        Dim mensaje As String
        ' Errors jump to ErrHandler, which restores the cursor and the flag, closes the reader if
        ' one was opened and shows the message.
        On Error GoTo ErrHandler


        If cmb_vend.Text = "" Or cmb_vend.SelectedIndex = -1 Then
            dgv_EditGrid.Rows.Clear()
            lblMov.Text = ""
            lbl_R_F.Text = ""
            lbl_R_P.Text = ""
            Exit Sub
        End If

        Select Case cmb_revisa.SelectedIndex
            Case Is = 0
                UserPerfil = 1
            Case Is = 1
                UserPerfil = 2
            Case Is = 2
                UserPerfil = 3
        End Select

        If cmb_Ejercicio_Rev.SelectedIndex <> -1 And cmb_Periodo_Rev.SelectedIndex <> -1 Then
            mdrResultados = Cli_ObtieneRevision(UserPerfil, cmb_vend.SelectedValue, cmb_selEmpr.Text, cmb_Ejercicio_Rev.Text, cmb_Periodo_Rev.SelectedIndex + 1)
        End If

        Cursor = Cursors.WaitCursor

        dgv_EditGrid.Rows.Clear()

        ' The flag is cleared both after the loop and in ErrHandler, so a failed load cannot leave
        ' later edits ignored.
        _sinRecalculo = True
        If mdrResultados.HasRows Then
            Do While mdrResultados.Read()
                ' A null billed or projected total is shown as 0 rather than left blank. The
                ' figures carry no thousands separator: btn_Aplicar reads them back with Val.
                dgv_EditGrid.Rows.Add(Trim(mdrResultados("Id_Sucursal")), Trim(mdrResultados("Id_Cliente")), Trim(mdrResultados("NombreC")), Trim(mdrResultados("Articulo")), Trim(mdrResultados("NombreA")), Trim(mdrResultados("Unidad")), Trim(mdrResultados("capacidad_operacion")), FormatNumber(IIf(mdrResultados("TotalFacturado") Is DBNull.Value, "0", mdrResultados("TotalFacturado")), GroupDigits:=TriState.False), FormatNumber(IIf(mdrResultados("TotalProyectadoxUnidad") Is DBNull.Value, "0", mdrResultados("TotalProyectadoxUnidad")), GroupDigits:=TriState.False), FormatNumber(IIf(mdrResultados("TotalProyectadoxLts") Is DBNull.Value, "0", mdrResultados("TotalProyectadoxLts")), GroupDigits:=TriState.False))
                ' The labels are overwritten on each row, so they end with the last row's movement
                ' and averages. A PromFct of 1234.5, for example, shows as "1,234.50 L".
                lblMov.Text = Trim(mdrResultados("Movimiento"))
                lbl_R_F.Text = Format(IIf(mdrResultados("PromFct") Is DBNull.Value, "0.00", mdrResultados("PromFct")), "#,##0.00 L")
                lbl_R_P.Text = Format(IIf(mdrResultados("FTR") Is DBNull.Value, "0.00", mdrResultados("FTR")), "#,##0.00 L")
            Loop
        End If
        _sinRecalculo = False

        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " Registros"

        mdrResultados.Close()
        mdrResultados = Nothing

        Exit Sub

ErrHandler:
        _sinRecalculo = False
        Me.Cursor = Cursors.Default
        If mdrResultados IsNot Nothing Then mdrResultados.Close()
        mdrResultados = Nothing
        mensaje = Err.Description
        MsgBox(mensaje, MsgBoxStyle.OkOnly, "Error ( " & "ProyeccionRevisar" & " )")
    End Sub


    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mono raises CellValueChanged for each cell that Rows.Add fills and for every assignment,
    ''' equal or not, where .NET raises it for neither; while this is set the handler leaves the
    ''' grid alone.
    ''' </summary>
    Private _sinRecalculo As Boolean

    ''' <summary>
    ''' An edit in any column except "Revisión" re-derives the current row. The client name, article
    ''' name, unit and conversion factor come from the lookups, liters are factor times quantity and
    ''' the billed figure is fetched again. For example, a factor of 20 and a quantity of 3 in
    ''' col3_8 give 60 in col3_9.
    ''' </summary>
    Private Sub dgv_EditGrid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_EditGrid.CellValueChanged
        If _sinRecalculo Then Exit Sub

        If dgv_EditGrid.Columns(e.ColumnIndex).HeaderText <> "Revisión" Then
            If Not dgv_EditGrid.CurrentRow Is Nothing Then
                Dim Id_Cliente As String
                Dim Id_Articulo As String
                Dim Cantidad As String
                Dim Id_Sucursal As String
                ' The row comes from CurrentCell, not from e.RowIndex, so the changed cell is
                ' taken to be on the row that holds focus.
                Id_Cliente = dgv_EditGrid.Item("col3_2", dgv_EditGrid.CurrentCell.RowIndex).Value.ToString
                Id_Articulo = dgv_EditGrid.Item("col3_4", dgv_EditGrid.CurrentCell.RowIndex).Value.ToString
                Cantidad = dgv_EditGrid.Item("col3_8", dgv_EditGrid.CurrentCell.RowIndex).Value.ToString
                Id_Sucursal = dgv_EditGrid.Item("col3_1", dgv_EditGrid.CurrentCell.RowIndex).Value.ToString
                ' Setting the flag keeps the assignments below from re-entering this handler under
                ' Mono.
                _sinRecalculo = True
                dgv_EditGrid.Item("col3_3", dgv_EditGrid.CurrentCell.RowIndex).Value = TraeClienteByProyeccion(cmb_vend.SelectedValue, cmb_selEmpr.Text, Id_Cliente)
                dgv_EditGrid.Item("col3_5", dgv_EditGrid.CurrentCell.RowIndex).Value = TraeArticuloByProyeccion(cmb_selEmpr.Text, Id_Articulo, 1)
                dgv_EditGrid.Item("col3_6", dgv_EditGrid.CurrentCell.RowIndex).Value = TraeArticuloByProyeccion(cmb_selEmpr.Text, Id_Articulo, 2)
                dgv_EditGrid.Item("col_fc", dgv_EditGrid.CurrentCell.RowIndex).Value = TraeArticuloByProyeccion(cmb_selEmpr.Text, Id_Articulo, 3)
                dgv_EditGrid.Item("col3_9", dgv_EditGrid.CurrentCell.RowIndex).Value = Val(dgv_EditGrid.Item("col_fc", dgv_EditGrid.CurrentCell.RowIndex).Value * Val(Cantidad))
                Glb_Id_Empresa = cmb_selEmpr.Text
                ' Billed quantity is asked for the month after today, not for the review period in
                ' the combos: in December this asks for January of the next year.
                dgv_EditGrid.Item("col3_7", dgv_EditGrid.CurrentCell.RowIndex).Value = ConsultaFacturado(Id_Articulo, cmb_vend.SelectedValue, Id_Cliente, Id_Sucursal, DateAdd("m", 1, Date.Now).Year.ToString, DateAdd("m", 1, Date.Now).Month.ToString, cmb_selEmpr.Text)
                _sinRecalculo = False

            End If
        End If
    End Sub


    ''' <summary>
    ''' A movement shorter than two characters, such as the empty label left when no salesperson is
    ''' chosen, means there is nothing to accept. Status 1 is sent and the returned text is shown.
    ''' ComprMailProy then runs for the same movement, and the salesperson list is reloaded.
    ''' </summary>
    Private Sub btn_Aceptar_Click(sender As Object, e As EventArgs) Handles btn_Aceptar.Click
        '' Aceptar x Gerente de Ventas
        If lblMov.Text.Length >= 2 Then

            MsgBox(AceptarProy(lblMov.Text, 1))
            ComprMailProy(lblMov.Text)
            CargarVendedores()

        End If
    End Sub

    ''' <summary>
    ''' Exports the salesperson's rows for the movement in lblMov through an off-screen grid with
    ''' the same ten-column layout as the edit grid. The background worker starts first and is given
    ''' 100 percent on both the normal and the error exit.
    ''' </summary>
    Private Sub btn_Descargar_Click(sender As Object, e As EventArgs) Handles btn_Descargar.Click

        Dim mdrResultados As SqlClient.SqlDataReader

        Dim mensaje As String

        BackgroundWorker1.RunWorkerAsync()

        On Error GoTo ErrHandler


        mdrResultados = Cli_ObtieneRevisionVend(cmb_vend.SelectedValue, lblMov.Text)

        Cursor = Cursors.WaitCursor


        If mdrResultados.HasRows Then
            Dim dgta_ProyXVend As New DataGridView

            dgta_ProyXVend.RowHeadersVisible = False

            dgta_ProyXVend.Columns.Add("Sucursal", "Sucursal")
            dgta_ProyXVend.Columns.Add("Id_Cliente", "Id Cliente")
            dgta_ProyXVend.Columns.Add("Cliente", "Cliente")
            dgta_ProyXVend.Columns.Add("Id_Articulo", "Id Articulo")
            dgta_ProyXVend.Columns.Add("Articulo", "Articulo")
            dgta_ProyXVend.Columns.Add("Unidad_Vta", "Unidad Vta")
            dgta_ProyXVend.Columns.Add("FC", "Factor Conversion")
            dgta_ProyXVend.Columns.Add("Facturado_Lts", "Facturado Lts")
            dgta_ProyXVend.Columns.Add("ProyectadosxUnidad", "Proyectados x Unidad")
            dgta_ProyXVend.Columns.Add("ProyectadosxLts", "Proyectados xL ts")

            Do While mdrResultados.Read()
                ' The leading apostrophe makes Excel keep client and article codes as text, so
                ' leading zeros survive. Unlike the edit grid, these figures use FormatNumber's
                ' default digit grouping.
                dgta_ProyXVend.Rows.Add(Trim(mdrResultados("Id_Sucursal")),
                                        "'" & Trim(mdrResultados("Id_Cliente").ToString),
                                        Trim(mdrResultados("NombreC")),
                                        "'" & Trim(mdrResultados("Articulo").ToString),
                                        Trim(mdrResultados("NombreA")),
                                        Trim(mdrResultados("Unidad")),
                                        Trim(mdrResultados("capacidad_operacion")),
                                        FormatNumber(IIf(mdrResultados("TotalFacturado") Is DBNull.Value, "0", mdrResultados("TotalFacturado"))),
                                        FormatNumber(IIf(mdrResultados("TotalProyectadoxUnidad") Is DBNull.Value, "0", mdrResultados("TotalProyectadoxUnidad"))),
                                        FormatNumber(IIf(mdrResultados("TotalProyectadoxLts") Is DBNull.Value, "0", mdrResultados("TotalProyectadoxLts"))))

            Loop

            If dgta_ProyXVend.Rows.Count = 0 Then
                MessageBox.Show("No se puede exportar a excel porque no hay registros")
            Else
                Exporta_a_Excel_Proyeccion(dgta_ProyXVend)
            End If

        End If
        Me.Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " Registros"

        mdrResultados.Close()
        mdrResultados = Nothing

        BackgroundWorker1.ReportProgress(100)
        Exit Sub

ErrHandler:
        BackgroundWorker1.ReportProgress(100)
        Me.Cursor = Cursors.Default
        If mdrResultados IsNot Nothing Then mdrResultados.Close()
        mdrResultados = Nothing
        mensaje = Err.Description
        MsgBox(mensaje, MsgBoxStyle.OkOnly, "Error ( " & "cmdExportarXLS2_Click" & " )")
    End Sub

    ''' <summary>
    ''' Rejecting first saves the grid through btn_Aplicar_Click, so edits made before the rejection
    ''' are stored. It then sends status 2 the same way acceptance sends 1.
    ''' </summary>
    Private Sub btn_Rechazar_Click(sender As Object, e As EventArgs) Handles btn_Rechazar.Click
        If lblMov.Text.Length >= 2 Then

            '' Rechazar
            Call btn_Aplicar_Click(sender, e)
            MsgBox(AceptarProy(lblMov.Text, 2))
            ComprMailProy(lblMov.Text)
            CargarVendedores()

        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with rows from sheet "Hoja1" of a chosen .xlsx file, opened read-only with
    ''' link updates off. Cancelling the dialog leaves FileName empty, so nothing happens.
    ''' </summary>
    Private Sub btn_Remplazar_Click(sender As Object, e As EventArgs) Handles btn_Remplazar.Click
        Dim xlWB As Excel.Workbook = Nothing
        Dim xlApp As Excel.Application = Nothing
        Try
            Dim fd As OpenFileDialog = New OpenFileDialog()
            Dim strFileName As String

            fd.Filter = "Excel Files |*.xlsx"
            fd.Title = "Open File"

            fd.ShowDialog()
            If fd.FileName.ToString <> "" Then
                BackgroundWorker1.RunWorkerAsync()
                strFileName = fd.FileName.ToString
                Dim xlWS As Excel.Worksheet
                Dim I As Integer
                Dim FilaDoble As Integer
                I = 0
                ' Row 1 is treated as a header and reading starts at row 2. Columns 1 to 10 fill
                ' the grid columns in order, matching the export layout, and the eleventh grid
                ' column gets False.
                FilaDoble = 2

                xlApp = New Excel.Application

                dgv_EditGrid.Rows.Clear()

                xlWB = xlApp.Workbooks.Open(strFileName, False, True)

                xlApp.ScreenUpdating = False
                xlWS = xlWB.Worksheets("Hoja1")
                xlWS.Select()
                _sinRecalculo = True
                Do While I <= 3
                    If Len(Trim(xlWS.Cells(FilaDoble, 2).Value)) = 0 Then
                        I = I + 1
                    Else

                        dgv_EditGrid.Rows.Add(Trim(xlWS.Cells(FilaDoble, 1).Value), Trim(xlWS.Cells(FilaDoble, 2).Value), Trim(xlWS.Cells(FilaDoble, 3).Value), Trim(xlWS.Cells(FilaDoble, 4).Value), Trim(xlWS.Cells(FilaDoble, 5).Value), Trim(xlWS.Cells(FilaDoble, 6).Value), Trim(xlWS.Cells(FilaDoble, 7).Value), Trim(xlWS.Cells(FilaDoble, 8).Value), Trim(xlWS.Cells(FilaDoble, 9).Value), Trim(xlWS.Cells(FilaDoble, 10).Value), False)
                        FilaDoble = FilaDoble + 1
                    End If
                Loop
                _sinRecalculo = False

                BackgroundWorker1.ReportProgress(100)
                MsgBox("Se ha cargado la importacion correctamente", MsgBoxStyle.Information, "Importado con exito")
            End If
            ' Exit Sub inside Try still runs the Finally block.
            Exit Sub

        Catch ex As Exception
            _sinRecalculo = False
            BackgroundWorker1.ReportProgress(100)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error ")


            Exit Sub
        Finally
            ' The workbook is only read: it is closed, and Excel quit, whether the import succeeds or not.
            If xlWB IsNot Nothing Then xlWB.Close(False)
            If xlApp IsNot Nothing Then xlApp.Quit()
        End Try
    End Sub

    ''' <summary>
    ''' Sends every grid row to ActualizarDatosProyCliRev as a DataTable tagged with the movement in
    ''' lblMov. Cells map by position: cell 5 goes to Unidad, skipping the article name in cell 4,
    ''' and the billed figure comes from cell 7 while the projections come from cells 8 and 9. The
    ''' edit column is always 1, and corregir is 1 for any non-zero value in cell 10.
    ''' </summary>
    Private Sub btn_Aplicar_Click(sender As Object, e As EventArgs) Handles btn_Aplicar.Click
        If dgv_EditGrid.Rows.Count > 0 Then

            Dim DT As New DataTable
            DT.Columns.Add("Movimiento")
            DT.Columns.Add("Id_Sucursal")
            DT.Columns.Add("Id_Cliente")
            DT.Columns.Add("Nombre")
            DT.Columns.Add("Articulo")
            DT.Columns.Add("Unidad")
            DT.Columns.Add("FC")
            DT.Columns.Add("TotalProyectadoxUnidad")
            DT.Columns.Add("TotalProyectadoxLts")
            DT.Columns.Add("TotalFacturado")

            DT.Columns.Add("edit")
            DT.Columns.Add("corregir")
            For Each dgvRow As DataGridViewRow In dgv_EditGrid.Rows
                ' Val stops at the first character it cannot parse, so a grouped figure such as
                ' "1,234.00" would be read as 1.
                DT.Rows.Add(lblMov.Text, dgvRow.Cells(0).Value, dgvRow.Cells(1).Value, dgvRow.Cells(2).Value, dgvRow.Cells(3).Value, dgvRow.Cells(5).Value, Val(dgvRow.Cells(6).Value), Val(dgvRow.Cells(8).Value), Val(dgvRow.Cells(9).Value), Val(dgvRow.Cells(7).Value), 1, IIf(Val(dgvRow.Cells(10).Value) = 0, 0, 1))
            Next

            If ActualizarDatosProyCliRev(DT, lblMov.Text) <> 1 Then
                MsgBox("Proyección  de vendedor  actualizada con éxito.")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Collects every address longer than one character in column 4 of DGV_Pendientes and sends the
    ''' reminder to all of them, whether or not column 5 is checked.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim dt As New DataTable
        dt.Columns.Add("Correo", GetType(String))
        For Each dgvRow As DataGridViewRow In DGV_Pendientes.Rows
            If dgvRow.Cells(4).Value.ToString.Length > 1 Then
                dt.Rows.Add(dgvRow.Cells(4).Value.ToString)
            End If
        Next
        EnviarCorreoRecordatorio(dt)
        MsgBox("")
    End Sub

    ''' <summary>
    ''' Fills DGV_Pendientes through TraerVendedoresPendientesDeCapturar, passing the zero-based
    ''' region index from cmb_Region.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo ErrHandler
        TraerVendedoresPendientesDeCapturar(DGV_Pendientes, cmb_Region.SelectedIndex)
        Exit Sub
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( " & "LlenarPendientesdeCapturar " & " )")
    End Sub

    ''' <summary>
    ''' Works like Button4, except only rows whose column 5 is True receive the reminder.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim dt As New DataTable
        dt.Columns.Add("Correo", GetType(String))
        For Each dgvRow As DataGridViewRow In DGV_Pendientes.Rows
            If dgvRow.Cells(4).Value.ToString.Length > 1 And dgvRow.Cells(5).Value = True Then
                dt.Rows.Add(dgvRow.Cells(4).Value.ToString)
            End If
        Next
        EnviarCorreoRecordatorio(dt)
    End Sub
End Class
