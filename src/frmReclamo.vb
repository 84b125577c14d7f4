''' <summary>
''' Lets the user pick a year and period, load the matching purchase orders into a grid, tick some
''' of them, check them for missing evidence, and open the presentation form for the ticked ones.
''' The year and period combos are filled from ReclamoFiltros, and choosing a year reloads the
''' periods. Consultar fills the grid, while Validar and Generar PowerPoint each rebuild the list of
''' ticked order ids from the grid. Two flags carry the outcome of the last Validar run to Generar
''' PowerPoint, and a new query clears them.
''' </summary>
Public Class frmReclamo
    Private _ordenCompra As OrdenCompraController
    Private _utils As UtilsBdp
    Private _idBdp As String
    Private _idPeriodo As String
    ''' <summary>
    ''' True once a validation call has returned for the current grid contents; a new query or a
    ''' failed call resets it.
    ''' </summary>
    Private _validacion As Boolean
    ''' <summary>
    ''' Meaningful only when _validacion is True: it is True when the last validation found no
    ''' missing photos or invoices.
    ''' </summary>
    Private _validacionCorrecta As Boolean

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializar los controlers necesarios
        _ordenCompra = New OrdenCompraController
        _utils = New UtilsBdp

        _idBdp = String.Empty
        _idPeriodo = String.Empty

        ' Starting unvalidated means generating a presentation right away asks the user for
        ' confirmation first.
        _validacion = False
        _validacionCorrecta = False
    End Sub

    Private Sub frmReclamo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' "-01" is the value Consultar treats as no selection, so the first load requests filters
        ' without a chosen year; table 0 holds the years and table 1 the periods.
        Dim ds = _ordenCompra.ReclamoFiltros("-01")
        _utils.BindCombobox(cbAnio, ds.Tables.Item(0))
        _utils.BindCombobox(cbPeriodo, ds.Tables.Item(1))
    End Sub
    ''' <summary>
    ''' Reloads only the period list for the chosen year; the year list stays as it was bound on
    ''' load.
    ''' </summary>
    Private Sub cbAnio_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbAnio.SelectedValueChanged
        Dim anioSeleccionado As String = _utils.ObtenValorCombo(cbAnio)

        Dim ds = _ordenCompra.ReclamoFiltros(anioSeleccionado)
        _utils.BindCombobox(cbPeriodo, ds.Tables.Item(1))
    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Dim anio As String = _utils.ObtenValorCombo(cbAnio)
        Dim periodo As String = _utils.ObtenValorCombo(cbPeriodo)

        ' Both combos must hold a real selection, since "-01" marks the unselected entry, so a
        ' query with either one missing stops here.
        If anio.Equals("-01") OrElse periodo.Equals("-01") Then
            MsgBox("No es posible efectuar la operación. Verifique que haya seleccionado un año y un período a consultar", MsgBoxStyle.Exclamation, "Error (Consulta ordenes compra)")
            Return
        End If

        Try
            Dim dt = _ordenCompra.ReclamoCargaOrdenesCompra(anio, periodo)
            ' An empty result is still bound below, which clears any orders left in the grid from
            ' an earlier query.
            If dt.Rows.Count = 0 Then MsgBox("No se localizó ninguna orden de compra con los parámetros indicados", MsgBoxStyle.Exclamation, "Error (Reclamo)")

            ' New grid contents void any earlier validation, so Generar PowerPoint asks for
            ' confirmation again until Validar runs on these rows.
            _validacion = False
            _validacionCorrecta = False
            BindGrid(dt)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Carga órdenes reclamo)")
        End Try
    End Sub
    ''' <summary>
    ''' Maps each designer column to its field in the result table before binding. The field names
    ''' must match the columns the controller returns. The three money columns show thousands
    ''' separators and two decimals.
    ''' </summary>
    Private Sub BindGrid(ByRef dt As DataTable)
        dgvOrdenesCompra.Columns.Item("DgvSeleccionada").DataPropertyName = "seleccionada"
        dgvOrdenesCompra.Columns.Item("DgvIdOrdenCompra").DataPropertyName = "idOrdenCompra"
        dgvOrdenesCompra.Columns.Item("DgvFacturaCapturada").DataPropertyName = "facturaCapturada"
        dgvOrdenesCompra.Columns.Item("DgvSolicita").DataPropertyName = "solicita"
        dgvOrdenesCompra.Columns.Item("DgvIdCategoria").DataPropertyName = "idCategoria"
        dgvOrdenesCompra.Columns.Item("DgvNombreCategoria").DataPropertyName = "nombreCategoria"
        dgvOrdenesCompra.Columns.Item("DgvObservaciones").DataPropertyName = "observaciones"
        dgvOrdenesCompra.Columns.Item("DgvSucursal").DataPropertyName = "sucursal"
        dgvOrdenesCompra.Columns.Item("DgvCosto").DataPropertyName = "costo"
        dgvOrdenesCompra.Columns.Item("DgvCosto").DefaultCellStyle.Format = "N2"
        dgvOrdenesCompra.Columns.Item("DgvCostoTotal").DataPropertyName = "costoTotal"
        dgvOrdenesCompra.Columns.Item("DgvCostoTotal").DefaultCellStyle.Format = "N2"
        dgvOrdenesCompra.Columns.Item("DgvMontoBdp").DataPropertyName = "montoBdp"
        dgvOrdenesCompra.Columns.Item("DgvMontoBdp").DefaultCellStyle.Format = "N2"
        dgvOrdenesCompra.Columns.Item("DgvIdProveedor").DataPropertyName = "idProveedor"
        dgvOrdenesCompra.Columns.Item("DgvNombreProveedor").DataPropertyName = "nombreProveedor"
        dgvOrdenesCompra.DataSource = dt
    End Sub
    ''' <summary>
    ''' Only ticks the check boxes; the validation flags are not touched by this.
    ''' </summary>
    Private Sub btnMarcarTodas_Click(sender As Object, e As EventArgs) Handles btnMarcarTodas.Click
        If dgvOrdenesCompra.Rows.Count = 0 Then
            MsgBox("No existen ordenes de compra para la combinación año-período o no se ha buscado la información", MsgBoxStyle.Exclamation, "Error (Marcar todas)")
            Return
        End If

        For i As Integer = 0 To dgvOrdenesCompra.Rows.Count - 1
            dgvOrdenesCompra.Rows.Item(i).Cells.Item("DgvSeleccionada").Value = True
        Next
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sends the ids of the ticked rows to the controller. The result holds photo gaps in table 0
    ''' and invoice gaps in table 1, and both being empty means every order passed.
    ''' </summary>
    Private Sub btnValidar_Click(sender As Object, e As EventArgs) Handles btnValidar.Click
        Dim listaOrdenesCompra As List(Of String) = New List(Of String)

        Dim row As DataGridViewRow
        For i As Integer = 0 To dgvOrdenesCompra.Rows.Count - 1
            row = dgvOrdenesCompra.Rows(i)

            If CBool(row.Cells.Item("DgvSeleccionada").Value) = True Then
                listaOrdenesCompra.Add(row.Cells.Item("DgvIdOrdenCompra").Value.ToString)
            End If
        Next

        If listaOrdenesCompra.Count = 0 Then
            MsgBox("No se ha seleccionado ninguna orden de compra para validar. No es posible efectuar esta operación", MsgBoxStyle.Exclamation, "Error (Validación reclamo)")
            Return
        End If

        Try
            Dim ds = _ordenCompra.ReclamoEfectuaValidacion(listaOrdenesCompra)
            ' Set as soon as the call succeeds and before the result is inspected, so a validation
            ' that found gaps still counts as done.
            _validacion = True

            Dim dtFotografias = ds.Tables.Item(0)
            Dim dtFacturas = ds.Tables.Item(1)

            If dtFotografias.Rows.Count = 0 AndAlso dtFacturas.Rows.Count = 0 Then
                MsgBox("Validación exitosa: Todas las órdenes de compra tienen factura y fotografías de sus artículos capturadas", MsgBoxStyle.Information, "Éxito (Validación reclamo)")
                _validacionCorrecta = True
            Else
                _validacionCorrecta = False
                ' When there is any gap, the user is offered an Excel report listing them; the
                ' flag stays False so Generar PowerPoint warns about incomplete data.
                GeneraNotificacionValidacion(dtFotografias, dtFacturas)
            End If

        Catch ex As Exception
            ' A failed call counts as no validation at all.
            _validacion = False
            _validacionCorrecta = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Validación reclamo)")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the photo gaps to a sheet named FOTOGRAFIAS and the invoice gaps to a sheet named
    ''' FACTURAS in a new workbook through Excel interop, saved at the path the user picks.
    ''' Cancelling the dialog returns before Excel is started.
    ''' </summary>
    Private Sub GeneraNotificacionValidacion(ByRef dtFotografias As DataTable, ByRef dtFacturas As DataTable)
        Dim rutaExcel As String = String.Empty
        Dim saveFileDialog As SaveFileDialog = New SaveFileDialog

        saveFileDialog.Filter = "Archivos Excel (*.xlsl)|*.xlsx"
        saveFileDialog.DefaultExt = "*.xlsx"
        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            rutaExcel = saveFileDialog.FileName
        Else
            MsgBox("No es posible exportar el archivo", MsgBoxStyle.Exclamation, "Error (Resumen validación)")
            Return
        End If

        If String.IsNullOrWhiteSpace(rutaExcel) Then
            MsgBox("No es posible exportar el archivo", MsgBoxStyle.Exclamation, "Error (Resumen validación)")
            Return
        End If

        Dim excelApp As New Microsoft.Office.Interop.Excel.Application
        Dim workBook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add
        Dim workSheetFotos As Microsoft.Office.Interop.Excel.Worksheet = workBook.ActiveSheet
        workSheetFotos.Name = "FOTOGRAFIAS"
        Dim workSheetFacturas As Microsoft.Office.Interop.Excel.Worksheet
        Dim contadorColumnas As Integer = 0
        Dim contadorRenglones As Integer = 0

        ' excelApp.Cells addresses the active sheet, which at this point is the first sheet just
        ' named FOTOGRAFIAS. This has to run before the second sheet is added, because adding a
        ' sheet makes it the active one.
        For Each column As DataColumn In dtFotografias.Columns
            contadorColumnas = contadorColumnas + 1
            excelApp.Cells(1, contadorColumnas) = column.ColumnName
        Next

        ' Row 1 holds the headers, so data row n is written to sheet row n+1. For example, the
        ' third photo row lands on row 4, with one column per DataColumn in table order.
        For Each row As Object In dtFotografias.Rows
            contadorRenglones = contadorRenglones + 1
            contadorColumnas = 0

            For Each column As DataColumn In dtFotografias.Columns
                contadorColumnas = contadorColumnas + 1
                excelApp.Cells(contadorRenglones + 1, contadorColumnas) = row(column.ColumnName)
            Next
        Next

        workSheetFotos.Columns.AutoFit()
        ' Passing workSheetFotos as the After argument places FACTURAS to the right of
        ' FOTOGRAFIAS; Missing.Value leaves Before, Count and Type at their defaults.
        workSheetFacturas = workBook.Worksheets.Add(System.Reflection.Missing.Value, workSheetFotos, System.Reflection.Missing.Value, System.Reflection.Missing.Value)
        workSheetFacturas.Name = "FACTURAS"
        ' The counters are reset so the invoice sheet also has its headers in row 1 and its data
        ' from row 2.
        contadorColumnas = 0
        contadorRenglones = 0

        For Each column As DataColumn In dtFacturas.Columns
            contadorColumnas = contadorColumnas + 1
            workSheetFacturas.Cells(1, contadorColumnas) = column.ColumnName
        Next

        For Each row As Object In dtFacturas.Rows
            contadorRenglones = contadorRenglones + 1
            contadorColumnas = 0

            For Each column As DataColumn In dtFacturas.Columns
                contadorColumnas = contadorColumnas + 1
                workSheetFacturas.Cells(contadorRenglones + 1, contadorColumnas) = row(column.ColumnName)
            Next
        Next

        workSheetFacturas.Columns.AutoFit()
        ' Saves to the chosen path, then closes the workbook and quits Excel before reporting
        ' success.
        workBook.SaveAs(rutaExcel)
        workBook.Close()
        excelApp.Quit()
        MsgBox("Archivo de faltantes de evidencia generado exitosamente", MsgBoxStyle.Information, "Éxito (Validación de evidencia faltante)")
    End Sub
    Private Sub btnGenerarPowerPoint_Click(sender As Object, e As EventArgs) Handles btnGenerarPowerPoint.Click
        ' Three cases are handled: no validation, a validation with gaps, or a clean validation.
        ' Only the last one continues without asking.
        If _validacion = False Then
            If MsgBox("No se ha efectuado una validación para la información seleccionada. ¿Desea continuar?", MsgBoxStyle.YesNo, "Generar PowerPoint") = MsgBoxResult.No Then Return
        ElseIf _validacion = True And _validacionCorrecta = False Then
            If MsgBox("La última validación arrojó que había información incompleta. ¿Desea continuar?", MsgBoxStyle.YesNo, "Generar PowerPoint") = MsgBoxResult.No Then Return
        End If

        Dim listaOrdenesCompra As List(Of String) = New List(Of String)
        Dim checkSeleccionada As Boolean = False
        Dim idOrdenCompraString As String = String.Empty


        ' The selection is read again from the grid here, so it can differ from the rows that were
        ' validated.
        For i As Integer = 0 To dgvOrdenesCompra.Rows.Count - 1
            Dim row = dgvOrdenesCompra.Rows(i)
            checkSeleccionada = CBool(row.Cells.Item("DgvSeleccionada").Value)
            idOrdenCompraString = row.Cells.Item("DgvIdOrdenCompra").Value.ToString

            If checkSeleccionada Then listaOrdenesCompra.Add(idOrdenCompraString)
        Next

        If listaOrdenesCompra.Count = 0 Then
            MsgBox("No se ha seleccionado ninguna orden de compra. No es posible generar el archivo PowerPoint", MsgBoxStyle.Exclamation, "Error (Generar PowerPoint)")
            Return
        End If

        ' Only the year is sent along with the ids; the selected period is not passed.
        Dim anioSeleccionado As String = _utils.ObtenValorCombo(cbAnio)
        ' Table 0 holds the orders, table 1 the relevant events and table 2 the photos. They are
        ' handed in that order to the presentation form, which is shown modally.
        Dim ds = _ordenCompra.ReclamoCargaDatosParaPresentacion(anioSeleccionado, listaOrdenesCompra)
        Dim dtOrdenesCompra As DataTable = ds.Tables.Item(0)
        Dim dtEventosRelevantes As DataTable = ds.Tables.Item(1)
        Dim dtFotografias As DataTable = ds.Tables.Item(2)

        Dim frmGeneracionPowerPoint = New frmGeneracionPowerPoint(dtOrdenesCompra, dtEventosRelevantes, dtFotografias)
        frmGeneracionPowerPoint.ShowDialog()
    End Sub
End Class
