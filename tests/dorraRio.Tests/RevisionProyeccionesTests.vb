Imports ClosedXML.Excel

Public Class RevisionProyeccionesTests

    ''' <summary>The salesperson's projection of this month, sent for review.</summary>
    Private Shared Function ProyeccionEnviada(ByRef vendedor As String, ByRef cliente As String) As String
        ' Both ByRef outputs are written here: NuevoVendedor fills cliente and returns the
        ' salesperson. The first element the insert returns is taken as the movement id.
        vendedor = DatosPrueba.NuevoVendedor(cliente, Today)
        Dim movimiento = Conexiones.CLI_SP_InsertaProyVtas({"1", vendedor, Today.Year.ToString, Today.Month.ToString, "1"})(0)
        Conexiones.ActualizaOperacionAct(0, movimiento)
        Return movimiento
    End Function

    ''' <summary>The review screen (this month, administration level) with the salesperson's projection loaded.</summary>
    Private Shared Function Revisa(vendedor As String) As FrmRevProyVtas
        ' The form is shown before a salesperson is selected. Selecting the salesperson loads that
        ' projection, which the tests then read from lblMov and dgv_EditGrid.
        Dim forma As New FrmRevProyVtas()
        forma.Show()
        Dialogos.Busca(Of ComboBox)(forma, "cmb_vend").SelectedValue = vendedor
        Return forma
    End Function

    ''' <summary>A click on the button, on its tab (0 review, 1 pending, 2 history): a hidden button takes no clicks.</summary>
    Private Shared Sub Clic(forma As Form, boton As String, Optional pestana As Integer = 0)
        ' Only FrmRevProyVtas has the tab control, so pestana is ignored for the other forms this
        ' helper clicks on.
        If TypeOf forma Is FrmRevProyVtas Then Dialogos.Busca(Of TabControl)(forma, "SSTab").SelectedIndex = pestana
        Dialogos.Busca(Of Button)(forma, boton).PerformClick()
    End Sub

    Private Shared Function Lineas(movimiento As String) As String
        ' Packs every line of the movement into one string, ordered by client and then article.
        ' Fields are joined with "|" and lines with ";". A single line reads like
        ' "cliente|A100|10.00|190.00|1". With no lines, GROUP_CONCAT yields NULL, which
        ' Convert.ToString turns into an empty string.
        Return Convert.ToString(DatosPrueba.Ejecuta("SELECT GROUP_CONCAT(CONCAT_WS('|', Id_Cliente, Articulo, ProyectadoxUnidad, ProyectadoxLts, Corregir) ORDER BY Id_Cliente, Articulo SEPARATOR ';') FROM Cli_ProyVtasxClixArt WHERE Movimiento = @p0", movimiento))
    End Function

    ''' <summary>The status the history tab shows for the salesperson this month.</summary>
    Private Shared Function EstatusEnHistorial(forma As FrmRevProyVtas, vendedor As String) As String
        ' Filters by salesperson, queries on tab 2 and reads the status column. Single throws
        ' unless exactly one history row comes back.
        Dialogos.Busca(Of TextBox)(forma, "txt_idVendedor").Text = vendedor
        Clic(forma, "btn_H_consulta", 2)
        Return Dialogos.Columna(forma, "dgv_h_main", "Col_H_Estatus").Single()
    End Function

    <Fact>
    Public Sub AceptarYRechazarMuevenElEstatusComoLoMuestraElHistorial()
        Dim vendedor = "", cliente = ""
        Dim movimiento = ProyeccionEnviada(vendedor, cliente)
        ' A snapshot of the mail files before the test, so that only the mails it produces are
        ' counted.
        Dim antes = DatosPrueba.Correos()
        Using respuestas As New Dialogos(), forma = Revisa(vendedor)
            Assert.Equal(movimiento, Dialogos.Busca(Of Label)(forma, "lblMov").Text)
            ' The status seen in history moves from Pendiente Revisión to Aprobado Coordinación on
            ' acceptance, and then to En Captura on rejection.
            Assert.Equal("Pendiente Revisión", EstatusEnHistorial(forma, vendedor))
            Clic(forma, "btn_Aceptar")
            Assert.Equal("Proyección aprobada por coordinación.", respuestas.Textos.Last())
            Assert.Equal("Aprobado Coordinación", EstatusEnHistorial(forma, vendedor))

            ' Rejecting saves the lines first, with the one marked for correction.
            Dialogos.Busca(Of ComboBox)(forma, "cmb_vend").SelectedValue = vendedor
            Dialogos.Busca(Of DataGridView)(forma, "dgv_EditGrid").Rows(0).Cells("col_rev").Value = True
            Clic(forma, "btn_Rechazar")
            Assert.Equal("Proyección devuelta para correcciones.", respuestas.Textos.Last())
            Assert.Equal("En Captura", EstatusEnHistorial(forma, vendedor))
            Assert.Equal(cliente & "|A100|10.00|190.00|1", Lineas(movimiento))

            ' Back in capture, the projection leaves the review list.
            Assert.DoesNotContain(vendedor, CType(Dialogos.Busca(Of ComboBox)(forma, "cmb_vend").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Id_Vendedor").ToString))
            forma.Close()
        End Using
        ' Exactly two new mails are addressed to the salesperson across the acceptance and the
        ' rejection. Files from before the test are excluded through antes.
        Assert.Equal(2, DatosPrueba.Correos().Except(antes).Count(Function(c) IO.File.ReadAllText(c).Contains("To: " & vendedor & "@dorrario.example")))
    End Sub

    <Fact>
    Public Sub LasUnidadesDanLosLitrosYGuardarConservaMilesDeLitros()
        Dim vendedor = "", cliente = ""
        Dim movimiento = ProyeccionEnviada(vendedor, cliente)
        Using respuestas As New Dialogos(), forma = Revisa(vendedor)
            Dim rejilla = Dialogos.Busca(Of DataGridView)(forma, "dgv_EditGrid")
            ' The seeded line has 10 units and 190 litres, which is 19 litres per unit. Typing 60
            ' units therefore gives 60 × 19 = 1140 litres in col3_9.
            rejilla.CurrentCell = rejilla.Rows(0).Cells("col3_8")
            rejilla.CurrentCell.Value = "60"
            Assert.Equal({"1140"}, Dialogos.Columna(forma, "dgv_EditGrid", "col3_9"))
            Clic(forma, "btn_Aplicar")
            ' The expected message has double spaces and is matched exactly as written.
            Assert.Equal("Proyección  de vendedor  actualizada con éxito.", respuestas.Textos.Last())

            ' Loaded again, the figure is shown and saved as 1140 litres.
            Dialogos.Busca(Of ComboBox)(forma, "cmb_vend").SelectedIndex = -1
            Dialogos.Busca(Of ComboBox)(forma, "cmb_vend").SelectedValue = vendedor
            Assert.Equal({"1140.00"}, Dialogos.Columna(forma, "dgv_EditGrid", "col3_9"))
            Clic(forma, "btn_Aplicar")
            Assert.Equal(cliente & "|A100|60.00|1140.00|0", Lineas(movimiento))
            forma.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ExportaLaRevisionYLaImportaCorregida()
        Dim vendedor = "", cliente = ""
        Dim movimiento = ProyeccionEnviada(vendedor, cliente)
        ' The workbook name includes the salesperson id, which differs for each test.
        Dim libro = IO.Path.Combine(IO.Path.GetTempPath(), "revision_" & vendedor & ".xlsx")
        Using respuestas As New Dialogos With {.Archivo = libro}, forma = Revisa(vendedor)
            Clic(forma, "btn_Descargar")
            ' The workbook is opened only after Espera returns.
            Dialogos.Espera()
            Using hojas As New XLWorkbook(libro)
                Dim hoja = hojas.Worksheet("Hoja1")
                ' Row 2, columns 1, 2, 4 and 7 to 10: branch MTY, the client, article A100, 19
                ' litres per unit, 190, 10 units and 190 litres. The edit writes 12 units and 228
                ' litres, which is 12 × 19.
                Assert.Equal({"MTY", cliente, "A100", "19", "190", "10", "190"}, {1, 2, 4, 7, 8, 9, 10}.Select(Function(c) hoja.Cell(2, c).GetString()).ToArray())
                hoja.Cell(2, 9).Value = 12
                hoja.Cell(2, 10).Value = 228
                hojas.Save()
            End Using
            ' Dialogos still holds the same path in Archivo, so the workbook edited above is the
            ' one imported.
            Clic(forma, "btn_Remplazar")
            Dialogos.Espera()
            Assert.Equal("Se ha cargado la importacion correctamente", respuestas.Textos.Last())
            Assert.Equal({"12"}, Dialogos.Columna(forma, "dgv_EditGrid", "col3_8"))
            Clic(forma, "btn_Aplicar")
            Assert.Equal(cliente & "|A100|12.00|228.00|0", Lineas(movimiento))
            forma.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RecuerdaALosVendedoresSinProyeccionMarcados()
        Dim cliente = ""
        Dim vendedor = DatosPrueba.NuevoVendedor(cliente, Today)
        Dim antes = DatosPrueba.Correos()
        Using respuestas As New Dialogos(), forma As New FrmRevProyVtas()
            forma.Show()
            ' Button3 on tab 1 fills the pending list. The new salesperson's row is found by cell
            ' 2, and cells 0, 1 and 4 must hold company 1, branch MTY and the salesperson's mail
            ' address.
            Clic(forma, "Button3", 1)
            Dim pendientes = Dialogos.Busca(Of DataGridView)(forma, "DGV_Pendientes")
            Dim fila = pendientes.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(2).Value.ToString = vendedor)
            Assert.Equal({"1", "MTY", vendedor & "@dorrario.example"}, {fila.Cells(0).Value, fila.Cells(1).Value, fila.Cells(4).Value})
            ' Checking cell 5 marks the salesperson. Button2 then leads to exactly one new mail
            ' file, which must be addressed to that salesperson.
            fila.Cells(5).Value = True
            Clic(forma, "Button2", 1)
            forma.Close()
        End Using
        Assert.Contains("To: " & vendedor & "@dorrario.example", IO.File.ReadAllText(DatosPrueba.Correos().Except(antes).Single()))
    End Sub

    <Fact>
    Public Sub HistorialPorEmpresaRegionZonaYSucursalConDetalleYEstatus()
        Dim vendedor = "", cliente = ""
        Dim movimiento = ProyeccionEnviada(vendedor, cliente)
        Using respuestas As New Dialogos(), forma As New FrmRevProyVtas()
            forma.Show()
            ' Each selection fills the next list. Choosing company 1 offers regions 1 to 3, then
            ' region 1, zone 11 and branch MTY are chosen, and chkFiltroSucursal limits the
            ' history to that branch.
            Dialogos.Busca(Of ListBox)(forma, "lb_H_empresa").SelectedItem = "1"
            Assert.Equal({"1", "2", "3"}, Dialogos.Busca(Of ListBox)(forma, "lb_H_region").Items.Cast(Of String).ToArray())
            Dialogos.Busca(Of ListBox)(forma, "lb_H_region").SelectedItem = "1"
            Dialogos.Busca(Of ListBox)(forma, "lb_H_zona").SelectedItem = "11"
            Dialogos.Busca(Of ListBox)(forma, "lb_H_sucursal").SelectedItem = "MTY"
            Dialogos.Busca(Of CheckBox)(forma, "chkFiltroSucursal").Checked = True
            Assert.Equal("Pendiente Revisión", EstatusEnHistorial(forma, vendedor))
            Assert.Equal({"MTY"}, Dialogos.Columna(forma, "dgv_h_main", "colSucursal"))

            Dim historial = Dialogos.Busca(Of DataGridView)(forma, "dgv_h_main")
            historial.CurrentCell = historial.Rows(0).Cells(0)
            ' Setting CurrentCell does not raise CellClick, so the private handler is invoked
            ' through reflection for row 0, column 0. The detail grid then shows the 190 litres
            ' line, and lbl_TP2 shows the same total.
            GetType(FrmRevProyVtas).GetMethod("dgv_h_main_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(forma, {historial, New DataGridViewCellEventArgs(0, 0)})
            Assert.Equal({"190.00"}, Dialogos.Columna(forma, "dgv_H_det", "DataGridViewTextBoxColumn10"))
            Assert.Equal("190.00", Dialogos.Busca(Of Label)(forma, "lbl_TP2").Text)

            ' Changing the status cell to Finalizado and applying on tab 2 stores Estatus 3 for
            ' the movement.
            historial.Rows(0).Cells("Col_H_Estatus").Value = "Finalizado"
            Clic(forma, "btn_H_aplicar", 2)
            Dialogos.Espera()
            Assert.Equal("Finalizado", EstatusEnHistorial(forma, vendedor))
            Assert.Equal(3, CInt(DatosPrueba.Ejecuta("SELECT Estatus FROM Cli_ProyVtas WHERE Movimiento = @p0", movimiento)))

            ' A salesperson without projection shows "N/A", which cannot be changed.
            Assert.Equal("N/A", EstatusEnHistorial(forma, DatosPrueba.NuevoVendedor(cliente, Today)))
            Assert.True(historial.Rows(0).Cells("Col_H_Estatus").ReadOnly)
            forma.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ElHistorialOrdenaFacturadoYProyectadoComoNumeros()
        Using forma As New FrmRevProyVtas()
            forma.Show()
            Dim historial = Dialogos.Busca(Of DataGridView)(forma, "dgv_h_main")
            ' Columns 5 and 6 hold text with thousands separators, decimals, signs and one empty
            ' cell. The order they sort into shows whether the values are compared as numbers.
            historial.Rows.Add("1", "1", "MTY", "V1", "A", "1,234.50", "999.00", "N/A")
            historial.Rows.Add("2", "1", "MTY", "V2", "B", "12.00", "1,000.00", "N/A")
            historial.Rows.Add("3", "1", "MTY", "V3", "C", "999.00", "-12.00", "N/A")
            historial.Rows.Add("4", "1", "MTY", "V4", "D", Nothing, "0.50", "N/A")
            ' The private header-click handler is called through reflection with row -1, as a left
            ' click on the header of the given column.
            Dim ordena = Sub(columna As Integer) GetType(FrmRevProyVtas).GetMethod("dgv_h_main_ColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(forma, {historial, New DataGridViewCellMouseEventArgs(columna, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
            ' An empty cell counts as 0; decimals and signs keep their value.
            ordena(5)
            ' Column 5 ascending: empty as 0 (4), then 12.00 (2), 999.00 (3) and 1,234.50 (1).
            Assert.Equal({"4", "2", "3", "1"}, Dialogos.Columna(forma, "dgv_h_main", "Col_H_Movimientos"))
            ordena(6)
            ' Column 6 ascending: -12.00 (3), 0.50 (4), 999.00 (1) and 1,000.00 (2). A second
            ' click on the same column reverses the order.
            Assert.Equal({"3", "4", "1", "2"}, Dialogos.Columna(forma, "dgv_h_main", "Col_H_Movimientos"))
            ordena(6)
            Assert.Equal({"2", "1", "4", "3"}, Dialogos.Columna(forma, "dgv_h_main", "Col_H_Movimientos"))
            forma.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RelacionDelClienteSeRegistraUnaVezYSeCambia()
        ' Integer division, then Mod, then addition give (Ticks \ 1000) Mod 10000000 + 10000000.
        ' The result is an 8-digit id from 10000000 to 19999999 that changes from run to run.
        Dim cliente = (Now.Ticks \ 1000 Mod 10000000 + 10000000).ToString()
        DatosPrueba.Ejecuta("INSERT INTO cli.Clientes VALUES (@p0, 'CLIENTE RELACION', 'XAXX010101000', 'MTY', 'V001')", cliente)
        ' The same steps run twice with the same client and branch. The first pass registers the
        ' relation and the second is refused as a duplicate.
        For Each esperado In {"Estatus: Exito" & vbCrLf & vbCrLf & "Mensaje: Relación registrada.", "Estatus: Error" & vbCrLf & vbCrLf & "Mensaje: El cliente ya tiene relación en la sucursal."}
            Using respuestas As New Dialogos(), forma As New Frm_modalAsignacion()
                forma.Show()
                ' Accepting before any client is entered must give the empty-client message first.
                Clic(forma, "CmdAceptar")
                Assert.Equal("No se puede registrar un cliente vacio.", respuestas.Textos.Last())
                Dialogos.Busca(Of ComboBox)(forma, "cboSucursal").Text = "MTY"
                ' The id is typed a digit at a time and looked up on leaving the box.
                Dim caja = Dialogos.Busca(Of TextBox)(forma, "TxtCliente")
                forma.ActiveControl = caja
                For Each digito In cliente
                    caja.Text &= digito
                Next
                forma.ActiveControl = Dialogos.Busca(Of ComboBox)(forma, "CboTipo")
                ' Leaving the box fills the client's name and puts V001 among the salesperson
                ' choices.
                Assert.Equal("CLIENTE RELACION", Dialogos.Busca(Of TextBox)(forma, "TxtNombreCliente").Text)
                Assert.Contains("V001", Dialogos.Busca(Of ComboBox)(forma, "CboVendedor").Items.Cast(Of String))
                Dialogos.Busca(Of ComboBox)(forma, "CboTipo").Text = "ASIGNADA"
                Dialogos.Busca(Of ComboBox)(forma, "CboVendedor").Text = "V001"
                Clic(forma, "CmdAceptar")
                Assert.Equal(esperado, respuestas.Textos.Last())
            End Using
        Next

        ' The menu's list opens the form on the selected relation for "Modificar".
        Dim abierta As Frm_modalAsignacion = Nothing
        ' The Modificar click opens Frm_modalAsignacion, and the test acts on it from the timer.
        ' Every 100 ms the timer looks for that form; once found, it stops itself, sets the type
        ' to PROPIA and accepts. The form is kept in abierta for the checks that follow.
        Using respuestas As New Dialogos(), lista As New frmSelRelacion(), reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       abierta = Application.OpenForms.OfType(Of Frm_modalAsignacion).FirstOrDefault()
                                       If abierta Is Nothing Then Return
                                       reloj.Stop()
                                       Dialogos.Busca(Of ComboBox)(abierta, "CboTipo").Text = "PROPIA"
                                       Dialogos.Busca(Of Button)(abierta, "CmdAceptar").PerformClick()
                                   End Sub
            lista.Show()
            ' Searching for "#" leaves no relation selected, so Modificar answers with the
            ' selection message.
            Dialogos.Busca(Of TextBox)(lista, "txtSugerenciaBusqueda").Text = "#"
            Clic(lista, "btnBuscar")
            Clic(lista, "btnModificar")
            Assert.Equal("Es necesario que seleccione una relación para modificar", respuestas.Textos.Last())
            Dialogos.Busca(Of TextBox)(lista, "txtSugerenciaBusqueda").Text = cliente
            Clic(lista, "btnBuscar")
            ' The timer starts only now, just before the click that opens the form.
            reloj.Start()
            Clic(lista, "btnModificar")
            ' The form opened from the list received the client, branch MTY and salesperson V001
            ' of the selected relation.
            Assert.Equal({cliente, "MTY", "V001"}, {abierta.sIdCliente, abierta.sSucursal, abierta.sEmpleado})
            Assert.Equal("Estatus: Exito" & vbCrLf & vbCrLf & "Mensaje: Relación actualizada.", respuestas.Textos.Last())
            Assert.Equal({"PROPIA"}, Dialogos.Columna(lista, "dgvBusqueda", "TipoRelacion"))
        End Using
        ' The change also reaches the stored relation, not just the list grid.
        Assert.Equal("PROPIA", DatosPrueba.Ejecuta("SELECT TipoRelacion FROM cli.AsignacionTipoCuenta WHERE Id_Cliente = @p0 AND Sucursal = 'MTY'", cliente))
    End Sub

End Class
