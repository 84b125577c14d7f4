' Imports a seller's monthly sales projection from an Excel workbook into a grid, fills in each
' row's names and invoiced volume, and then saves the rows. The caller sets the public fields
' before showing the form. CmdRevisar_Click reads the sheet, enriches each row and checks for
' repeated client–article pairs, and cmdImportar is enabled only when there are none.
' cmdImportar_Click copies the grid into a DataTable and passes it to ActualizarDatosProyCliRev. A
' BackgroundWorker shows a loading dialog while the workbook is read, and ReportProgress(100)
' closes it.
Imports System.ComponentModel
Imports System.Globalization
Imports Microsoft.Office.Interop

Public Class frmImportaProyeccionVta

    ''' <summary>
    ''' Set by the caller before the form loads; Movimiento also tags every row sent on import.
    ''' </summary>
    Public Movimiento, idVendedor As String

    Public VendedorName, Ejercicio As String
    Public Periodo As String
    ''' <summary>
    ''' Only shows the caller's fields in labels, so they must be assigned before Show.
    ''' </summary>
    Private Sub frmImportaProyeccionVta_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblVendedor.Text = VendedorName & " (" & idVendedor & ")"
        lblEjercicio.Text = Ejercicio
        lblMes.Text = Periodo
        Label1.Text = "Movimiento: " + Movimiento
    End Sub
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Close()
    End Sub

    ''' <summary>
    ''' A single loading dialog, created with the form, opened by the worker and closed on progress
    ''' 100.
    ''' </summary>
    Dim _modalInicio As frm_modalCargando = New frm_modalCargando()

    Private Sub CmdRevisar_Click(sender As Object, e As EventArgs) Handles CmdRevisar.Click
        Dim TArchivo As String
        Dim app As Excel.Application
        Dim wb As Excel.Workbook
        Dim ws As Excel.Worksheet
        Dim i As Integer
        Dim Contador As Integer

        Try

            Dim dialog As New OpenFileDialog()
            dialog.Filter = "Excel Files |*.xlsx"
            dialog.Title = "Open File"
            dialog.ShowDialog()

            ' A cancelled dialog leaves FileName empty, so nothing is loaded.
            If dialog.FileName.ToString <> "" Then

                ' The loading dialog is started before the workbook opens, so every path below
                ' reports 100 to close it.
                BackgroundWorker1.RunWorkerAsync()

                TArchivo = dialog.FileName.ToString

                Contador = 0
                ' Row 1 is treated as a header, so reading starts at row 2.
                i = 2

                app = New Excel.Application
                Grid.Rows.Clear()

                ' Opened with UpdateLinks False and ReadOnly True.
                wb = app.Workbooks.Open(TArchivo, False, True)
                app.ScreenUpdating = False
                ' A workbook without a sheet named "Hoja1" throws here, which leads to the Catch
                ' message naming that requirement.
                ws = wb.Worksheets("Hoja1")
                ws.Select()

                ' A blank column 2 leaves i unchanged, so the same row is tested again. After four
                ' such tests Contador exceeds 3 and reading stops at the first row whose column 2
                ' is blank.
                While Contador <= 3
                    If Len(Trim(ws.Cells(i, 2).Value)) = 0 Then
                        Contador = Contador + 1
                    Else
                        ' Sheet columns 1 to 10 fill the grid columns in order, trimmed.
                        Grid.Rows.Add(Trim(ws.Cells(i, 1).Value), Trim(ws.Cells(i, 2).Value),
                                      Trim(ws.Cells(i, 3).Value), Trim(ws.Cells(i, 4).Value), Trim(ws.Cells(i, 5).Value),
                                      Trim(ws.Cells(i, 6).Value),
                                      Trim(ws.Cells(i, 7).Value), Trim(ws.Cells(i, 8).Value), Trim(ws.Cells(i, 9).Value),
                                      Trim(ws.Cells(i, 10).Value))
                        i = i + 1
                    End If
                End While

                For Each fila As DataGridViewRow In Grid.Rows
                    Dim _ColId_Cliente As String = fila.Cells("ColId_Cliente").Value.ToString()
                    Dim col_id_art As String = fila.Cells("col_id_art").Value.ToString()
                    Dim ColId_Sucursal As String = fila.Cells("ColId_Sucursal").Value.ToString()
                    ' Codes 1 to 4 pick the client name, article name, sales unit and factor,
                    ' looked up by client or article id.
                    fila.Cells("ColNomCliente").Value = ObtenerCli_Art_Fac(_ColId_Cliente, 1)

                    fila.Cells("ColArticulo").Value = ObtenerCli_Art_Fac(col_id_art, 2)
                    fila.Cells("ColUnidadVta").Value = ObtenerCli_Art_Fac(col_id_art, 3)
                    fila.Cells("col_fc").Value = ObtenerCli_Art_Fac(col_id_art, 4)

                    ' Invoiced volume is taken for the year and month (a month name) shown on the
                    ' form, as the projection screen takes it.
                    fila.Cells("ColFactor").Value = ConsultaFacturado(col_id_art, idVendedor, _ColId_Cliente, ColId_Sucursal,
                                                                      Ejercicio, DateTime.ParseExact(Periodo, "MMMM", New CultureInfo("es-MX")).Month, NetVariables.Glb_Id_Empresa)
                    ' Liters are the factor times the projected units, for example a factor of 20
                    ' with 5 units gives 100.
                    fila.Cells("ColProyxLts").Value = fila.Cells("col_fc").Value * fila.Cells("ColProyxUnidad").Value
                Next

                ' Import is allowed only when no client–article pair repeats.
                Dim list = ValidarValoresUnicosEnColumnas()

                If list.Count <> 0 Then
                    Dim txtListBox As String = ""

                    For Each filtro As String In list
                        txtListBox = txtListBox & vbCrLf & filtro
                    Next

                    ' The loading dialog is closed before the message box so it does not stay over
                    ' it.
                    BackgroundWorker1.ReportProgress(100)

                    MessageBox.Show("Se encontraron valores repetidos (Cliente - Articulo)." & txtListBox)
                    cmdImportar.Enabled = False
                Else
                    BackgroundWorker1.ReportProgress(100)
                    cmdImportar.Enabled = True
                End If

            End If

        Catch ex As Exception
            BackgroundWorker1.ReportProgress(100)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error, Verifique que el nombre de la Hoja sea 'Hoja1' y que sean las 10 columnas solicitadas. ")
        Finally
            ' The workbook is only read: it is closed, and Excel quit, whether the load succeeds or not.
            If wb IsNot Nothing Then wb.Close(False)
            If app IsNot Nothing Then app.Quit()
        End Try
    End Sub
    ''' <summary>
    ''' Keys each row as client &amp; " - " &amp; article. The first occurrence goes into the set,
    ''' and each later repeat adds one readable entry, so three rows of the same pair give two
    ''' entries.
    ''' </summary>
    Private Function ValidarValoresUnicosEnColumnas() As List(Of String)
        Dim valoresUnicos As New HashSet(Of Object)() ' Conjunto para almacenar los valores únicos
        Dim duplicados As New List(Of String)() ' Lista para almacenar los valores duplicados

        For Each row As DataGridViewRow In Grid.Rows
            Dim Val As Object = row.Cells("ColId_Cliente").Value & " - " & row.Cells("col_id_art").Value

            If valoresUnicos.Contains(Val) Then
                ' El valor ya existe, agrega el valor a la lista de duplicados
                duplicados.Add(row.Cells("ColId_Cliente").Value.ToString() & "_" & row.Cells("ColNomCliente").Value.ToString() & " con " & row.Cells("col_id_art").Value.ToString() & "_" & row.Cells("ColArticulo").Value.ToString())
            Else
                ' El valor no existe, agrega el valor al conjunto
                valoresUnicos.Add(Val)
            End If
        Next

        Return duplicados
    End Function

    Private Sub cmdImportar_Click(sender As Object, e As EventArgs) Handles cmdImportar.Click
        ' An empty grid sends nothing.
        If Grid.Rows.Count > 0 Then

            Dim Dt = New DataTable
            Dt.Columns.Add("Movimiento")
            Dt.Columns.Add("Id_Sucursal")
            Dt.Columns.Add("Id_Cliente")
            Dt.Columns.Add("Nombre")
            Dt.Columns.Add("Articulo")
            Dt.Columns.Add("Unidad")

            Dt.Columns.Add("FC")
            Dt.Columns.Add("TotalProyectadoxUnidad")
            Dt.Columns.Add("TotalProyectadoxLts")
            Dt.Columns.Add("TotalFacturado")
            Dt.Columns.Add("edit")
            Dt.Columns.Add("corregir")

            For Each fila As DataGridViewRow In Grid.Rows

                ' Cells are read by position and parsed with the invariant culture, so "." is the
                ' decimal separator ("1.5" gives 1.5).
                Dim FC As Decimal = Decimal.Parse(fila.Cells(6).Value.ToString(), CultureInfo.InvariantCulture)
                Dim TotalProyectadoxUnidad As Decimal = Decimal.Parse(fila.Cells(8).Value.ToString(), CultureInfo.InvariantCulture)
                Dim TotalProyectadoxLts As Decimal = Decimal.Parse(fila.Cells(9).Value.ToString(), CultureInfo.InvariantCulture)
                Dim TotalFacturado As Decimal = Decimal.Parse(fila.Cells(7).Value.ToString(), CultureInfo.InvariantCulture)

                ' Grid cell 4 is not sent. Each row goes with edit = 1 and corregir = 0.
                Dt.Rows.Add(Movimiento, fila.Cells(0).Value, fila.Cells(1).Value, fila.Cells(2).Value, fila.Cells(3).Value, fila.Cells(5).Value,
                            Convert.ToDouble(FC), Convert.ToDouble(TotalProyectadoxUnidad), Convert.ToDouble(TotalProyectadoxLts),
                            Convert.ToDouble(TotalFacturado), 1, 0)
            Next

            Dim val = ActualizarDatosProyCliRev(Dt, Movimiento)
            ' A return of 1 means failure. Any other value counts as success and closes the form.
            If val <> 1 Then
                MsgBox("Proyección  de vendedor  actualizada con éxito.")
                Close()
            Else
                MsgBox("Error, compruebe que todas las columnas coincidan.")
            End If
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)

        MsgBox("¿Corregir y buscar todas las referencias?", vbYesNo)

    End Sub

    ''' <summary>
    ''' ShowDialog blocks this worker thread until the dialog is closed, so the worker stays busy
    ''' while the click handler reads the workbook.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Control.CheckForIllegalCrossThreadCalls = False
        _modalInicio.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only progress 100 is acted on, and closing the dialog lets DoWork end.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage = 100 Then
            Control.CheckForIllegalCrossThreadCalls = False
            _modalInicio.Close()
        End If
    End Sub
End Class
