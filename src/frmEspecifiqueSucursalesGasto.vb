''' <summary>
''' Lets the user split a purchase order's expenses across branches by percentage. On load, the form
''' asks OrdenCompraController for the order's branch-expense relation and binds it to the grid.
''' Checkbox and edit handlers keep each percentage cell editable only while its row is active, and
''' compute the row's amount from its full-expense column. Saving walks the grid, has the controller
''' build a table from the active rows, requires their percentages to sum to 100, and reloads the
''' grid after a successful save; the constructor's order id keys every controller call.
''' </summary>
Public Class frmEspecifiqueSucursalesGasto

    Private _ordenCompra As OrdenCompraController
    Private _idOrdenCompra As String

    ''' <summary>
    ''' Only stores the order id and creates the controller; no data is read until OnLoad.
    ''' </summary>
    Sub New(ByRef idOrdenCompra As String)
        InitializeComponent()
        _idOrdenCompra = idOrdenCompra
        _ordenCompra = New OrdenCompraController
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Runs after the base OnLoad, so the form and its designer columns exist when the grid is
        ' filled.
        CargaRelacionGastos()
    End Sub

    Private Sub CargaRelacionGastos()
        Dim dtRelacionGastos As DataTable = _ordenCompra.ObtenRelacionSucursalesGastos(_idOrdenCompra)
        BindGrid(dtRelacionGastos)
    End Sub

    Private Sub BindGrid(ByRef dt As DataTable)

        ' The data source is cleared before Rows.Clear because a bound grid does not allow
        ' clearing its rows directly, so a reload after saving starts empty.
        dgvSucursalesGasto.DataSource = Nothing

        If dgvSucursalesGasto.Rows IsNot Nothing Then
            dgvSucursalesGasto.Rows.Clear()
        End If

        ' With auto-generation off, only the designer columns appear. Note that DgvPorcentajeCosto
        ' shows totalGastos and DgvCostoTotal shows gastosCompletos; CellEndEdit reads the second
        ' and writes the first.
        dgvSucursalesGasto.AutoGenerateColumns = False
        dgvSucursalesGasto.Columns("DgvIdRegion").DataPropertyName = "Id_Region"
        dgvSucursalesGasto.Columns("DgvRegion").DataPropertyName = "Region"
        dgvSucursalesGasto.Columns("DgvSucursal").DataPropertyName = "Id_Sucursal"
        dgvSucursalesGasto.Columns("DgvActivo").DataPropertyName = "activa"
        dgvSucursalesGasto.Columns("DgvPctjeGastos").DataPropertyName = "porcentajeGastos"
        dgvSucursalesGasto.Columns("DgvPorcentajeCosto").DataPropertyName = "totalGastos"
        dgvSucursalesGasto.Columns("DgvCostoTotal").DataPropertyName = "gastosCompletos"
        dgvSucursalesGasto.Enabled = True
        dgvSucursalesGasto.DataSource = dt

    End Sub


    Private Sub dgvSucursalesGasto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSucursalesGasto.CellContentClick

        If e.ColumnIndex = dgvSucursalesGasto.Columns("DgvActivo").Index Then

            ' CellContentClick fires before the checkbox value is committed, so
            ' EditedFormattedValue gives the state the user just chose. Unchecking a row zeroes
            ' and locks its percentage.
            If CBool(dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvActivo").EditedFormattedValue) Then
                dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvPctjeGastos").ReadOnly = False
            Else
                dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvPctjeGastos").Value = 0.00
                dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvPctjeGastos").ReadOnly = True
            End If

        End If

    End Sub

    Private Sub dgvSucursalesGasto_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvSucursalesGasto.CellBeginEdit

        ' This handler checks the committed checkbox value and cancels editing of a percentage on
        ' an inactive row.
        If e.ColumnIndex = dgvSucursalesGasto.Columns("DgvPctjeGastos").Index AndAlso Not CBool(dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvActivo").Value) Then
            MsgBox("No es posible editar sin que se haya activado", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Asigna porcentaje)")
            e.Cancel = True
        End If

    End Sub

    Private Sub dgvSucursalesGasto_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSucursalesGasto.CellEndEdit

        If e.ColumnIndex = dgvSucursalesGasto.Columns("DgvPctjeGastos").Index Then

            Dim porcentaje As String = CStr(dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvPctjeGastos").Value)
            Dim pctje As Decimal
            pctje = 0.00

            ' A non-numeric entry resets the cell to 0 and exits, leaving the amount column
            ' unchanged.
            If Not Decimal.TryParse(porcentaje, pctje) Then
                MsgBox("El número ingresado no es válido", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Asigna porcentaje)")
                dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvPctjeGastos").Value = 0.00
                Exit Sub
            End If

            ' Accepted values are greater than 0 and at most 100. For example, 25 against a full
            ' expense of 2000 gives 2000 * 0.25 = 500. Out-of-range values reset to 0 without
            ' touching the amount.
            If pctje <= 0 OrElse pctje > 100 Then
                MsgBox("El número ingresado no es válido", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Asigna porcentaje)")
                dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvPctjeGastos").Value = 0.00
            Else
                Dim importe As Decimal = Decimal.Parse(CStr(dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvCostoTotal").Value)) * (pctje / 100)
                dgvSucursalesGasto.Rows(e.RowIndex).Cells("DgvPorcentajeCosto").Value = importe
            End If

        End If

    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        Try

            Dim porcentajeTotal As Decimal = 0.00
            Dim dtRelacionGastos As DataTable = _ordenCompra.CreaTablaRelacionSucursalesGastos
            Dim sucursal As String = String.Empty
            Dim id_Region As String = String.Empty

            For Each r As DataGridViewRow In dgvSucursalesGasto.Rows

                ' Rows count only when their committed checkbox is true. An active row with an
                ' unparsable percentage makes Decimal.Parse throw, which lands in the Catch.
                If CBool(r.Cells("DgvActivo").Value) Then

                    Dim porcentaje As Decimal = Decimal.Parse(CStr(r.Cells("DgvPctjeGastos").Value))
                    porcentajeTotal += porcentaje
                    sucursal = CStr(r.Cells("DgvSucursal").Value)
                    id_Region = CStr(r.Cells("DgvIdRegion").Value)

                    ' Each active row is appended before the total is checked, so the table is
                    ' filled even when the save is then refused.
                    _ordenCompra.AnadeRenglonSucursalGastos(_idOrdenCompra, sucursal, id_Region, porcentaje, dtRelacionGastos)
                End If
            Next

            ' The total must be exactly 100: 100.75 and 99.99 are both rejected.
            If porcentajeTotal <> 100 Then
                MsgBox("Error: La suma de todos los porcentajes activos debe de ser 100%", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Asigna porcentaje)")
                Exit Sub
            End If

            Dim msg As String = String.Empty

            ' The message shown on either outcome is whatever msg holds after the call. Reloading
            ' rebinds the grid, and DataBindingComplete then reapplies the read-only states.
            If _ordenCompra.GuardaRelacionSucursalesGastos(_idOrdenCompra, dtRelacionGastos, msg) Then
                MsgBox(msg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Éxito (Relación de gastos)")
                CargaRelacionGastos()
            Else
                MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Relación de gastos)")
            End If

        Catch ex As Exception
            ' Any exception, including a failed percentage parse, shows its message, and nothing
            ' is saved.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Relación de gastos)")
        End Try

    End Sub

    Private Sub dgvSucursalesGasto_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvSucursalesGasto.DataBindingComplete

        ' After each bind, this sets each row's percentage cell to read-only or editable from the
        ' bound activa value, so rows loaded as inactive cannot be typed into.
        For Each r As DataGridViewRow In dgvSucursalesGasto.Rows
            If CBool(r.Cells("DgvActivo").Value) Then
                r.Cells("DgvPctjeGastos").ReadOnly = False
            Else
                r.Cells("DgvPctjeGastos").ReadOnly = True
            End If
        Next

    End Sub

End Class
