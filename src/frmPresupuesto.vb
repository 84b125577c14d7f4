' Windows form for viewing budgets per registered BDP. It has two independent areas: a BDP combo
' that loads global totals, then regions, then a region's budget grid; and a summary combo that
' loads a two-table dataset that two buttons show in a shared grid. A single PresupuestoController
' is created on the first BDP load and reused. It is shared with the edit modal opened from the
' grid. When an edit succeeds, the region grid is reloaded by calling the region handler again.
' "-01" from any combo is treated as no selection and clears the dependent controls.
Imports System.Text

Public Class frmPresupuesto
    ''' <summary>
    ''' Shared helper for combo binding, reading combo values and clearing textboxes and grids.
    ''' </summary>
    Private _utils As UtilsBdp
    ''' <summary>
    ''' Created lazily because its constructor needs a BDP id; stays Nothing until the first BDP or
    ''' region selection.
    ''' </summary>
    Private _presupuesto As PresupuestoController
    Private _bdp As BDPController
    ''' <summary>
    ''' Separate BDPController used only by the summary area, so the two areas do not share one
    ''' controller instance.
    ''' </summary>
    Private _controladorResumenBdp As BDPController
    ''' <summary>
    ''' Cached summary tables filled by cbSeleccioneBdpResumen_SelectedValueChanged; Nothing means
    ''' not loaded yet or placeholder selected.
    ''' </summary>
    Private _datosTablaCategorias As DataTable
    Private _datosTablaPresupuesto As DataTable

    Public Sub New()
        InitializeComponent()
        ' _presupuesto is not built here, since no BDP id is known yet.
        _utils = New UtilsBdp()
        _bdp = New BDPController()
        _controladorResumenBdp = New BDPController
        _datosTablaCategorias = Nothing
        _datosTablaPresupuesto = Nothing
    End Sub

    Private Sub AplicaPermisos()
        ' Only the "INCLUYENTE" profile goes through VOficina.EvaluarAcciones, with this form's
        ' name and the save button; the comparison trims and upper-cases, so " incluyente" also
        ' matches.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            VOficina.EvaluarAcciones(Name, btnGuardarPresupuesto, Nothing, Nothing, Nothing)
        End If
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        AplicaPermisos()

        ' Starts with every amount box, the region combo and the grid cleared and disabled until a
        ' BDP is chosen.
        LimpiaDesactivaBdpGlobal()
        LimpiaDesactivaBdpRegion()

        ' The handlers are detached while the combos are bound, so filling the lists does not fire
        ' a load or the "Seleccione" message. They are re-attached afterwards for user changes.
        RemoveHandler Me.cbSeleccionBDP.SelectedValueChanged, AddressOf cbSeleccionBDP_SelectedValueChanged
        RemoveHandler Me.cbSeleccioneBdpResumen.SelectedValueChanged, AddressOf cbSeleccioneBdpResumen_SelectedValueChanged

        _utils.BindCombobox(cbSeleccionBDP, _bdp.Get_CatalogoBdpRegistrados())
        _utils.BindCombobox(cbSeleccioneBdpResumen, _controladorResumenBdp.Get_CatalogoBdpRegistrados())

        AddHandler Me.cbSeleccionBDP.SelectedValueChanged, AddressOf cbSeleccionBDP_SelectedValueChanged
        AddHandler Me.cbSeleccioneBdpResumen.SelectedValueChanged, AddressOf cbSeleccioneBdpResumen_SelectedValueChanged
    End Sub

    Private Sub cbSeleccionBDP_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbSeleccionBDP.SelectedValueChanged
        Dim id_bdp As String = _utils.ObtenValorCombo(cbSeleccionBDP)
        ' Choosing the placeholder clears both the global totals and the region area, because
        ' regions depend on the BDP.
        If id_bdp.Equals("-01") Then
            LimpiaDesactivaBdpGlobal()
            LimpiaDesactivaBdpRegion()
            Return
        End If

        ' Any real BDP id rebinds regions and refreshes totals.
        CargaDatosGlobal()
    End Sub

    Private Sub cbRegiones_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbRegiones.SelectedValueChanged
        Dim id_region As String = _utils.ObtenValorCombo(cbRegiones)
        If id_region.Equals("-01") Then
            LimpiaDesactivaBdpRegion()
            Return
        End If

        Dim id_bdp As String = _utils.ObtenValorCombo(cbSeleccionBDP)
        ' The controller is built with the current BDP id only when none exists; otherwise the
        ' existing instance is kept.
        _presupuesto = IIf(_presupuesto Is Nothing, New PresupuestoController(id_bdp), _presupuesto)
        'Carga datos y guarda lista original
        Dim items = _presupuesto.GetPresupuesto(id_bdp, id_region, Glb_Usuario)

        ' sender and e are never read here, which is why ModificacionPresupuesto can call this
        ' with Nothing to reload the current region.
        CargaDatosRegion(items)
    End Sub

    Private Sub CargaDatosGlobal()
        Dim id_bdp As String = _utils.ObtenValorCombo(cbSeleccionBDP)
        If id_bdp.Equals("-01") Then
            Return
        End If

        If _presupuesto Is Nothing Then
            ' The controller is created once, here or in the region handler, with the BDP id
            ' selected at that moment.
            _presupuesto = New PresupuestoController(id_bdp)
        End If

        ' The region handler is detached during binding so that filling the combo does not trigger
        ' a budget load for its first item.
        RemoveHandler Me.cbRegiones.SelectedValueChanged, AddressOf cbRegiones_SelectedValueChanged
        _utils.BindCombobox(cbRegiones, _presupuesto.GetRegiones())
        AddHandler Me.cbRegiones.SelectedValueChanged, AddressOf cbRegiones_SelectedValueChanged

        ' Must run before reading the Monto*Bdp properties below, which are shown from the
        ' controller state it sets.
        _presupuesto.InicializaDatosGlobales(id_bdp, Glb_Usuario)
        'Mostrar los datos de la BDP
        txtMontoRecibidoBDP.Text = _presupuesto.MontoTotalBdp.ToString("N2")
        txtMontoDisponibleBDP.Text = _presupuesto.MontoDisponibleBdp.ToString("N2")
        txtMontoAsignadoBDP.Text = _presupuesto.MontoAsignadoBdp.ToString("N2")
        txtMontoCongeladoBDP.Text = _presupuesto.MontoCongeladoBdp.ToString("N2")
    End Sub

    Private Sub CargaDatosRegion(ByRef list As List(Of Presupuesto))
        ' The region's own totals come from the first item flagged EsRegion. The full list,
        ' including that row, is then bound to the grid.
        Dim reg = list.FirstOrDefault(Function(x) x.EsRegion)
        ' With no region row, the text boxes keep their previous state and the grid is not
        ' rebound.
        If reg Is Nothing Then
            MsgBox("Ha ocurrido un error, por favor, vuelva a seleccionar la región", MsgBoxStyle.Exclamation, "Error (Cargar presupuesto)")
            Return
        End If

        txtMontoRegion.Text = reg.Monto.ToString("N2")
        txtMontoRegion.Enabled = True

        txtMontoDisponibleRegion.Text = reg.MontoDisponible.ToString("N2")
        txtMontoDisponibleRegion.Enabled = True

        txtMontoCongeladoRegion.Text = reg.MontoCongelado.ToString("N2")
        txtMontoCongeladoRegion.Enabled = True

        ' The region's "asignado" box shows MontoAsignadoHijos.
        txtMontoAsignadoRegion.Text = reg.MontoAsignadoHijos.ToString("N2")
        txtMontoAsignadoRegion.Enabled = True

        BindGrid(list)
    End Sub

    Private Sub BindGrid(ByRef pre As List(Of Presupuesto))
        ' The grid is cleared before rebinding so rows from a previous region do not remain.
        _utils.LimpiaGrid(Me.dgvPresupuesto)

        ' Only the designer-defined columns are shown. Each one is mapped here by name to a
        ' Presupuesto property, and lookups by a missing column name would throw.
        Me.dgvPresupuesto.AutoGenerateColumns = False
        Me.dgvPresupuesto.RowHeadersVisible = False
        Me.dgvPresupuesto.AllowUserToAddRows = False
        Me.dgvPresupuesto.MultiSelect = False
        Me.dgvPresupuesto.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' The id and flag columns stay in the grid, some of them hidden, because
        ' dgvPresupuesto_CellContentClick reads them back to find the edited item.
        Me.dgvPresupuesto.Columns("dgvIdRegion").DataPropertyName = "Region"
        Me.dgvPresupuesto.Columns("dgvIdRegion").Visible = False
        Me.dgvPresupuesto.Columns("DgvPresupuestoNombreRegion").DataPropertyName = "NombreRegion"
        Me.dgvPresupuesto.Columns("dgvIdCategoria").DataPropertyName = "Categoria"
        Me.dgvPresupuesto.Columns("dgvIdCategoria").Visible = False
        Me.dgvPresupuesto.Columns("dgvCategoria").DataPropertyName = "NombreCategoria"
        Me.dgvPresupuesto.Columns("dgvIdSubcategoria").DataPropertyName = "Subcategoria"
        Me.dgvPresupuesto.Columns("dgvIdSubcategoria").Visible = False
        Me.dgvPresupuesto.Columns("dgvSubcategoria").DataPropertyName = "NombreSubcategoria"
        Me.dgvPresupuesto.Columns("dgvMonto").DataPropertyName = "Monto"
        Me.dgvPresupuesto.Columns("dgvMonto").DefaultCellStyle.Format = "N2"
        Me.dgvPresupuesto.Columns("dgvMontoDisponible").DataPropertyName = "MontoDisponible"
        Me.dgvPresupuesto.Columns("dgvMontoDisponible").DefaultCellStyle.Format = "N2"
        Me.dgvPresupuesto.Columns("dgvMontoCongelado").DataPropertyName = "MontoCongelado"
        Me.dgvPresupuesto.Columns("dgvMontoCongelado").DefaultCellStyle.Format = "N2"
        ' The column named dgvMontoSinAsignar is bound to MontoAsignadoHijos.
        Me.dgvPresupuesto.Columns("dgvMontoSinAsignar").DataPropertyName = "MontoAsignadoHijos"
        Me.dgvPresupuesto.Columns("dgvMontoSinAsignar").DefaultCellStyle.Format = "N2"
        Me.dgvPresupuesto.Columns("DgvPresupuestoEsRegion").DataPropertyName = "EsRegion"
        Me.dgvPresupuesto.Columns("DgvPresupuestoEsCategoria").DataPropertyName = "EsCategoria"
        Me.dgvPresupuesto.Columns("DgvPresupuestoEsSubcategoria").DataPropertyName = "EsSubcategoria"

        Me.dgvPresupuesto.DataSource = pre
        Me.dgvPresupuesto.Enabled = True
        Me.dgvPresupuesto.PerformLayout()
    End Sub

    Private Sub LimpiaDesactivaBdpGlobal()
        _utils.LimpiaDesactivaTextbox(Me.txtMontoRecibidoBDP)
        _utils.LimpiaDesactivaTextbox(Me.txtMontoDisponibleBDP)
        _utils.LimpiaDesactivaTextbox(Me.txtMontoAsignadoBDP)
        _utils.LimpiaDesactivaTextbox(Me.txtMontoSinAsignar)
        _utils.LimpiaDesactivaTextbox(Me.txtMontoCongeladoBDP)
    End Sub

    Private Sub LimpiaDesactivaBdpRegion()
        ' Clearing the region combo also discards the region selection, so a new BDP choice needs
        ' a new region choice.
        _utils.LimpiaDesactivaCombobox(Me.cbRegiones)
        _utils.LimpiaDesactivaTextbox(Me.txtMontoRegion)
        _utils.LimpiaDesactivaTextbox(Me.txtMontoDisponibleRegion)
        _utils.LimpiaDesactivaTextbox(Me.txtMontoCongeladoRegion)
        _utils.LimpiaDesactivaTextbox(Me.txtMontoAsignadoRegion)
        _utils.LimpiaGrid(Me.dgvPresupuesto)
    End Sub

    Private Sub btnGuardarPresupuesto_Click(sender As Object, e As EventArgs) Handles btnGuardarPresupuesto.Click
    End Sub

    ''' <summary>
    ''' Raised by the modal's ModificacionTerminada; on success it reloads the currently selected
    ''' region's budget through the region handler.
    ''' </summary>
    Private Sub ModificacionPresupuesto(opExitosa As Boolean)
        If opExitosa Then
            cbRegiones_SelectedValueChanged(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Detaches both modal handlers when the modal closes, so the disposed modal keeps no
    ''' subscriptions to this form.
    ''' </summary>
    Private Sub ModificacionPresupuestoCierra(sender As Object, e As FormClosingEventArgs)
        Dim frm = CType(sender, frmModalPresupuesto)

        RemoveHandler frm.ModificacionTerminada, AddressOf ModificacionPresupuesto
        RemoveHandler frm.FormClosing, AddressOf ModificacionPresupuestoCierra
    End Sub

    Private Sub dgvPresupuesto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPresupuesto.CellContentClick
        'boton editar;
        'Columnas: 10 para dgvEditar
        Const INDEX_BOTON As Integer = 10
        ' Column 10 is the edit button; RowIndex below zero is a header click and is ignored.
        If e.ColumnIndex <> INDEX_BOTON OrElse e.RowIndex < 0 Then
            Return
        End If


        ' The row's flags choose which controller lookup runs. A row is treated as a region first,
        ' then a category, then a subcategory. If no flag is set, pre stays Nothing and the modal
        ' receives Nothing.
        Dim esRegion = CBool(dgvPresupuesto.Rows(e.RowIndex).Cells("DgvPresupuestoEsRegion").Value)
        Dim esCategoria = CBool(dgvPresupuesto.Rows(e.RowIndex).Cells("DgvPresupuestoEsCategoria").Value)
        Dim esSubcategoria = CBool(dgvPresupuesto.Rows(e.RowIndex).Cells("DgvPresupuestoEsSubcategoria").Value)

        Dim id_region As String = CStr(dgvPresupuesto.Rows(e.RowIndex).Cells("dgvIdRegion").Value)
        Dim id_categoria As String = CStr(dgvPresupuesto.Rows(e.RowIndex).Cells("dgvIdCategoria").Value)
        Dim id_subcategoria As String = CStr(dgvPresupuesto.Rows(e.RowIndex).Cells("dgvIdSubcategoria").Value)

        Dim pre As Presupuesto = Nothing
        If esRegion Then
            pre = _presupuesto.ObtenRegion(id_region)
        ElseIf esCategoria Then
            pre = _presupuesto.ObtenCategoria(id_region, id_categoria)
        ElseIf esSubcategoria Then
            pre = _presupuesto.ObtenSubcategoria(id_region, id_categoria, id_subcategoria)
        End If
        'Crear e inicializar modal
        Dim modal As New frmModalPresupuesto(_presupuesto, pre)
        AddHandler modal.ModificacionTerminada, AddressOf ModificacionPresupuesto
        AddHandler modal.FormClosing, AddressOf ModificacionPresupuestoCierra
        ' ShowDialog blocks until the modal closes. ModificacionTerminada may fire during that
        ' time and reload the grid before Dispose runs.
        modal.ShowDialog()
        modal.Dispose()
    End Sub

    Private Sub dgvPresupuesto_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvPresupuesto.CellFormatting

    End Sub

    Private Sub btnAbrirBdp_Click(sender As Object, e As EventArgs) Handles btnAbrirBdp.Click
        Dim msg As New StringBuilder
        msg.Append("Al abrir el sistema, ya no se podrán añadir categorías, subcategorías, ni eliminar cuentas contables")
        msg.Append(Environment.NewLine)
        msg.Append("Solo será posible modificar el presupuesto de regiones/categorías/subcategorías y añadir cuentas contables")
        msg.Append(Environment.NewLine)
        msg.Append("¿Desea continuar?")
        ' The user confirms before the selection is checked, so declining never shows the
        ' selection error.
        If MsgBox(msg.ToString, MsgBoxStyle.YesNo, "Abrir sistema BDP") = MsgBoxResult.No Then
            Return
        End If

        ' Opening uses the summary combo's BDP, not the one chosen in the budget area.
        Dim id_bdp As String = _utils.ObtenValorCombo(cbSeleccioneBdpResumen)

        Dim str_salida As String = String.Empty
        If id_bdp.Equals("-01") Then
            MsgBox("Seleccione un registor de BDP", MsgBoxStyle.Exclamation, "Error (Abrir sistema BDP)")
            Return
        End If

        Try
            ' str_salida is shown as the message whether AbreSistemaBdp returns True or False.
            ' Exceptions are caught and shown instead of closing the form.
            If _controladorResumenBdp.AbreSistemaBdp(id_bdp, str_salida) Then
                MsgBox(str_salida, MsgBoxStyle.Information, "Éxito (Abrir sistema BDP)")
            Else
                MsgBox(str_salida, MsgBoxStyle.Exclamation, "Error (Abrir sistema BDP)")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Abrir sistema BDP)")
        End Try

    End Sub

    Private Sub btnResumenCategoriaCuentaContable_Click(sender As Object, e As EventArgs) Handles btnResumenCategoriaCuentaContable.Click
        LimpiaGridResumen()

        ' Lazy load: if nothing is cached, the selection handler is run to fetch the data. If the
        ' cache is still Nothing, the placeholder is selected (the handler has already shown its
        ' message), so binding is skipped.
        If _datosTablaCategorias Is Nothing Then
            cbSeleccioneBdpResumen_SelectedValueChanged(Nothing, Nothing)
            'Abortar
            If _datosTablaCategorias Is Nothing Then Return
        End If

        BindGridCuentasContables()
    End Sub

    Private Sub btnResumenPresupuesto_Click(sender As Object, e As EventArgs) Handles btnResumenPresupuesto.Click
        LimpiaGridResumen()
        ' Uses the same lazy-load rule as the category summary, with the second table.
        If _datosTablaPresupuesto Is Nothing Then
            cbSeleccioneBdpResumen_SelectedValueChanged(Nothing, Nothing)
            'Abortar
            If _datosTablaPresupuesto Is Nothing Then Return
        End If

        BindGridPresupuesto()
    End Sub

    Private Sub cbSeleccioneBdpResumen_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbSeleccioneBdpResumen.SelectedValueChanged
        ' The shared grid is cleared on every selection change so it never shows data for a
        ' previous BDP.
        LimpiaGridResumen()

        Dim id_bdp As String = _utils.ObtenValorCombo(cbSeleccioneBdpResumen)
        If id_bdp.Equals("-01") Then
            ' Both caches are reset so the buttons reload instead of showing stale tables.
            _datosTablaCategorias = Nothing
            _datosTablaPresupuesto = Nothing
            MsgBox("Seleccione un registor de BDP", MsgBoxStyle.Exclamation, "Error (Consultar resumen BDP)")
            Return
        End If

        Dim ds = _controladorResumenBdp.GetResumenBdp(id_bdp)
        ' Table 0 holds the category and accounting-account rows; table 1 holds the budget rows.
        ' Both are cached until the selection changes.
        _datosTablaCategorias = ds.Tables(0)
        _datosTablaPresupuesto = ds.Tables(1)
    End Sub

    Private Sub LimpiaGridResumen()
        ' The grid is unbound before clearing, because Rows.Clear cannot be used on a data-bound
        ' grid. Columns are removed because each Bind method adds its own, and otherwise repeated
        ' clicks would duplicate them.
        Me.dgvInfoResumen.DataSource = Nothing
        If Me.dgvInfoResumen.Columns IsNot Nothing Then
            Me.dgvInfoResumen.Columns.Clear()
        End If

        If Me.dgvInfoResumen.Rows IsNot Nothing Then
            Me.dgvInfoResumen.Rows.Clear()
        End If
    End Sub

    Private Sub BindGridCuentasContables()
        Dim col As Integer = -1
        ' Columns.Add returns the new column's index, which is used to set the property name bound
        ' from the DataTable.
        col = Me.dgvInfoResumen.Columns.Add("DgvInfoCategoria", "Categoría")
        dgvInfoResumen.Columns(col).DataPropertyName = "nombreCategoria"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoSubcategoria", "Subcategoria")
        dgvInfoResumen.Columns(col).DataPropertyName = "nombreSubcategoria"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoCuentaContable", "Cuenta Ctb.")
        dgvInfoResumen.Columns(col).DataPropertyName = "id_cuentactb"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoNombreCuentaContable", "Nombre Cta. Ctb.")
        dgvInfoResumen.Columns(col).DataPropertyName = "nombreCtaContable"

        ' The DataSource is set after the columns are defined, so the bound fields map to these
        ' named columns.
        Me.dgvInfoResumen.DataSource = _datosTablaCategorias
    End Sub

    Private Sub BindGridPresupuesto()
        Dim col As Integer = -1
        col = Me.dgvInfoResumen.Columns.Add("DgvInfoRegion", "Region")
        dgvInfoResumen.Columns(col).DataPropertyName = "Region"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoCategoria", "Categoría")
        dgvInfoResumen.Columns(col).DataPropertyName = "nombreCategoria"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoSubcategoria", "Subcategoría")
        ' The "Subcategoría" header shows the table's "nombre" field.
        dgvInfoResumen.Columns(col).DataPropertyName = "nombre"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoMonto", "Monto")
        dgvInfoResumen.Columns(col).DataPropertyName = "monto"
        dgvInfoResumen.Columns(col).DefaultCellStyle.Format = "N2"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoMontoDisponible", "$ Disponible")
        dgvInfoResumen.Columns(col).DataPropertyName = "montoDisponible"
        dgvInfoResumen.Columns(col).DefaultCellStyle.Format = "N2"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoMontoCongelado", "$ Congelado")
        dgvInfoResumen.Columns(col).DataPropertyName = "montoCongelado"
        dgvInfoResumen.Columns(col).DefaultCellStyle.Format = "N2"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoMontoUtilizado", "$ Utilizado")
        dgvInfoResumen.Columns(col).DataPropertyName = "montoUtilizado"
        dgvInfoResumen.Columns(col).DefaultCellStyle.Format = "N2"

        col = Me.dgvInfoResumen.Columns.Add("DgvInfoMontoAsignado", "$ Asignado a descendientes")
        dgvInfoResumen.Columns(col).DataPropertyName = "montoAsignadoHijos"
        dgvInfoResumen.Columns(col).DefaultCellStyle.Format = "N2"

        ' Binds table 1, which has the budget columns named above; the four monetary columns are
        ' formatted with "N2".
        Me.dgvInfoResumen.DataSource = _datosTablaPresupuesto
    End Sub

End Class
