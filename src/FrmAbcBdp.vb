' Implements a Windows Forms screen that keeps BDP records by year, along with their periods on
' the first tab and their categories, subcategories and attached files on the second tab. The
' controller objects are created on load, and each grid is filled from the lists they return. The
' selected row in one grid is the input to the next query: a BDP row leads to its periods, and a
' category row leads to its subcategories and then to one attachment. Edits happen in modal
' capture forms. When a capture form raises its completion event, this form reloads the affected
' grid, and the form's FormClosing handler detaches those events again. The combo value "-01" is
' treated as "nothing selected" and blocks every query that depends on it.
Imports System.ComponentModel

Public Class frmAbcBdp
    ''' <summary>
    ''' These controllers and the helper below are only created in the Load handler. Every button
    ''' and combo handler uses them without a null check, so they assume Load has already run.
    ''' </summary>
    Private _categorias As CategoriaController
    Private _subcategorias As SubcategoriaController
    Private _periodo As PeriodoController
    Private _bdp As BDPController
    Private _utils As UtilsBdp
    Private _registroBdpSeleccionado As Boolean
    ''' <summary>
    ''' The order of steps matters here. Permissions are applied before anything is bound. The
    ''' controllers must exist before any combo or grid is filled. The second tab's handlers are
    ''' detached before that tab's combo is bound.
    ''' </summary>
    Private Sub frmAbcBdp_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Validaciones y configuración inicial
        AplicaPermisos()
        _registroBdpSeleccionado = False

        'Inicializar los objetos para gestión de categorías y periodos
        _categorias = New CategoriaController()
        _periodo = New PeriodoController()
        _bdp = New BDPController()
        _utils = New UtilsBdp()
        _subcategorias = New SubcategoriaController()

        ' Detaching the second tab's handlers here comes before cbAnioCategoria is bound. This
        ' keeps the value change caused by the binding from running the category query while the
        ' form is still loading.
        DesactivaEventosSegundaPestana()
        _utils.BindCombobox(cbAnio, _bdp.Get_ListaAnios)
        ' The current year is assigned as text. This only selects an item if the values bound from
        ' Get_ListaAnios are year strings.
        cbAnio.SelectedValue = Date.Now.Year.ToString

        'Mostrar listado de bdps
        _utils.BindCombobox(cbEstatusBDP, _bdp.Get_EstatusBDP)
        ' "ACT" is the default status filter, so the first list shows active records only.
        cbEstatusBDP.SelectedValue = "ACT"
        ' The click handler is called directly with Nothing arguments. It ignores sender and e and
        ' only reads the two combos set just above.
        btnRecargarListaBdp_Click(Nothing, Nothing)

        'Cargar información pestaña 2 contiene las categorías
        _utils.BindCombobox(cbAnioCategoria, _bdp.Get_CatalogoBdpRegistrados)

        ' Both dependent grids start empty. They are only filled after the user asks for periods
        ' or picks a BDP on the second tab.
        _utils.LimpiaGrid(dgvInfoPeriodos)
        _utils.LimpiaGrid(dgvCategoria)
    End Sub
    ''' <summary>
    ''' Restrictions are applied only when the trimmed, upper-cased profile is "INCLUYENTE"; every
    ''' other profile keeps the buttons as designed. Each call passes the form name and up to four
    ''' buttons. Nothing fills the slots that a group does not use.
    ''' </summary>
    Private Sub AplicaPermisos()
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            VOficina.EvaluarAcciones(Me.Name, btnCapturarBdp, btnEditarBdp, btnPeriodosBdp, btnEliminarBdp)
            VOficina.EvaluarAcciones(Me.Name, Nothing, btnMarcaComoActivo, btnRecargarListaBdp, Nothing)

            VOficina.EvaluarAcciones(Me.Name, btnNuevoPeriodo, btnModificarPeriodo, btnRefrescarPeriodos, btnEliminarPeriodo)

            VOficina.EvaluarAcciones(Me.Name, btnNuevaCategoria, btnModificarCategoria, btnDetalleSubcategoria, btnEliminarCategoria)

            VOficina.EvaluarAcciones(Me.Name, btnNuevaSubcategoria, btnModificarSubcategoria, btnVerAnexo, btnEliminarSubcategoria)
            VOficina.EvaluarAcciones(Me.Name, Nothing, btnCapturarAnexo, Nothing, btnEliminarAnexo)
        End If
    End Sub
    ''' <summary>
    ''' This is paired with ActivaEventosPrimeraPestana and called from the tab Selecting handler.
    ''' Only the buttons of the tab being entered get these handlers re-attached.
    ''' </summary>
    Private Sub DesactivaEventosPrimeraPestana()
        RemoveHandler btnCapturarBdp.Click, New EventHandler(AddressOf btnCapturarBdp_Click)
        RemoveHandler btnRecargarListaBdp.Click, New EventHandler(AddressOf btnRecargarListaBdp_Click)
        RemoveHandler btnEliminarBdp.Click, New EventHandler(AddressOf btnEliminarBdp_Click)
        RemoveHandler btnEditarBdp.Click, New EventHandler(AddressOf btnEditarBdp_Click)
        RemoveHandler btnPeriodosBdp.Click, New EventHandler(AddressOf btnPeriodosBdp_Click)

        RemoveHandler btnRefrescarPeriodos.Click, New EventHandler(AddressOf btnRefrescarPeriodos_Click)
        RemoveHandler btnNuevoPeriodo.Click, New EventHandler(AddressOf btnNuevoPeriodo_Click)
        RemoveHandler btnModificarPeriodo.Click, New EventHandler(AddressOf btnModificarPeriodo_Click)
        RemoveHandler btnEliminarPeriodo.Click, New EventHandler(AddressOf btnEliminarPeriodo_Click)
    End Sub
    Private Sub ActivaEventosPrimeraPestana()
        AddHandler btnCapturarBdp.Click, New EventHandler(AddressOf btnCapturarBdp_Click)
        AddHandler btnRecargarListaBdp.Click, New EventHandler(AddressOf btnRecargarListaBdp_Click)
        AddHandler btnEliminarBdp.Click, New EventHandler(AddressOf btnEliminarBdp_Click)
        AddHandler btnEditarBdp.Click, New EventHandler(AddressOf btnEditarBdp_Click)
        AddHandler btnPeriodosBdp.Click, New EventHandler(AddressOf btnPeriodosBdp_Click)

        AddHandler btnRefrescarPeriodos.Click, New EventHandler(AddressOf btnRefrescarPeriodos_Click)
        AddHandler btnNuevoPeriodo.Click, New EventHandler(AddressOf btnNuevoPeriodo_Click)
        AddHandler btnModificarPeriodo.Click, New EventHandler(AddressOf btnModificarPeriodo_Click)
        AddHandler btnEliminarPeriodo.Click, New EventHandler(AddressOf btnEliminarPeriodo_Click)
    End Sub
    ''' <summary>
    ''' Besides the tab switch, this is also called during Load, before the second tab's combo is
    ''' bound.
    ''' </summary>
    Private Sub DesactivaEventosSegundaPestana()
        RemoveHandler cbAnioCategoria.SelectedValueChanged, New EventHandler(AddressOf cbAnioCategoria_SelectedValueChanged)
        RemoveHandler btnNuevaCategoria.Click, New EventHandler(AddressOf btnNuevaCategoria_Click)
        RemoveHandler btnModificarCategoria.Click, New EventHandler(AddressOf btnModificarCategoria_Click)
        RemoveHandler btnEliminarCategoria.Click, New EventHandler(AddressOf btnEliminarCategoria_Click)
        RemoveHandler btnDetalleSubcategoria.Click, New EventHandler(AddressOf btnDetalleSubcategoria_Click)

        RemoveHandler btnNuevaSubcategoria.Click, New EventHandler(AddressOf btnNuevaSubcategoria_Click)
        RemoveHandler btnModificarSubcategoria.Click, New EventHandler(AddressOf btnModificarSubcategoria_Click)
        RemoveHandler btnEliminarSubcategoria.Click, New EventHandler(AddressOf btnEliminarSubcategoria_Click)
    End Sub
    Private Sub ActivaEventosSegundaPestana()
        AddHandler cbAnioCategoria.SelectedValueChanged, New EventHandler(AddressOf cbAnioCategoria_SelectedValueChanged)
        AddHandler btnNuevaCategoria.Click, New EventHandler(AddressOf btnNuevaCategoria_Click)
        AddHandler btnModificarCategoria.Click, New EventHandler(AddressOf btnModificarCategoria_Click)
        AddHandler btnEliminarCategoria.Click, New EventHandler(AddressOf btnEliminarCategoria_Click)
        AddHandler btnDetalleSubcategoria.Click, New EventHandler(AddressOf btnDetalleSubcategoria_Click)

        AddHandler btnNuevaSubcategoria.Click, New EventHandler(AddressOf btnNuevaSubcategoria_Click)
        AddHandler btnModificarSubcategoria.Click, New EventHandler(AddressOf btnModificarSubcategoria_Click)
        AddHandler btnEliminarSubcategoria.Click, New EventHandler(AddressOf btnEliminarSubcategoria_Click)
    End Sub
    'Métodos y rutinas interfaz primera pestaña'
    Private Sub BindGridListaBdps(ByRef datos As List(Of BDP))
        ' The grid is cleared first. Each designer column is then mapped by name to a BDP
        ' property. The grid settings and the DataSource are set only after every mapping is in
        ' place.
        _utils.LimpiaGrid(dgvListaBdp)

        dgvListaBdp.Columns("DgvIdBdp").DataPropertyName = "IdBdp"
        ' The id column is hidden but still read from the selected row by the edit, delete,
        ' activate and period handlers to get the record key.
        dgvListaBdp.Columns("DgvIdBdp").Visible = False
        dgvListaBdp.Columns("DgvBdpMonto").DataPropertyName = "Monto"
        dgvListaBdp.Columns("DgvBdpNoCategorias").DataPropertyName = "NoCategorias"
        dgvListaBdp.Columns("DgvBdpDiasPrevios").DataPropertyName = "DiasValidosPrev"
        dgvListaBdp.Columns("DgvBdpNoPeriodos").DataPropertyName = "NoPeriodos"
        dgvListaBdp.Columns("DgvBdpFecha").DataPropertyName = "Fum"
        dgvListaBdp.Columns("DgvBdpUsuarioCaptura").DataPropertyName = "Usuario"
        dgvListaBdp.Columns("DgvBdpEstaActivo").DataPropertyName = "Activo"

        dgvListaBdp.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvListaBdp.MultiSelect = False
        dgvListaBdp.AllowUserToAddRows = False
        ' With AutoGenerateColumns off, only the designer columns mapped above are shown. Any
        ' other BDP property is ignored by the grid.
        dgvListaBdp.AutoGenerateColumns = False
        dgvListaBdp.Enabled = True
        dgvListaBdp.DataSource = datos
    End Sub
    ''' <summary>
    ''' The list is filtered by the year and status combos. "-01" from the year combo stops the
    ''' query with a warning. The status value is passed as it is.
    ''' </summary>
    Private Sub btnRecargarListaBdp_Click(sender As Object, e As EventArgs) Handles btnRecargarListaBdp.Click
        Dim anio As String = _utils.ObtenValorCombo(cbAnio)
        Dim estatus As String = _utils.ObtenValorCombo(cbEstatusBDP)

        'Validaciones
        If anio.Equals("-01") Then
            MsgBox("Es necesario que seleccione un año", vbExclamation, "Error al consultar registros")
            Exit Sub
        End If

        'Obtener lista de bdps, llenar el grid y limpiar el grid de períodos
        Dim datos As List(Of BDP) = _bdp.ObtenRegistrosBdpPorAnio(anio, estatus)
        BindGridListaBdps(datos)
        ' The periods grid is cleared because the periods it showed belonged to a BDP row that the
        ' reload may have removed or moved.
        _utils.LimpiaGrid(dgvInfoPeriodos)
    End Sub

    ''' <summary>
    ''' A selected row is required and the user must confirm. The list is reloaded only when
    ''' EliminaRegistroBdp returns True; on False the grid keeps its old rows.
    ''' </summary>
    Private Sub btnEliminarBdp_Click(sender As Object, e As EventArgs) Handles btnEliminarBdp.Click
        'Validaciones 
        If dgvListaBdp.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione un registro para eliminar", vbOKOnly, "Error (Eliminar registro BDP)")
            Exit Sub
        End If

        If MsgBox("¿Está seguro de que desea eliminar el registro?" & _
                  " Está acción no se podrá deshacer", vbYesNo, "Eliminar registroBDP") = MsgBoxResult.Yes Then

            ' The cell value is assigned to a String without ToString, so it relies on VB's
            ' implicit conversion of the id.
            Dim keyIdBpd As String = dgvListaBdp.SelectedRows(0).Cells("DgvIdBdp").Value

            'Validar si el registro seleccionado ya cuenta con períodos
            'Llamar subrutina para eliminar si todo es correcto
            If _bdp.EliminaRegistroBdp(keyIdBpd) Then btnRecargarListaBdp_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' The capture form is shown modally. Its ModificacionTerminada event reloads the BDP list, and
    ''' frmClosing removes both subscriptions when it closes. Dispose is called after ShowDialog
    ''' returns because a form shown with ShowDialog is hidden, not disposed, on close.
    ''' </summary>
    Private Sub btnCapturarBdp_Click(sender As Object, e As EventArgs) Handles btnCapturarBdp.Click
        Dim frmCapturaElemento As New frmCapturaBDP()
        AddHandler frmCapturaElemento.ModificacionTerminada, New dorraRio.frmCapturaBDP.ModificacionTerminadaEventHandler(AddressOf Me.EsperaModificacionBdp)
        AddHandler frmCapturaElemento.FormClosing, New FormClosingEventHandler(AddressOf frmClosing)
        frmCapturaElemento.ShowDialog()
        frmCapturaElemento.Dispose()
    End Sub

    ''' <summary>
    ''' This is the same flow as capture, but the constructor that takes the key opens the selected
    ''' record for editing.
    ''' </summary>
    Private Sub btnEditarBdp_Click(sender As Object, e As EventArgs) Handles btnEditarBdp.Click
        If dgvListaBdp.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione un registro para modificar", vbExclamation, "Error al consultar registros")
            Exit Sub
        End If

        Dim keyIdBpd As String = dgvListaBdp.SelectedRows(0).Cells("DgvIdBdp").Value.ToString()
        Dim frmCapturaElemento As New frmCapturaBDP(keyIdBpd)
        AddHandler frmCapturaElemento.ModificacionTerminada, New dorraRio.frmCapturaBDP.ModificacionTerminadaEventHandler(AddressOf Me.EsperaModificacionBdp)
        AddHandler frmCapturaElemento.FormClosing, New FormClosingEventHandler(AddressOf frmClosing)
        frmCapturaElemento.ShowDialog()
        frmCapturaElemento.Dispose()
    End Sub
    ''' <summary>
    ''' This is subscribed to the capture form's completion event. It reloads the list with the
    ''' current year and status filters.
    ''' </summary>
    Public Sub EsperaModificacionBdp(ByVal sender As frmCapturaBDP)
        'Recargar grid principal
        btnRecargarListaBdp_Click(Nothing, Nothing)
    End Sub
    Public Sub FormaCerrando(ByVal sender As dorraRio.frmCapturaBDP)
        RemoveHandler My.Forms.frmCapturaBDP.ModificacionTerminada, New dorraRio.frmCapturaBDP.ModificacionTerminadaEventHandler(AddressOf Me.EsperaModificacionBdp)
    End Sub
    ''' <summary>
    ''' This is the same pattern as the BDP grid. The three date columns get the dd/MM/yyyy format
    ''' before binding, so for example a value of 5 March shows as 05/03 followed by the year.
    ''' </summary>
    Private Sub BindGridPeriodos(ByRef listaPeriodos As List(Of PeriodoBDP))
        _utils.LimpiaGrid(dgvInfoPeriodos)

        dgvInfoPeriodos.Columns("DgvPerFechaInicio").DefaultCellStyle.Format = "dd/MM/yyyy"
        dgvInfoPeriodos.Columns("DgvPerFechaFin").DefaultCellStyle.Format = "dd/MM/yyyy"
        dgvInfoPeriodos.Columns("DgvPerFechaMaxRec").DefaultCellStyle.Format = "dd/MM/yyyy"

        dgvInfoPeriodos.Columns("DgvPerIdPeriodo").DataPropertyName = "IdPeriodo"
        dgvInfoPeriodos.Columns("DgvPerIdPeriodo").Visible = False
        dgvInfoPeriodos.Columns("DgvPerFechaInicio").DataPropertyName = "FechaInicio"
        dgvInfoPeriodos.Columns("DgvPerFechaFin").DataPropertyName = "FechaFin"
        dgvInfoPeriodos.Columns("DgvPerFechaMaxRec").DataPropertyName = "FechaMaximaParaReclamo"
        dgvInfoPeriodos.Columns("DgvPeriodoFinalizado").DataPropertyName = "Finalizado"
        dgvInfoPeriodos.Columns("DgvPerUsuario").DataPropertyName = "Usuario"
        dgvInfoPeriodos.Columns("DgvPerEstatus").DataPropertyName = "Activo"
        dgvInfoPeriodos.Columns("DgvPerFum").DataPropertyName = "Fum"

        dgvInfoPeriodos.AllowUserToAddRows = False
        dgvInfoPeriodos.AutoGenerateColumns = False
        dgvInfoPeriodos.MultiSelect = False
        dgvInfoPeriodos.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvInfoPeriodos.Enabled = True
        dgvInfoPeriodos.DataSource = listaPeriodos
    End Sub
    ''' <summary>
    ''' The grid is cleared before checking the count. An empty result therefore leaves an empty
    ''' grid instead of the previous BDP's periods. A non-empty list is bound through
    ''' BindGridPeriodos, which clears the grid again before mapping.
    ''' </summary>
    Private Sub EncuentraPeriodosBdp(ByRef idBdp As String)
        Dim listaPeriodos As List(Of PeriodoBDP) = _periodo.ListaPeriodosDeBdp(idBdp)

        _utils.LimpiaGrid(dgvInfoPeriodos)

        If listaPeriodos.Count > 0 Then
            BindGridPeriodos(listaPeriodos)
        End If
    End Sub
    ''' <summary>
    ''' The id comes from whichever BDP row is selected now. The refresh, delete and capture
    ''' handlers for periods all come back through this method.
    ''' </summary>
    Private Sub btnPeriodosBdp_Click(sender As Object, e As EventArgs) Handles btnPeriodosBdp.Click
        If dgvListaBdp.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione un registro a consultar", vbExclamation, "Consulta de períodos")
            Exit Sub
        End If

        Dim keysBdp As String = dgvListaBdp.SelectedRows(0).Cells("DgvIdBdp").Value.ToString
        EncuentraPeriodosBdp(keysBdp)
    End Sub

    ''' <summary>
    ''' The refresh re-queries the BDP that is selected at this moment. If the user has changed the
    ''' selection, it shows that record's periods instead of those shown before.
    ''' </summary>
    Private Sub btnRefrescarPeriodos_Click(sender As Object, e As EventArgs) Handles btnRefrescarPeriodos.Click
        btnPeriodosBdp_Click(Nothing, Nothing)
    End Sub

    Private Sub btnEliminarPeriodo_Click(sender As Object, e As EventArgs) Handles btnEliminarPeriodo.Click
        If dgvInfoPeriodos.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione un período para eliminar", vbExclamation, "Error (Elimina períodos)")
            Exit Sub
        End If

        Dim idPeriodo As String = dgvInfoPeriodos.SelectedRows(0).Cells("DgvPerIdPeriodo").Value
        EliminaPeriodo(idPeriodo)
    End Sub

    ''' <summary>
    ''' Any answer other than No continues. The grid is reloaded only when the controller reports
    ''' that the period was deleted.
    ''' </summary>
    Private Sub EliminaPeriodo(ByRef idPeriodo As String)
        If MsgBox("¿Está seguro de que desea eliminar el período seleccionado? Esta acción no se podrá deshacer", vbYesNo, "Elimina períodos") = vbNo Then Exit Sub
        If _periodo.EliminaPeriodo(idPeriodo) Then btnPeriodosBdp_Click(Nothing, Nothing)
    End Sub

    Private Sub btnNuevoPeriodo_Click(sender As Object, e As EventArgs) Handles btnNuevoPeriodo.Click
        If dgvListaBdp.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione un registro de BDP", vbExclamation, "Error (Modifica períodos)")
            Exit Sub
        End If
        ' The raw cell value is passed to the capture form as Object, without converting it to
        ' text.
        Dim idBdpAModificar As Object = Me.dgvListaBdp.SelectedRows(0).Cells("DgvIdBdp").Value

        Dim frmElementoPeriodo As New frmCapturaPeriodo(idBdpAModificar)
        AddHandler frmElementoPeriodo.ModificacionTerminada, New frmCapturaPeriodo.ModificacionTerminadaEventHandler(AddressOf AtrapaModificacionPeriodo)
        AddHandler frmElementoPeriodo.FormClosing, New FormClosingEventHandler(AddressOf Me.CierraModificacionPeriodos)
        frmElementoPeriodo.ShowDialog()
        frmElementoPeriodo.Dispose()
    End Sub

    ''' <summary>
    ''' Modifying a period needs both a BDP row and a period row. The BDP id goes to the form
    ''' together with the period id.
    ''' </summary>
    Private Sub btnModificarPeriodo_Click(sender As Object, e As EventArgs) Handles btnModificarPeriodo.Click
        If dgvListaBdp.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione un registro de BDP", vbExclamation, "Error (Modifica períodos)")
            Exit Sub
        End If

        If dgvInfoPeriodos.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione el registro del período a modificar", vbExclamation, "Error (Modifica períodos)")
            Exit Sub
        End If

        Dim idBdpAModificar As Object = Me.dgvListaBdp.SelectedRows(0).Cells("DgvIdBdp").Value
        Dim idPeriodoAModificar As String = dgvInfoPeriodos.SelectedRows(0).Cells("DgvPerIdPeriodo").Value.ToString()

        Dim frmElementoPeriodo As New frmCapturaPeriodo(idPeriodoAModificar, idBdpAModificar)
        AddHandler frmElementoPeriodo.ModificacionTerminada, New frmCapturaPeriodo.ModificacionTerminadaEventHandler(AddressOf AtrapaModificacionPeriodo)
        AddHandler frmElementoPeriodo.FormClosing, New FormClosingEventHandler(AddressOf Me.CierraModificacionPeriodos)
        frmElementoPeriodo.ShowDialog()
        frmElementoPeriodo.Dispose()
    End Sub
    ''' <summary>
    ''' The capture form is closed from here once it reports a change. Closing raises FormClosing,
    ''' which detaches this handler before the periods grid is refreshed. The button handler then
    ''' disposes the form when ShowDialog returns.
    ''' </summary>
    Private Sub AtrapaModificacionPeriodo(ByRef sender As frmCapturaPeriodo)
        sender.Close()
        btnRefrescarPeriodos_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Only the completion handler is removed here. The form is disposed right after ShowDialog
    ''' returns anyway.
    ''' </summary>
    Private Sub CierraModificacionPeriodos(sender As Object, e As FormClosingEventArgs)
        RemoveHandler CType(sender, frmCapturaPeriodo).ModificacionTerminada, New frmCapturaPeriodo.ModificacionTerminadaEventHandler(AddressOf Me.AtrapaModificacionPeriodo)
    End Sub

    'Métodos y rutinas interfaz segunda pestaña
    Private Sub BindGridCategorias(ByRef lista As List(Of CategoriaBDP))
        ' The subcategory grid is cleared as well, because its rows belong to a category from the
        ' set that is being replaced.
        _utils.LimpiaGrid(dgvSubcategorias)
        _utils.LimpiaGrid(dgvCategoria)

        dgvCategoria.Enabled = True
        dgvCategoria.AllowUserToAddRows = False
        dgvCategoria.AutoGenerateColumns = False
        dgvCategoria.MultiSelect = False
        dgvCategoria.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        'DgvCatIdCategoria
        dgvCategoria.Columns("DgvCatIdCategoria").DataPropertyName = "IdCategoria"
        dgvCategoria.Columns("DgvCatIdCategoria").Visible = False
        'DgvCatNombreCategoria
        dgvCategoria.Columns("DgvCatNombreCategoria").DataPropertyName = "NombreCategoria"
        'DgvCatPctjeReembolso
        dgvCategoria.Columns("DgvCatPctjeReembolso").DataPropertyName = "PctjeDescuento"
        ' N2 shows the percentage with two decimals; for example, 15 is shown as 15.00, with the
        ' separator taken from the current culture.
        dgvCategoria.Columns("DgvCatPctjeReembolso").DefaultCellStyle.Format = "N2"
        'DgvCatActivo
        dgvCategoria.Columns("DgvCatActivo").DataPropertyName = "Activo"
        'DgvCatFechaCaptura
        dgvCategoria.Columns("DgvCatFechaCaptura").DataPropertyName = "Fum"
        dgvCategoria.Columns("DgvCatFechaCaptura").DefaultCellStyle.Format = "dd/MM/yyyy"
        'DgvCatNumSubcategorias
        dgvCategoria.Columns("DgvCatNumSubcategorias").DataPropertyName = "TotalSubcategorias"

        dgvCategoria.DataSource = lista
    End Sub
    ''' <summary>
    ''' The combo's value is passed to BuscaCategoriasPorBdp, and the other handlers use the same
    ''' value as the BDP id. Any exception from the query is shown in a message box and leaves the
    ''' grids as they were.
    ''' </summary>
    Private Sub cbAnioCategoria_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbAnioCategoria.SelectedValueChanged
        Try
            Dim anio As String = _utils.ObtenValorCombo(cbAnioCategoria)

            If anio.Equals("-01") Then
                MsgBox("Es necesario que seleccione un año para consulta",
                       vbExclamation,
                       "Error (Consulta categorias)")
                Exit Sub
            End If

            Dim lista As List(Of CategoriaBDP) = _categorias.BuscaCategoriasPorBdp(anio)
            BindGridCategorias(lista)

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Error (Consulta categorias)")
        End Try
    End Sub
    ''' <summary>
    ''' This reloads the categories by re-running the combo handler. Unlike the period flow, the
    ''' capture form is not closed from here.
    ''' </summary>
    Private Sub TerminaModificacionCategoria(ByRef sender As frmCapturaCategoria)
        cbAnioCategoria_SelectedValueChanged(Nothing, Nothing)
    End Sub
    Private Sub ModificacionCategoriaCierra(ByVal sender As Object, e As FormClosingEventArgs)
        RemoveHandler CType(sender, frmCapturaCategoria).CategoriaModificada, New frmCapturaCategoria.CategoriaModificadaEventHandler(AddressOf Me.TerminaModificacionCategoria)
    End Sub

    ''' <summary>
    ''' The selected value identifies the BDP that the new category is attached to. "-01" blocks the
    ''' form from opening.
    ''' </summary>
    Private Sub btnNuevaCategoria_Click(sender As Object, e As EventArgs) Handles btnNuevaCategoria.Click
        Dim anio As String = _utils.ObtenValorCombo(cbAnioCategoria)

        If anio.Equals("-01") Then
            MsgBox("Es necesario que seleccione un registro de BDP al que se le añadirán las categorías", vbExclamation, "Error (Modifica categorias)")
            Exit Sub
        End If

        Dim frmElemento As New frmCapturaCategoria(anio)
        AddHandler frmElemento.CategoriaModificada, New frmCapturaCategoria.CategoriaModificadaEventHandler(AddressOf Me.TerminaModificacionCategoria)
        AddHandler frmElemento.FormClosing, New FormClosingEventHandler(AddressOf ModificacionCategoriaCierra)
        frmElemento.ShowDialog()
        frmElemento.Dispose()
    End Sub

    ''' <summary>
    ''' "-01" exits without a message here, unlike in the other handlers on this tab.
    ''' </summary>
    Private Sub btnModificarCategoria_Click(sender As Object, e As EventArgs) Handles btnModificarCategoria.Click
        Dim anio As String = _utils.ObtenValorCombo(cbAnioCategoria)
        Dim idCategoria As String
        'Validaciones
        If anio.Equals("-01") Then Exit Sub
        If dgvCategoria.SelectedRows.Count = 0 Then

            MsgBox("Es necesario que seleccione una categoría para modificación",
                   vbExclamation,
                   "Error (Modifica categorias)")
            Exit Sub
        End If
        idCategoria = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value.ToString()

        Dim frmElemento As New frmCapturaCategoria(anio, idCategoria)
        AddHandler frmElemento.CategoriaModificada, New frmCapturaCategoria.CategoriaModificadaEventHandler(AddressOf Me.TerminaModificacionCategoria)
        AddHandler frmElemento.FormClosing, New FormClosingEventHandler(AddressOf ModificacionCategoriaCierra)
        frmElemento.ShowDialog()
        frmElemento.Dispose()
    End Sub

    ''' <summary>
    ''' The list is wrapped in a BindingList and a BindingSource before binding. The columns are
    ''' mapped by name while AutoGenerateColumns is off, and the source is assigned last.
    ''' </summary>
    Private Sub BindGridSubCategorias(ByRef list As List(Of SubcategoriaBDP))
        _utils.LimpiaGrid(dgvSubcategorias)

        Dim currencyList = New BindingList(Of SubcategoriaBDP)(list)
        Dim currencyManager = New BindingSource(currencyList, Nothing)

        dgvSubcategorias.AutoGenerateColumns = False
        dgvSubcategorias.Enabled = True
        dgvSubcategorias.AllowUserToAddRows = False
        dgvSubcategorias.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvSubcategorias.MultiSelect = False


        dgvSubcategorias.Columns("DgvSubCatId").DataPropertyName = "IdSubcategoria"
        ' This column is bound to the category id, and CellFormatting replaces the id with the
        ' category name when it is displayed.
        dgvSubcategorias.Columns("DgvSubCatCategoria").DataPropertyName = "IdCategoria"
        dgvSubcategorias.Columns("DgvSubCatNombre").DataPropertyName = "Nombre"
        dgvSubcategorias.Columns("DgvSubCatDescripcion").DataPropertyName = "Descripcion"
        dgvSubcategorias.Columns("DgvSubCatPctePadre").DataPropertyName = "AplicaPctjePadre"
        dgvSubcategorias.Columns("DgvSubCatPerso").DataPropertyName = "AplicaPctjePersonalizado"
        dgvSubcategorias.Columns("DgvSubCatPctjeReembolso").DataPropertyName = "PctjeReembolso"
        dgvSubcategorias.Columns("DgvSubCatUsuario").DataPropertyName = "Usuario"
        dgvSubcategorias.Columns("DgvSubCatFum").DataPropertyName = "Fum"
        dgvSubcategorias.Columns("ClmRequiereAnexo").DataPropertyName = "RequiereAnexo"
        dgvSubcategorias.Columns("ClmAnexoCapturado").DataPropertyName = "AnexoCapturado"
        dgvSubcategorias.Columns("ClmNombreArchivo").DataPropertyName = "NombreAnexo"
        dgvSubcategorias.Columns("DgvSubCatRequiereJustificacion").DataPropertyName = "RequiereJustificacion"
        dgvSubcategorias.Columns("DgvSubCatMaxArt").DataPropertyName = "MaxArticulosJustificacion"

        dgvSubcategorias.DataSource = currencyManager
    End Sub
    ''' <summary>
    ''' This loads the subcategories of the selected category. Subcategory and attachment changes
    ''' call it to refresh the grid. On any exception the grid is cleared so it does not show stale
    ''' rows.
    ''' </summary>
    Private Sub btnDetalleSubcategoria_Click(sender As Object, e As EventArgs) Handles btnDetalleSubcategoria.Click
        Dim lista As List(Of SubcategoriaBDP)
        Dim idCategoria As String

        Try
            'Validaciones 
            If dgvCategoria.SelectedRows.Count = 0 Then
                MsgBox("Es necesario que seleccione una categoría para consultar", vbExclamation, "Error (Consulta subcategoria)")
                Exit Sub
            End If

            idCategoria = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value.ToString()
            lista = _subcategorias.ListaSubcategorias(idCategoria)
            BindGridSubCategorias(lista)
        Catch ex As Exception
            _utils.LimpiaGrid(dgvSubcategorias)
            MsgBox(ex.Message, vbExclamation, "Error (Carga subcategoria)")
        End Try

    End Sub

    ''' <summary>
    ''' After a deletion reported by the controller, the categories are reloaded through the combo
    ''' handler. BindGridCategorias also clears the subcategory grid.
    ''' </summary>
    Private Sub btnEliminarCategoria_Click(sender As Object, e As EventArgs) Handles btnEliminarCategoria.Click
        Dim idCategoria As String

        'Validaciones
        If dgvCategoria.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione una categoría para eliminar", vbExclamation, "Error (Elimina categoria)")
            Exit Sub
        End If

        If MsgBox("Está a punto de eliminar una categoría. Esta acción además elimina a sus subcategorías, y no se puede deshacer. ¿Desea continuar?", vbYesNo, "Eliminar categoría") = vbNo Then Exit Sub
        idCategoria = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value
        If _categorias.EliminaCategoria(idCategoria) Then cbAnioCategoria_SelectedValueChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' This runs for every cell being formatted but only acts on column index 1. When no category
    ''' row has a matching id, FirstOrDefault yields Nothing and the cell shows empty.
    ''' </summary>
    Private Sub dgvSubcategorias_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvSubcategorias.CellFormatting
        ' Column index 1 is DgvSubCatCategoria, the second column in the designer's AddRange. If
        ' the columns are reordered, this index must follow it. The column shows the category's
        ' name in place of IdCategoria.
        If dgvSubcategorias.DataSource Is Nothing OrElse dgvSubcategorias.Rows Is Nothing OrElse dgvSubcategorias.Rows.Count = 0 OrElse e.ColumnIndex <> 1 Then Exit Sub

        ' Each row's name is that of its own category in the category grid, whichever category row
        ' is selected now.
        e.Value = dgvCategoria.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("DgvCatIdCategoria").Value.ToString = e.Value.ToString).Select(Function(r) r.Cells("DgvCatNombreCategoria").Value).FirstOrDefault()
    End Sub

    'Maneja el cambio de pestañas
    Private Sub tabPrincipalAbcBdp_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabPrincipalAbcBdp.Selecting
        ' Index 0 is the BDP tab and index 1 is the category tab. Each branch detaches the other
        ' tab's handlers before attaching its own. Any other index leaves the handlers unchanged.
        If e.TabPageIndex = 0 Then
            DesactivaEventosSegundaPestana()
            ActivaEventosPrimeraPestana()
        ElseIf e.TabPageIndex = 1 Then
            DesactivaEventosPrimeraPestana()
            ActivaEventosSegundaPestana()
        End If
    End Sub


    ''' <summary>
    ''' A category row is checked first, then the BDP value from the combo. Both ids are passed to
    ''' the capture form, which opens empty for a new subcategory.
    ''' </summary>
    Private Sub btnNuevaSubcategoria_Click(sender As Object, e As EventArgs) Handles btnNuevaSubcategoria.Click
        Dim idCategoria As String
        Dim idBdp As String
        Dim frmElemento As frmCapturaSubcategorias

        'Validaciones
        If dgvCategoria.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione una categoría para continuar", MsgBoxStyle.OkOnly, "Captura subcategorías (No es posible continuar")
            Exit Sub
        End If

        idBdp = _utils.ObtenValorCombo(cbAnioCategoria)
        If idBdp.Equals("-01") Then
            MsgBox("Es necesario que seleccione un registro de BDP para continuar", MsgBoxStyle.OkOnly, "Captura subcategorías (No es posible continuar")
            Exit Sub
        End If
        idCategoria = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value.ToString()
        frmElemento = New frmCapturaSubcategorias(idBdp, idCategoria)
        AddHandler frmElemento.TerminoModificacionSubcategoria, New frmCapturaSubcategorias.TerminoModificacionSubcategoriaEventHandler(AddressOf TerminoModificacionSubcategorias)
        AddHandler frmElemento.FormClosing, New FormClosingEventHandler(AddressOf frmClosing)
        frmElemento.ShowDialog()
        frmElemento.Dispose()
    End Sub
    ''' <summary>
    ''' Category, subcategory and BDP must all be selected. The form receives all three ids and
    ''' opens the existing subcategory.
    ''' </summary>
    Private Sub btnModificarSubcategoria_Click(sender As Object, e As EventArgs) Handles btnModificarSubcategoria.Click
        Dim idCategoria, idBdp, idSubcategoria As String

        'Validaciones 
        If dgvCategoria.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione una categoría para continuar", MsgBoxStyle.OkOnly, "Captura subcategorías (No es posible continuar")
            Exit Sub
        End If

        If dgvSubcategorias.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione una subcategoría para continuar", MsgBoxStyle.OkOnly, "Modificación subcategorías (No es posible continuar")
            Exit Sub
        End If

        'Validar que exista seleccionado el registro del BPD (Año)
        idBdp = _utils.ObtenValorCombo(cbAnioCategoria)
        If idBdp.Equals("-01") Then
            MsgBox("Es necesario que seleccione un registro de BDP para continuar", MsgBoxStyle.OkOnly, "Captura subcategorías (No es posible continuar")
            Exit Sub
        End If

        idCategoria = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value.ToString()
        idSubcategoria = dgvSubcategorias.SelectedRows(0).Cells("DgvSubCatId").Value.ToString()

        Dim frmElemento As New frmCapturaSubcategorias(idBdp, idCategoria, idSubcategoria)
        AddHandler frmElemento.TerminoModificacionSubcategoria, New frmCapturaSubcategorias.TerminoModificacionSubcategoriaEventHandler(AddressOf TerminoModificacionSubcategorias)
        AddHandler frmElemento.FormClosing, New FormClosingEventHandler(AddressOf frmClosing)
        frmElemento.ShowDialog()
        frmElemento.Dispose()
    End Sub
    ''' <summary>
    ''' After a successful delete, the category's count cell is updated first and the subcategory
    ''' grid is reloaded afterwards. Both steps rely on the same category row still being selected.
    ''' </summary>
    Private Sub btnEliminarSubcategoria_Click(sender As Object, e As EventArgs) Handles btnEliminarSubcategoria.Click
        Dim idSubcategoria As String

        'Validaciones 
        If dgvSubcategorias.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione una subcategoría para continuar",
                   MsgBoxStyle.OkOnly,
                   "Modificación subcategorías (No es posible continuar")
            Exit Sub
        End If

        If MsgBox("¿Está seguro de que desea eliminar la subcategoría seleccionada?" & Environment.NewLine & "Esta acción no se podrá deshacer",
                  MsgBoxStyle.YesNo,
                  "Eliminar subcategoría") <> MsgBoxResult.Yes Then

            Exit Sub
        End If

        idSubcategoria = dgvSubcategorias.SelectedRows(0).Cells("DgvSubCatId").Value.ToString()
        If _subcategorias.EliminaSubcategoria(idSubcategoria) Then
            'Llamar al evento de recargar Lista de Subcategorias
            ActualizaCuentaSubcategorias()
            btnDetalleSubcategoria_Click(Nothing, Nothing)

        End If
    End Sub

    ''' <summary>
    ''' This FormClosing handler is shared by the subcategory and BDP capture forms. The exact
    ''' runtime type decides which completion handler is removed, and the closing handler removes
    ''' itself as well. Any other form type passes through unchanged.
    ''' </summary>
    Private Sub frmClosing(sender As Object, e As FormClosingEventArgs)
        If sender.GetType Is GetType(frmCapturaSubcategorias) Then
            RemoveHandler CType(sender, frmCapturaSubcategorias).TerminoModificacionSubcategoria, New frmCapturaSubcategorias.TerminoModificacionSubcategoriaEventHandler(AddressOf Me.TerminoModificacionSubcategorias)
            RemoveHandler CType(sender, frmCapturaSubcategorias).FormClosing, New FormClosingEventHandler(AddressOf frmClosing)
        End If

        If sender.GetType Is GetType(frmCapturaBDP) Then
            RemoveHandler CType(sender, frmCapturaBDP).ModificacionTerminada, New frmCapturaBDP.ModificacionTerminadaEventHandler(AddressOf Me.EsperaModificacionBdp)
            RemoveHandler CType(sender, frmCapturaBDP).FormClosing, New FormClosingEventHandler(AddressOf frmClosing)
        End If
    End Sub
    ''' <summary>
    ''' The count is refreshed before the grid is reloaded, and the capture form is closed last.
    ''' Closing it triggers frmClosing, which detaches this handler.
    ''' </summary>
    Private Sub TerminoModificacionSubcategorias(ByVal sender As frmCapturaSubcategorias)
        ActualizaCuentaSubcategorias()
        btnDetalleSubcategoria_Click(Nothing, Nothing)
        sender.Close()
    End Sub
    ''' <summary>
    ''' The new total is written into the selected category's cell as text, so the category grid
    ''' does not have to be rebound and its selection is kept. Any exception is ignored, which
    ''' leaves the old count shown.
    ''' </summary>
    Private Sub ActualizaCuentaSubcategorias()
        Try
            If dgvCategoria.SelectedRows.Count > 0 Then
                Dim cuentaSubcategorias As Short = _categorias.GetTotalSubcategorias(dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value)

                dgvCategoria.SelectedRows(0).Cells("DgvCatNumSubcategorias").Value = cuentaSubcategorias.ToString
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The row must not already be active; its Activo cell is read as a Boolean. The confirmation
    ''' names the year from the first tab's combo.
    ''' </summary>
    Private Sub btnMarcaComoActivo_Click(sender As Object, e As EventArgs) Handles btnMarcaComoActivo.Click
        Dim msg As String
        Dim anio As String
        Dim idBdp As String
        'Validaciones 
        If dgvListaBdp.SelectedRows.Count = 0 Then
            MsgBox("Es necesario que seleccione un registro de BDP para marcar como activo", vbOKOnly, "Error (Activar BDP)")
            Exit Sub
        End If

        If dgvListaBdp.SelectedRows(0).Cells("DgvBdpEstaActivo").Value Then
            MsgBox("El registro seleccionado ya está activo", vbOKOnly, "Error (Activar BDP)")
            Exit Sub
        End If

        anio = _utils.ObtenValorCombo(cbAnio)
        msg = "¿Está seguro de que desea activar el registro seleccionado para el año " & anio & "? Está acción desactivara el resto de registros del año seleccionado"
        If MsgBox(msg, vbYesNo, "Activar BDP") = MsgBoxResult.No Then Exit Sub

        idBdp = dgvListaBdp.SelectedRows(0).Cells("DgvIdBdp").Value
        ' After activation the status filter is set back to "ACT" and the list is reloaded, so the
        ' newly active record shows even if another status was filtered.
        If _bdp.ActivaRegistroBdp(idBdp) Then
            cbEstatusBDP.SelectedValue = "ACT"
            btnRecargarListaBdp_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Exactly one category and one subcategory row must be selected, and the combo must not hold
    ''' "-01". The file dialog's filter string comes from the first cell of the first table that
    ''' FiltrosAnexos returns.
    ''' </summary>
    Private Sub GuardaArchivo()
        If cbAnioCategoria.SelectedValue.Equals("-01") OrElse dgvCategoria.SelectedRows.Count <> 1 OrElse dgvSubcategorias.SelectedRows.Count <> 1 Then
            MsgBox("No es posible realizar la operación en este momento: Es necesario seleccionar una subcategoría", MsgBoxStyle.Exclamation, "Error (Anexos)")
            Exit Sub
        End If


        'Crear objeto fileopendialog y calcular filtros
        Dim filtrosArchivo As New OpenFileDialog
        Dim tablaFiltros As DataTable = _subcategorias.FiltrosAnexos().Tables(0)
        filtrosArchivo.Filter = tablaFiltros.Rows(0).Item(0).ToString
        filtrosArchivo.Multiselect = False

        '' Acción del usuario y obtención del path del archivo a adjuntar
        Dim pathArchivo As String = String.Empty
        If filtrosArchivo.ShowDialog() = DialogResult.OK Then
            pathArchivo = filtrosArchivo.FileName
        Else
            MsgBox("No se seleccionó ningún archivo", MsgBoxStyle.Exclamation, "Error (Guardar archivo anexo)")
            Exit Sub
        End If

        ''Validar que el path del archivo no esté nulo 
        If String.IsNullOrWhiteSpace(pathArchivo) Then
            MsgBox("No se seleccionó ningún archivo", MsgBoxStyle.Exclamation, "Error (Guardar archivo anexo)")
            Exit Sub
        End If


        Dim idBdp As String = _utils.ObtenValorCombo(cbAnioCategoria)
        Dim idCategoria As String = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value.ToString
        Dim idSubCat As String = dgvSubcategorias.SelectedRows(0).Cells("DgvSubCatId").Value.ToString
        'Obtención de datos con validación de excepciones
        Dim nombreArchivo As String = IO.Path.GetFileName(pathArchivo)
        ' The file name and extension are sent separately from the content bytes.
        Dim extension As String = IO.Path.GetExtension(pathArchivo)
        Dim archivo() As Byte
        Dim titulo As String = String.Empty
        Dim msgAlerta As MsgBoxStyle = MsgBoxStyle.OkOnly
        Dim resp As Boolean = False
        Dim msgError As String = String.Empty

        Try
            ' The whole file is read into memory before it is sent. A missing file is caught
            ' separately with its own message.
            archivo = System.IO.File.ReadAllBytes(pathArchivo)
            idBdp = _utils.ObtenValorCombo(cbAnioCategoria)
            idCategoria = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value.ToString
            idSubCat = dgvSubcategorias.SelectedRows(0).Cells("DgvSubCatId").Value.ToString
            resp = _subcategorias.AnexoCaptura(idBdp, idCategoria, idSubCat, nombreArchivo, extension, archivo, Glb_Usuario, msgError)
            'Obtencion titulo y mensaje 
            titulo = IIf(resp, "Éxito (Guardar archivo anexo)", "Error (Guardar archivo anexo)")
            ' msgError is shown as the message body whether the call succeeded or not. Only the
            ' title and icon change with the result.
            msgAlerta = IIf(resp, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
            MsgBox(msgError, msgAlerta, titulo)
        Catch ex As System.IO.FileNotFoundException
            MsgBox("No se encontró el archivo", MsgBoxStyle.Exclamation, "Error (Guardar archivo anexo)")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Guardar archivo anexo)")
            Exit Sub
        End Try


        'Acciones en caso de éxito
        If resp Then btnDetalleSubcategoria_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The preconditions are the same as when saving. On success the subcategory grid is reloaded
    ''' so its attachment columns reflect the removal.
    ''' </summary>
    Private Sub EliminaArchivo()
        If cbAnioCategoria.SelectedValue.Equals("-01") OrElse dgvCategoria.SelectedRows.Count <> 1 OrElse dgvSubcategorias.SelectedRows.Count <> 1 Then
            MsgBox("No es posible realizar la operación en este momento: Es necesario seleccionar una subcategoría", MsgBoxStyle.Exclamation, "Error (Anexos)")
            Exit Sub
        End If
        'Declaración de variables y obtnción de datos para eliminar
        Dim idBdp As String = _utils.ObtenValorCombo(cbAnioCategoria)
        Dim idCategoria As String = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value.ToString
        Dim idSubCat As String = dgvSubcategorias.SelectedRows(0).Cells("DgvSubCatId").Value.ToString
        Dim resp As Boolean = False
        Dim msgError As String = String.Empty
        Dim msgTipo As MsgBoxStyle = MsgBoxStyle.OkOnly
        Try
            resp = _subcategorias.AnexoElimina(idBdp, idCategoria, idSubCat, msgError)
            msgTipo = IIf(resp, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
            MsgBox(msgError, msgTipo, "Eliminar archivo anexo")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Eliminar archivo anexo)")
            Exit Sub
        End Try

        If resp Then btnDetalleSubcategoria_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The filter string is read before the query so the save dialog can reuse the allowed types.
    ''' The query result is expected to have the columns nombreArchivo and archivo, and only its
    ''' first row is used.
    ''' </summary>
    Private Sub DescargarArchivo()
        If cbAnioCategoria.SelectedValue.Equals("-01") OrElse dgvCategoria.SelectedRows.Count <> 1 OrElse dgvSubcategorias.SelectedRows.Count <> 1 Then
            MsgBox("No es posible realizar la operación en este momento: Es necesario seleccionar una subcategoría", MsgBoxStyle.Exclamation, "Error (Anexos)")
            Exit Sub
        End If

        ''Sección dos.. Obtener y validar datos del archivo
        Dim idBdp As String = _utils.ObtenValorCombo(cbAnioCategoria)
        Dim idCategoria As String = dgvCategoria.SelectedRows(0).Cells("DgvCatIdCategoria").Value.ToString
        Dim idSubCat As String = dgvSubcategorias.SelectedRows(0).Cells("DgvSubCatId").Value.ToString
        Dim tablaArchivo As DataTable = Nothing
        Dim filtros As String = _subcategorias.FiltrosAnexos().Tables(0).Rows(0).Item(0).ToString
        Try
            tablaArchivo = _subcategorias.AnexoDescarga(idBdp, idCategoria, idSubCat)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Descarga anexo)")
            Exit Sub
        End Try


        'Válidaciones sobre los resultados obtenidos en la consulta
        If tablaArchivo.Rows.Count = 0 Then
            MsgBox("No se ha capturado ningún archivo para el registro en cuestión", MsgBoxStyle.Exclamation, "Error (Descarga anexo)")
            Exit Sub
        End If
        ''Sección 3: Descargar el archivo
        Dim nombreArchivo As String = tablaArchivo.Rows(0).Item("nombreArchivo").ToString

        'Crear y configurar el objeto dialogo del archivo
        Dim dialogoArchivo As New SaveFileDialog
        dialogoArchivo.Filter = filtros
        ' The dialog is prefilled with the stored name. The user can change both the name and the
        ' folder.
        dialogoArchivo.FileName = nombreArchivo


        'Obtener lugar en el que se ubicará el arhivo
        If dialogoArchivo.ShowDialog() <> DialogResult.OK Then
            MsgBox("No se indicó un lugar para descargar el archivo", MsgBoxStyle.Exclamation, "Error (Descarga anexo)")
            Exit Sub
        End If


        Dim pathArchivo As String = dialogoArchivo.FileName
        If String.IsNullOrWhiteSpace(pathArchivo) Then
            MsgBox("No se indicó un lugar para descargar el archivo", MsgBoxStyle.Exclamation, "Error (Descarga anexo)")
            Exit Sub
        End If

        Dim archivoComoBytes() As Byte = tablaArchivo.Rows(0).Item("archivo")
        Try
            ' WriteAllBytes creates the file or overwrites it. Any I/O error is reported and the
            ' success message is skipped.
            IO.File.WriteAllBytes(pathArchivo, archivoComoBytes)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Descarga anexo)")
            Exit Sub
        End Try


        MsgBox("Archivo descargado exitosamente", MsgBoxStyle.Information, "Éxito (Descarga anexo)")

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The attachment buttons only delegate to their methods. Each method checks the selections
    ''' again before acting.
    ''' </summary>
    Private Sub btnCapturarAnexo_Click(sender As Object, e As EventArgs) Handles btnCapturarAnexo.Click
        GuardaArchivo()
    End Sub


    Private Sub btnEliminarAnexo_Click(sender As Object, e As EventArgs) Handles btnEliminarAnexo.Click
        EliminaArchivo()
    End Sub

    Private Sub btnVerAnexo_Click(sender As Object, e As EventArgs) Handles btnVerAnexo.Click
        DescargarArchivo()
    End Sub
End Class
