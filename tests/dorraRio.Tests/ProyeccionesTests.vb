Imports ClosedXML.Excel

Public Class ProyeccionesTests

    ''' <summary>
    ''' The salesperson's billing row sits a year before next month, the month the projections are
    ''' generated for.
    ''' </summary>
    Private Shared Function NuevoVendedor(ByRef cliente As String) As String
        Return DatosPrueba.NuevoVendedor(cliente, Today.AddMonths(1))
    End Function

    ''' <summary>The screen listing next month's projections of the salesperson.</summary>
    Private Shared Function Abre(vendedor As String) As frmProyeccionVtas
        Dim forma As New frmProyeccionVtas()
        forma.Show()
        Dialogos.Busca(Of ComboBox)(forma, "CboVendedorConsulta").SelectedValue = vendedor
        ' The grids show the chosen salesperson only after a refresh.
        Clic(forma, "cmdRefrescar")
        Return forma
    End Function

    Private Shared Sub Clic(forma As Form, boton As String)
        Dialogos.Busca(Of Button)(forma, boton).PerformClick()
    End Sub

    Private Shared Function Lineas(movimiento As String) As String
        ' Each row becomes Sucursal|Cliente|Articulo|units|litres|Facturado, and rows are joined
        ' with ';' in client, then article, order. With no rows GROUP_CONCAT yields NULL, which
        ' Convert.ToString turns into "".
        Return Convert.ToString(DatosPrueba.Ejecuta("SELECT GROUP_CONCAT(CONCAT_WS('|', Id_Sucursal, Id_Cliente, Articulo, ProyectadoxUnidad, ProyectadoxLts, Facturado) ORDER BY Id_Cliente, Articulo SEPARATOR ';') FROM Cli_ProyVtasxClixArt WHERE Movimiento = @p0", movimiento))
    End Function

    ''' <summary>Nuevo and Generar on the screen: the projection of next month, with its movement.</summary>
    Private Shared Function Genera(forma As frmProyeccionVtas, vendedor As String) As String
        Clic(forma, "cmdNuevo")
        Clic(forma, "CmdAceptar")
        Dim siguiente = Today.AddMonths(1)
        ' The movement of the generated projection is read back by salesperson, year and month
        ' rather than from the screen.
        Return Conexiones.ObtenerMov(vendedor, siguiente.Year.ToString, siguiente.Month.ToString)
    End Function

    <Fact>
    Public Sub GeneraLaProyeccionDelMesUnaSolaVez()
        Dim cliente = ""
        Dim vendedor = NuevoVendedor(cliente)
        Using respuestas As New Dialogos(), forma = Abre(vendedor)
            Dim movimiento = Genera(forma, vendedor)
            Assert.Equal({cliente}, Dialogos.Columna(forma, "GridDet", "Id_Cliente"))
            ' 10 units and 190 litres projected, equal to the 190 litres billed in the same month
            ' of the year before.
            Assert.Equal("MTY|" & cliente & "|A100|10.00|190.00|190.00", Lineas(movimiento))
            Assert.Equal({"En Captura"}, Dialogos.Columna(forma, "GridGral", "Col_stat"))

            ' Leaving and pressing Nuevo again for the same month is refused.
            Clic(forma, "CmdCancela")
            Clic(forma, "cmdNuevo")
            Assert.Equal("Vendedor con proyección ya generada.", respuestas.Textos.Last())
            Dim siguiente = Today.AddMonths(1)
            Assert.Equal("1", Conexiones.CLI_SP_InsertaProyVtas({"1", vendedor, siguiente.Year.ToString, siguiente.Month.ToString, "1"})(1))
            forma.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AgregaUnClienteDeLaSucursalYSuProspecto()
        Dim cliente = ""
        Dim vendedor = NuevoVendedor(cliente)
        Using respuestas As New Dialogos(), forma = Abre(vendedor)
            Genera(forma, vendedor)
            Dialogos.Busca(Of ComboBox)(forma, "cmb_Suc").SelectedValue = "CUU"
            ' The unbilled client of CUU, id & "B".
            Dialogos.Busca(Of ComboBox)(forma, "cmb_Cli").SelectedValue = vendedor & "B"
            Clic(forma, "btn_AddCli")
            Assert.Equal("Cliente agregado a la proyección.", respuestas.Textos.Last())
            Clic(forma, "Button2")
            ' Button2 adds the prospect ---PR1, and a second press is refused.
            Clic(forma, "Button2")
            Assert.Equal("Ya existe un prospecto para esta sucursal", respuestas.Textos.Last())
            Assert.Equal({vendedor & "B", "---PR1", cliente}, Dialogos.Columna(forma, "GridDet", "Id_Cliente"))
            ' Only the billed client has billing: 190.
            Assert.Equal({"0.00", "0.00", "190.00"}, Dialogos.Columna(forma, "GridDet", "Facturado"))
            forma.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CapturaYGuardaLosArticulosDeUnCliente()
        Dim cliente = ""
        Dim vendedor = NuevoVendedor(cliente)
        Using busqueda As New frmSelArticulo()
            busqueda.Show()
            Dialogos.Busca(Of TextBox)(busqueda, "txtSugerenciaBusqueda").Text = "TAMBOR"
            Clic(busqueda, "btnBuscar")
            ' Accepting the search leaves the chosen article in the global Glb_Articulo.
            Clic(busqueda, "btnAceptar")
        End Using
        Assert.Equal("A400", Glb_Articulo)

        Using respuestas As New Dialogos(), forma = Abre(vendedor)
            Dim movimiento = Genera(forma, vendedor)
            Dim clientes = Dialogos.Busca(Of DataGridView)(forma, "GridDet")
            clientes.CurrentCell = clientes.Rows(0).Cells(0)
            ' The private RellenarTAB3 is called through reflection after the first client row is
            ' made current.
            GetType(frmProyeccionVtas).GetMethod("RellenarTAB3", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(forma, Nothing)
            Dialogos.Busca(Of TextBox)(forma, "TxtCodigoArticulo").Text = Glb_Articulo
            forma.TraerArticulos()
            Dialogos.Busca(Of TextBox)(forma, "txtPoyUVta").Text = "3"
            Clic(forma, "cmdAgregaaArt")
            ' Adding the same article twice is refused.
            Clic(forma, "cmdAgregaaArt")
            Assert.Equal("El artículo ya está agregado, modifíquelo o elimínelo.", respuestas.Textos.Last())

            ' The billed cubetas of A100 go from 10 to 12: 228 litres.
            Dim articulos = Dialogos.Busca(Of DataGridView)(forma, "GridHistorial")
            articulos.CurrentCell = articulos.Rows(0).Cells("ColArtProyxUnidad")
            articulos.CurrentCell.Value = "12"
            Assert.Equal({"228", "624"}, Dialogos.Columna(forma, "GridHistorial", "ColArtProyxLts"))
            ' 228 + 624 = 852.
            Assert.Equal("852", Dialogos.Busca(Of Label)(forma, "txtProyectadoTArt").Text)
            Clic(forma, "Button1")
            Assert.Equal("Proyección  de cliente CLIENTE FACTURADO actualizada con éxito.", respuestas.Textos.Last())
            ' A100 keeps its 190 billed, and the new A400 has none.
            Assert.Equal("MTY|" & cliente & "|A100|12.00|228.00|190.00;MTY|" & cliente & "|A400|3.00|624.00|0.00", Lineas(movimiento))

            articulos.CurrentCell = articulos.Rows(1).Cells(0)
            Clic(forma, "cmdQuitarArt")
            Clic(forma, "Button1")
            ' With the second row removed and saved, only A100 is left.
            Assert.Equal("MTY|" & cliente & "|A100|12.00|228.00|190.00", Lineas(movimiento))
            forma.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AlSalirSeEnviaConSuCorreoYYaNoSeElimina()
        Dim cliente = ""
        Dim vendedor = NuevoVendedor(cliente)
        Dim antes = DatosPrueba.Correos()
        Using respuestas As New Dialogos(), forma = Abre(vendedor)
            Genera(forma, vendedor)
            Clic(forma, "CmdCancela")
            ' Leaving after generating sends the projection, so its status becomes Enviado.
            Assert.Equal({"Enviado"}, Dialogos.Columna(forma, "GridGral", "Col_stat"))
            Clic(forma, "cmdEliminar")
            ' A sent projection cannot be deleted, and its row stays.
            Assert.Equal("La proyección se encuentra en revisión, no puede ser eliminada.", respuestas.Textos.Last())
            Assert.Single(Dialogos.Columna(forma, "GridGral", "ColMovimiento"))
            forma.Close()
        End Using
        ' Single fails unless exactly one message was written since the earlier list.
        Dim correo = IO.File.ReadAllText(DatosPrueba.Correos().Except(antes).Single())
        Assert.Contains("To: " & vendedor & "@dorrario.example", correo)
    End Sub

    <Fact>
    Public Sub SoloSeEliminaLaProyeccionEnCaptura()
        Dim cliente = ""
        Dim vendedor = NuevoVendedor(cliente)
        ' Boton set to "OK" presses OK on every message box, which confirms the delete question.
        Using respuestas As New Dialogos With {.Boton = "OK"}, forma = Abre(vendedor)
            Dim movimiento = Genera(forma, vendedor)
            ' The prospect has no projection yet, so leaving keeps the projection in capture.
            Clic(forma, "Button2")
            Clic(forma, "CmdCancela")
            Assert.Equal({"En Captura"}, Dialogos.Columna(forma, "GridGral", "Col_stat"))
            Clic(forma, "cmdEliminar")
            Assert.Equal("¿Realmente desea eliminar esta proyección?", respuestas.Textos.Last())
            Assert.Empty(Dialogos.Columna(forma, "GridGral", "ColMovimiento"))
            ' Deleting removes the rows of the movement, and the movement itself.
            Assert.Equal("", Lineas(movimiento))
            Assert.Equal("", Conexiones.ObtenerMov(vendedor, Today.AddMonths(1).Year.ToString, Today.AddMonths(1).Month.ToString))
            forma.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ExportaLaProyeccionYLaImportaCorregida()
        Dim cliente = ""
        Dim vendedor = NuevoVendedor(cliente)
        ' The file name carries the salesperson id, so each run writes its own file.
        Dim libro = IO.Path.Combine(IO.Path.GetTempPath(), "proyeccion_" & vendedor & ".xlsx")
        Dim movimiento As String
        Using respuestas As New Dialogos With {.Archivo = libro}, forma = Abre(vendedor)
            movimiento = Genera(forma, vendedor)
            Clic(forma, "cmdExportarXLS2")
            ' Espera lets the export finish before the form closes.
            Dialogos.Espera()
            forma.Close()
        End Using

        Using hojas As New XLWorkbook(libro)
            Dim hoja = hojas.Worksheet("Hoja1")
            Assert.Equal({"MTY", cliente, "CLIENTE FACTURADO", "A100", "CUBETA", "19", "190", "10", "190"},
                         {1, 2, 3, 4, 6, 7, 8, 9, 10}.Select(Function(c) hoja.Cell(2, c).GetString()).ToArray())
            ' Two more cubetas of A100, and 5 garrafas of A300.
            hoja.Cell(2, 9).Value = 12
            ' Row 3 copies row 2 and then changes its article and units. The apostrophe keeps the
            ' article code as text.
            hoja.Row(2).CopyTo(hoja.Row(3))
            hoja.Cell(3, 4).Value = "'A300"
            hoja.Cell(3, 9).Value = 5
            hojas.Save()
        End Using

        Using respuestas As New Dialogos With {.Archivo = libro}, importa As New frmImportaProyeccionVta With {
                .Movimiento = movimiento, .idVendedor = vendedor, .Ejercicio = Today.AddMonths(1).Year.ToString,
                .Periodo = Dialogos.Busca(Of ComboBox)(New frmProyeccionVtas(), "CboMesConsulta").Items(Today.AddMonths(1).Month - 1).ToString}
            importa.Show()
            Clic(importa, "CmdRevisar")
            Dialogos.Espera()
            Clic(importa, "cmdImportar")
            Assert.Equal("Proyección  de vendedor  actualizada con éxito.", respuestas.Textos.Last())
        End Using
        ' The imported units drive the litres: 12 cubetas give 228, and 5 units of A300 give 20
        ' with no billing.
        Assert.Equal("MTY|" & cliente & "|A100|12.00|228.00|190.00;MTY|" & cliente & "|A300|5.00|20.00|0.00", Lineas(movimiento))
    End Sub

    <Fact>
    Public Sub ImportacionRechazaClienteYArticuloRepetidos()
        Dim libro = IO.Path.Combine(IO.Path.GetTempPath(), "repetidos.xlsx")
        Using hojas As New XLWorkbook()
            Dim hoja = hojas.Worksheets.Add("Hoja1")
            hoja.Cell(1, 1).Value = "Sucursal"
            For fila = 2 To 3
                hoja.Cell(fila, 1).Value = "MTY"
                hoja.Cell(fila, 2).Value = "'1001"
                hoja.Cell(fila, 4).Value = "'A100"
                ' The same client and article appear on both rows, with 2 and 3 units.
                hoja.Cell(fila, 9).Value = fila
            Next
            hojas.SaveAs(libro)
        End Using
        Using respuestas As New Dialogos With {.Archivo = libro}, importa As New frmImportaProyeccionVta With {.Ejercicio = "2027", .Periodo = "Enero"}
            importa.Show()
            Clic(importa, "CmdRevisar")
            Dialogos.Espera()
            Assert.StartsWith("Se encontraron valores repetidos (Cliente - Articulo).", respuestas.Textos.Last())
            ' After rejected rows, the import button stays disabled.
            Assert.False(Dialogos.Busca(Of Button)(importa, "cmdImportar").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExportaTodasLasProyeccionesDelMes()
        Dim cliente = ""
        Dim vendedor = NuevoVendedor(cliente)
        Dim libro = IO.Path.Combine(IO.Path.GetTempPath(), "resumen_" & vendedor & ".xlsx")
        Using respuestas As New Dialogos With {.Archivo = libro}, forma = Abre(vendedor)
            Genera(forma, vendedor)
            Clic(forma, "CmdCancela")
            Clic(forma, "Button3")
            Dialogos.Espera()
            ' A month without projections, twice: the loading notice closes each time.
            Dialogos.Busca(Of ComboBox)(forma, "CboMesConsulta").SelectedIndex = (Today.Month + 6) Mod 12
            Clic(forma, "cmdRefrescar")
            Clic(forma, "Button3")
            Dialogos.Espera()
            Clic(forma, "Button3")
            Dialogos.Espera()
            ' Only the last two messages are compared, both from the empty month.
            Assert.Equal({"No hay elementos a exportar", "No hay elementos a exportar"}, respuestas.Textos.Skip(respuestas.Textos.Count - 2))
            forma.Close()
        End Using
        Using hojas As New XLWorkbook(libro)
            Dim hoja = hojas.Worksheet("Hoja1")
            ' The summary adds the salesperson's id and name ahead of the client, and column 12
            ' holds the 190.
            Assert.Equal({"MTY", vendedor, "VENDEDOR " & vendedor, cliente, "A100", "190"},
                         {1, 2, 3, 4, 6, 12}.Select(Function(c) hoja.Cell(2, c).GetString()).ToArray())
        End Using
    End Sub

End Class
