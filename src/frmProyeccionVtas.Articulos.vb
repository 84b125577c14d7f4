' Handles the article lines of one client's sales projection and the export and client-list
' actions around it. An article code, either typed or picked from a selection dialog through the
' Glb_Articulo global, fills the name, sales-unit and factor boxes. Adding the article appends a
' GridHistorial row whose projected-litres cell equals projected units × factor, and Contador
' keeps the count and totals boxes in step. Button1 turns the grid into a DataTable for
' ActualizarDatosProyCli. The two Excel exports show _modalInicio through BackgroundWorker1 and
' close it by reporting progress 100 on every exit path.
Imports System.Globalization

Partial Public Class frmProyeccionVtas
    Inherits System.Windows.Forms.Form

    Private Sub BtnBuscarArticulo_Click(sender As Object, e As EventArgs) Handles BtnBuscarArticulo.Click
        Dim Buscar As New frmSelArticulo
        Buscar.ShowDialog()
        ' Glb_Articulo is read after the modal selection dialog closes, so that dialog must have
        ' set it. The lookup runs only for codes longer than one character and not "0": "7" fills
        ' the code box but loads nothing.
        If Glb_Articulo IsNot Nothing Then
            TxtCodigoArticulo.Text = Glb_Articulo.ToString
            If (Glb_Articulo.ToString <> "0" And TxtCodigoArticulo.Text.Length > 1) Then
                TraerArticulos()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Looks up the article in TxtCodigoArticulo as a query parameter and writes Nombre, unidadvta
    ''' and capacidad_operacion into the name, unit and factor boxes. If several rows match, the
    ''' last one wins. If none match, the boxes keep their previous values.
    ''' </summary>
    Sub TraerArticulos()
        'Configuracion de la consulta
        Dim cadSQL As String = "Select Nombre, unidadvta, capacidad_operacion FROM alm.Articulos  WHERE Articulo = @Articulo"
        'ejecutar sentencia sql
        On Error GoTo Err_Execute
        Dim cmd As New SqlClient.SqlCommand(cadSQL, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Articulo", TxtCodigoArticulo.Text)
        Dim adapter As New SqlClient.SqlDataAdapter(cmd)
        Dim ds As New DataSet
        adapter.Fill(ds)
        For Each dataLine As DataRow In ds.Tables(0).Rows
            txtUnidadVta.Text = dataLine(1).ToString()
            txtFC.Text = dataLine(2).ToString()
            TxtNombreArticulo.Text = dataLine(0).ToString

        Next
        cmd = Nothing
        Exit Sub
Err_Execute:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerArticulos )")
    End Sub

    Private Sub txtPoyUVta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPoyUVta.KeyPress
        'Valida que solo ingrese numeros decimales
        If Asc(e.KeyChar) < Asc("0") And Asc(e.KeyChar) <> Asc(vbBack) Or Asc(e.KeyChar) > Asc("9") Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmdAgregaaArt_Click(sender As Object, e As EventArgs) Handles cmdAgregaaArt.Click
        ' A code already in the grid is refused, so an article loaded back by clicking its row
        ' must be removed before it can be added again.
        For Each row As DataGridViewRow In GridHistorial.Rows
            If row.Cells("ColArticulo").Value.ToString = TxtCodigoArticulo.Text Then
                MessageBox.Show("El artículo ya está agregado, modifíquelo o elimínelo.")
                Exit Sub
            End If
        Next

        'revisa que la descripcion tenga almenos mas de dos caracteres
        'revisa que no este el codigo de articulo 0
        'revisa que cantidad a carrar sea mayor a cero
        If TxtNombreArticulo.Text.Length > 1 And TxtCodigoArticulo.Text <> "0" And txtPoyUVta.Text.Length > 0 Then
            ' Cells go in grid column order: code, name, unit, factor, billed (0 for now),
            ' projected units, projected litres. Val reads up to the first non-numeric character
            ' with a period as decimal point, so units "12" and factor "3.5" give 42.
            GridHistorial.Rows.Add(TxtCodigoArticulo.Text, TxtNombreArticulo.Text, txtUnidadVta.Text, txtFC.Text, "0", txtPoyUVta.Text, Val(txtPoyUVta.Text) * Val(txtFC.Text))

            Dim idArticulo As String = Me.GridHistorial.Item("ColArticulo", (GridHistorial.Rows.Count - 1)).Value.ToString
            ' The new row is always the last one, so its billed cell is filled from
            ' ConsultaFacturado. The month passed is SelectedIndex + 1, so the month list starts
            ' at January.
            Me.GridHistorial.Item("ColArtFacturado", Me.GridHistorial.Rows.Count - 1).Value = ConsultaFacturado(idArticulo, CvVendedor, TxtIdCliente.Text, txtSucursal.Text, CboEjercicioConsulta.Text, CboMesConsulta.SelectedIndex + 1, Glb_Id_Empresa)
            Contador()

        Else
            MsgBox("No se agregó el producto, compruebe la información.")
        End If
    End Sub

    Private Sub cmdQuitarArt_Click(sender As Object, e As EventArgs) Handles cmdQuitarArt.Click
        Dim newdatarow As DataGridViewRow

        If GridHistorial.CurrentRow IsNot Nothing Then
            newdatarow = GridHistorial.CurrentRow
            GridHistorial.Rows.Remove(newdatarow)
            Contador()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the row count and the billed and projected-litres totals. Convert.ToDecimal turns
    ''' an empty (Nothing) cell into 0, so a row whose cells are not yet set does not stop the sum.
    ''' </summary>
    Private Sub Contador()
        txtNumRegArticulos.Text = GridHistorial.Rows.Count
        txtFacturadoTArt.Text = GridHistorial.Rows.Cast(Of DataGridViewRow).Sum(Function(x) Convert.ToDecimal(x.Cells("ColArtFacturado").Value)).ToString
        txtProyectadoTArt.Text = GridHistorial.Rows.Cast(Of DataGridViewRow).Sum(Function(x) Convert.ToDecimal(x.Cells("ColArtProyxLts").Value)).ToString

    End Sub

    ''' <summary>
    ''' This also fires when code assigns a cell, as in cmdAgregaaArt_Click, and under Mono while
    ''' Rows.Add fills a new row whose later cells are still empty. The recalculation targets the
    ''' focused row, not e.RowIndex.
    ''' </summary>
    Private Sub GridHistorial_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GridHistorial.CellValueChanged
        ' Recomputes projected litres for the current row as Val(units) × Val(factor): units "10"
        ' and factor "2.5" give 25. Writing that value raises this event again. On the second pass
        ' the stored value equals the new one, so the write is skipped and the chain ends.
        ' Contador runs even when no row is current.
        Dim ProyectadoUxV, FC As String
        If Me.GridHistorial.CurrentRow IsNot Nothing Then

            ProyectadoUxV = Convert.ToString(Me.GridHistorial.Item("ColArtProyxUnidad", Me.GridHistorial.CurrentCell.RowIndex).Value)
            FC = Convert.ToString(Me.GridHistorial.Item("colFC", Me.GridHistorial.CurrentCell.RowIndex).Value)

            ' Mono raises the event on every assignment, equal or not; assigning only a new value
            ' ends the recursion where .NET ends it.
            If Not Object.Equals(Me.GridHistorial.Item("ColArtProyxLts", Me.GridHistorial.CurrentCell.RowIndex).Value, Val(ProyectadoUxV) * Val(FC)) Then
                Me.GridHistorial.Item("ColArtProyxLts", Me.GridHistorial.CurrentCell.RowIndex).Value = Val(ProyectadoUxV) * Val(FC)
            End If
        End If
        Contador()

    End Sub

    ''' <summary>
    ''' Copies the clicked row's article code and projected units back into the entry boxes, and
    ''' passes the name, unit and factor boxes to ConsultaArt.
    ''' </summary>
    Private Sub GridHistorial_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridHistorial.CellContentClick
        Dim idArticulo, ProyectadoUxV As String

        If Me.GridHistorial.CurrentRow IsNot Nothing Then
            idArticulo = Me.GridHistorial.Item("ColArticulo", Me.GridHistorial.CurrentCell.RowIndex).Value.ToString
            ProyectadoUxV = Me.GridHistorial.Item("ColArtProyxUnidad", Me.GridHistorial.CurrentCell.RowIndex).Value.ToString
            ConsultaArt(idArticulo, TxtNombreArticulo, txtUnidadVta, txtFC)
            TxtCodigoArticulo.Text = idArticulo
            txtPoyUVta.Text = ProyectadoUxV

        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim tabla As New DataTable
        tabla.Columns.Add("Movimiento")
        tabla.Columns.Add("Id_Sucursal")
        tabla.Columns.Add("Id_Cliente")
        tabla.Columns.Add("Nombre")
        tabla.Columns.Add("Articulo")
        tabla.Columns.Add("Unidad")
        tabla.Columns.Add("FC")
        tabla.Columns.Add("ProyectadoxUnidad")
        tabla.Columns.Add("ProyectadoxLitros")
        tabla.Columns.Add("Facturado")
        tabla.Columns.Add("edit")
        tabla.Columns.Add("corregir")


        ' Each grid row becomes one table row; the values are matched to table columns by
        ' position, not by the local variable names. Cell 3 goes to FC, 5 to ProyectadoxUnidad, 6
        ' to ProyectadoxLitros and 4 to Facturado.
        For Each row As DataGridViewRow In Me.GridHistorial.Rows

            Dim cantProy, cantFact As Decimal
            Dim Revision, editado As Integer
            Revision = 0
            editado = 0
            ' A LightCoral row starts with Revision 1. Its flag drops to 0 if any row in
            ' DTableComp has this article in column 1 and a value in column 2 that differs from
            ' the row's projected units.
            If row.DefaultCellStyle.BackColor = Color.LightCoral Then
                Revision = 1
                For Each dataLine As DataRow In DTableComp.Rows
                    If dataLine(1) = row.Cells(0).Value And dataLine(2) <> row.Cells(5).Value Then
                        Revision = 0
                    End If
                Next
            End If
            'si hubo ajustes
            If row.Cells(4).Value <> row.Cells(6).Value Then
                editado = 1
            End If

            ' Parsing uses the invariant culture, so a period is the decimal separator. A cell
            ' that does not parse throws out of the handler before anything is saved.
            cantProy = Decimal.Parse(row.Cells(3).Value.ToString, CultureInfo.InvariantCulture)
            cantFact = Decimal.Parse(row.Cells(5).Value.ToString, CultureInfo.InvariantCulture)
            Dim FC As Decimal = Decimal.Parse(row.Cells(6).Value.ToString, CultureInfo.InvariantCulture)
            Dim ProyuVta As Decimal = Decimal.Parse(row.Cells(4).Value.ToString, CultureInfo.InvariantCulture)

            tabla.Rows.Add(mov, txtSucursal.Text, Me.TxtIdCliente.Text, NomCliente, row.Cells(0).Value, Val(row.Cells(2).Value), Convert.ToDouble(cantProy), Convert.ToDouble(cantFact), Convert.ToDouble(FC), Convert.ToDouble(ProyuVta), editado, Revision)
        Next


        ' A result of 1 shows nothing; any other result shows the success message.
        If ActualizarDatosProyCli(tabla, txtSucursal.Text, Me.TxtIdCliente.Text, mov, 1) = 1 Then
        Else
            MsgBox("Proyección  de cliente " & NomCliente & " actualizada con éxito.", MsgBoxStyle.OkOnly)
        End If

    End Sub

    ''' <summary>
    ''' Passes the current movement, seller, fiscal year and period text to the import dialog, then
    ''' reloads the client tab once that dialog closes.
    ''' </summary>
    Private Sub cmdImportar_Click(sender As Object, e As EventArgs) Handles cmdImportar.Click
        Dim ProyImportado As New frmImportaProyeccionVta
        ProyImportado.Movimiento = mov
        ProyImportado.idVendedor = CvVendedor
        ProyImportado.Ejercicio = CboEjercicioConsulta.Text
        ProyImportado.Periodo = CboMesConsulta.Text
        ProyImportado.VendedorName = CvVendedorNom
        ProyImportado.ShowDialog()

        RellenarTabClientesMod()
    End Sub

    Private Sub cmdExportarXLS2_Click(sender As Object, e As EventArgs) Handles cmdExportarXLS2.Click
        ' Starts the worker that shows _modalInicio. RunWorkerAsync throws if the worker is still
        ' busy, so the previous export must have reported 100 first.
        BackgroundWorker1.RunWorkerAsync()

        'Configuracion de la consulta
        'ejecutar sentencia sql
        On Error GoTo Err_Execute
        Dim DataReader As SqlClient.SqlDataReader
        DataReader = Cli_ObtieneRevisionVend(CvVendedor, mov)


        Dim contador As Integer = 0
        Cursor = Cursors.WaitCursor

        If DataReader.HasRows = True Then

            Dim dgv As New DataGridView
            dgv.RowHeadersVisible = False
            'Definiendo las columnas
            dgv.Columns.Add("Sucursal", "Sucursal")
            dgv.Columns.Add("Id_Cliente", "Id Cliente")
            dgv.Columns.Add("Cliente", "Cliente")
            dgv.Columns.Add("Id_Articulo", "Id Articulo")
            dgv.Columns.Add("Articulo", "Articulo")
            dgv.Columns.Add("Unidad_Vta", "Unidad Vta")
            dgv.Columns.Add("FC", "Factor Conversion")
            dgv.Columns.Add("Facturado_Lts", "Facturado Lts")
            dgv.Columns.Add("ProyectadosxUnidad", "Proyectados x Unidad")
            dgv.Columns.Add("ProyectadosxLts", "Proyectados xL ts")

            While DataReader.Read

                ' The leading apostrophe makes Excel keep the client and article ids as text. A
                ' DBNull total becomes "0" before FormatNumber rounds it to two decimals, so
                ' 1234.5 shows as 1,234.50 under a US culture.
                dgv.Rows.Add(Trim(DataReader("Id_Sucursal")), "'" & Trim(DataReader("Id_Cliente").ToString), Trim(DataReader("NombreC")), "'" & Trim(DataReader("Articulo").ToString), Trim(DataReader("NombreA")), Trim(DataReader("Unidad")), Trim(DataReader("capacidad_operacion")), FormatNumber(IIf(DataReader("TotalFacturado") Is System.DBNull.Value, "0", DataReader("TotalFacturado")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(IIf(DataReader("TotalProyectadoxUnidad") Is System.DBNull.Value, "0", DataReader("TotalProyectadoxUnidad")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(IIf(DataReader("TotalProyectadoxLts") Is System.DBNull.Value, "0", DataReader("TotalProyectadoxLts")), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                contador = contador + 1
            End While
            If dgv.Rows.Count = 0 Then
                MessageBox.Show("No se puede exportar a excel porque no hay registros")
            Else
                Exporta_a_Excel_Proyeccion(dgv)
            End If
        End If

        Cursor = Cursors.Default
        Me.Text = My.Application.Info.ProductName & " Registros"

        DataReader.Close()
        DataReader = Nothing
        ' Reaching progress 100 runs ProgressChanged, which closes the modal dialog and lets
        ' DoWork return.
        BackgroundWorker1.ReportProgress(100)
        Exit Sub

Err_Execute:
        BackgroundWorker1.ReportProgress(100)
        Cursor = Cursors.Default
        DataReader = Nothing
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( cmdExportarXLS2_Click )")
    End Sub

    Private Sub SStab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SStab.SelectedIndexChanged


        ' Any tab change snaps back to TabPageIndex. Setting SelectedIndex raises this event once
        ' more, but then the index matches and nothing happens.
        If SStab.SelectedIndex <> TabPageIndex Then
            SStab.SelectedIndex = TabPageIndex
        End If

    End Sub

    Private Sub cmb_Suc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Suc.SelectedIndexChanged
        ' Reloads the client list for the chosen branch and the current seller, and passes GridDet
        ' along with it.
        ObtieneSucursalesVendCliNombre(cmb_Cli, CvVendedor, cmb_Suc.Text, GridDet)
    End Sub

    Private Sub btn_AddCli_Click(sender As Object, e As EventArgs) Handles btn_AddCli.Click

        If cmb_Cli.SelectedIndex <> -1 And cmb_Cli.Text.Length > 0 Then
            ' Shows whatever message InsertarNuevoCliProy returns, then reloads the client tab so
            ' the new client appears.
            MsgBox(InsertarNuevoCliProy(mov, cmb_Suc.Text, cmb_Cli.SelectedValue))
            RellenarTabClientesMod()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If cmb_Suc.SelectedIndex <> -1 Then
            Dim contador As Integer = 0
            For Each row As DataGridViewRow In GridDet.Rows
                ' A prospect for a branch is recognized by the client id "---PR1" in GridDet,
                ' while the insert below passes "PROS". The loop scans every row and only raises
                ' the flag.
                If row.Cells("ColId_Sucursal").Value.ToString = cmb_Suc.Text And row.Cells("Id_Cliente").Value.ToString = "---PR1" Then
                    contador = 1
                End If
            Next
            If contador = 0 Then
                MsgBox(InsertarNuevoCliProy(mov, cmb_Suc.Text, "PROS"))
                RellenarTabClientesMod()
            Else
                MsgBox("Ya existe un prospecto para esta sucursal")
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        BackgroundWorker1.RunWorkerAsync()
        ' This local mov hides the form's mov, so each movement comes from the GridGral row being
        ' read.
        Dim mov, ID_Vend, NomVend As String


        On Error GoTo Err_Execute
        Dim dtgrid As New DataGridView
        dtgrid.RowHeadersVisible = False
        'Definiendo las columnas
        dtgrid.Columns.Add("Sucursal", "Sucursal")
        dtgrid.Columns.Add("ID_Vend", "Id Vendedor")
        dtgrid.Columns.Add("NomVend", "Vendedor")
        dtgrid.Columns.Add("Id_Cliente", "Id Cliente")
        dtgrid.Columns.Add("Cliente", "Cliente")

        dtgrid.Columns.Add("Id_Articulo", "Id Articulo")
        dtgrid.Columns.Add("Articulo", "Articulo")
        dtgrid.Columns.Add("Unidad_Vta", "Unidad Vta")
        dtgrid.Columns.Add("FC", "Factor Conversion")
        dtgrid.Columns.Add("Facturado_Lts", "Facturado Lts")
        dtgrid.Columns.Add("ProyectadosxUnidad", "Proyectados x Unidad")
        dtgrid.Columns.Add("ProyectadosxLts", "Proyectados xL ts")

        If GridGral.Rows.Count >= 1 Then
            For Each row As DataGridViewRow In GridGral.Rows
                mov = row.Cells("ColMovimiento").Value.ToString
                ID_Vend = row.Cells("ColId_Vendedor").Value.ToString
                NomVend = row.Cells("ColNomVendedor").Value.ToString
                ' Each call appends that seller's projection rows to dtgrid, and the combined grid
                ' is exported once after the loop.
                RellenarTableProyAll(dtgrid, mov, ID_Vend, NomVend)
            Next
            Exporta_a_Excel_Proyeccion(dtgrid)

            BackgroundWorker1.ReportProgress(100)
        Else
            MsgBox("No hay elementos a exportar")
            BackgroundWorker1.ReportProgress(100)
        End If
        Exit Sub
Err_Execute:

        BackgroundWorker1.ReportProgress(100)
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( Error exportar resumen proyecciones )")

    End Sub

    ''' <summary>
    ''' Turns off cross-thread checks for all controls, then blocks this worker thread inside
    ''' ShowDialog until ProgressChanged closes the dialog.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub

    ''' <summary>
    ''' ProgressChanged is raised on the thread that started the worker, and only a value of 100
    ''' closes the dialog.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage = 100 Then
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub

    Private Sub CboVendedorConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboVendedorConsulta.SelectedIndexChanged
        If CboVendedorConsulta.Text <> "TODOS" Then
            Dim mes As Integer = 0

            ' Selects the month after the current one; December wraps to January. In March, mes is
            ' 4 and index 3 is chosen. The year combo is reset to its first entry in every case.
            If Now.Month.ToString = "12" Then
                mes = 1
            Else
                mes = Now.Month + 1
            End If

            CboMesConsulta.SelectedIndex = mes - 1
            CboEjercicioConsulta.SelectedIndex = 0
            If Glb_Periodo_proyeccionVentas <> "SI" Then
                CboMesConsulta.Enabled = False
                CboEjercicioConsulta.Enabled = False
            End If
        Else
            CboMesConsulta.Enabled = True
            CboEjercicioConsulta.Enabled = True
        End If
    End Sub
End Class
