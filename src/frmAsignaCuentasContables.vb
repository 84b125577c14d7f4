''' <summary>
''' A Windows form that links the categories and subcategories of a selected BDP record to
''' accounting account numbers and removes those links. Choosing a BDP in cbBdp fills the
''' category/subcategory combo and reloads the grid through the accounting controller. Saving
''' matches the chosen combo value against that controller's ListaCombo before it inserts the
''' relation. The grid's delete button asks for confirmation, checks the user's permission, deletes,
''' and then rebinds. In both combos the value "-01" means nothing is selected, and every handler
''' checks for it before calling the controllers.
''' </summary>
Public Class frmAsignaCuentasContables
    'Creación de instancias del controller.
    Private _bdpController As BDPController
    ''' <summary>
    ''' One instance supplies the combo list, the grid rows and the ListaCombo lookup in the save
    ''' handler, so that lookup searches the data held by this same object.
    ''' </summary>
    Private _cuentasController As ContabilidadController
    Private _utils As UtilsBdp

    Public Sub New()
        InitializeComponent()
        ' The controllers and helpers are built in the constructor, after InitializeComponent, so
        ' they exist before the Load handler uses them.
        _bdpController = New BDPController()
        _cuentasController = New ContabilidadController()
        _utils = New UtilsBdp()
    End Sub

    Private Sub AplicaPermisos()
        ' Action rules are evaluated only for the "INCLUYENTE" profile, compared after trimming
        ' and uppercasing, so " incluyente " also matches; any other profile leaves
        ' btnGuardarRelacion as designed.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            VOficina.EvaluarAcciones(Me.Name, btnGuardarRelacion, Nothing, Nothing, Nothing)
        End If
    End Sub

    Private Sub BindGrid()
        ' The grid is cleared first, so when no BDP is selected ("-01") it stays empty and the
        ' configuration below is skipped.
        _utils.LimpiaGrid(dgvCuentasContables)
        Dim idBdp = _utils.ObtenValorCombo(cbBdp)
        If idBdp <> "-01" Then
            ' With AutoGenerateColumns off, only the designer columns appear, each fed through the
            ' DataPropertyName set here; the FillWeight values set their relative widths.
            dgvCuentasContables.AutoGenerateColumns = False
            dgvCuentasContables.AllowUserToAddRows = False
            dgvCuentasContables.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvCuentasContables.MultiSelect = False
            dgvCuentasContables.Columns.Item("DgvEsCategoria").DataPropertyName = "EsCategoria"
            dgvCuentasContables.Columns.Item("DgvEsCategoria").FillWeight = 5
            dgvCuentasContables.Columns.Item("DgvEsSubcategoria").DataPropertyName = "EsSubcategoria"
            dgvCuentasContables.Columns.Item("DgvEsSubcategoria").FillWeight = 5
            ' The hidden id columns are not for display; the delete handler reads them back from
            ' the clicked row.
            dgvCuentasContables.Columns.Item("DgvCategoria").DataPropertyName = "IdCategoria"
            dgvCuentasContables.Columns.Item("DgvCategoria").Visible = False
            dgvCuentasContables.Columns.Item("DgvCategoria").FillWeight = 1
            dgvCuentasContables.Columns.Item("DgvSubcategoria").DataPropertyName = "IdSubcategoria"
            dgvCuentasContables.Columns.Item("DgvSubcategoria").Visible = False
            dgvCuentasContables.Columns.Item("DgvSubcategoria").FillWeight = 1
            dgvCuentasContables.Columns.Item("DgvNombre").DataPropertyName = "DisplayMember"
            dgvCuentasContables.Columns.Item("DgvNombre").FillWeight = 20
            dgvCuentasContables.Columns.Item("DgvCtaContable").DataPropertyName = "CuentaContable"
            dgvCuentasContables.Columns.Item("DgvCtaContable").FillWeight = 20
            dgvCuentasContables.Columns.Item("DgvNombreCtaContable").DataPropertyName = "NombreCuentaContable"
            dgvCuentasContables.Columns.Item("DgvNombreCtaContable").FillWeight = 27
            dgvCuentasContables.Columns.Item("DgvEsAcreedora").DataPropertyName = "EsAfectable"
            dgvCuentasContables.Columns.Item("DgvEsAcreedora").Visible = False
            dgvCuentasContables.Columns.Item("DgvEsAcreedora").FillWeight = 1
            ' The delete button column has no data property, and the delete handler finds it by
            ' the fixed index 8, so it must stay at that position in the designer column order.
            dgvCuentasContables.Columns.Item("DgvBtnEliminar").FillWeight = 20


            ' DataSource is replaced on every call, which is how a save or a delete shows fresh
            ' data.
            dgvCuentasContables.DataSource = _cuentasController.ObtenRelacionCategoriasConCuentaContable(idBdp)
            dgvCuentasContables.Enabled = True
        End If
    End Sub

    Private Sub cbBdp_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbBdp.SelectedValueChanged
        Dim idBdp As String = _utils.ObtenValorCombo(cbBdp)
        ' Going back to "-01" empties and disables the category combo and clears the grid, so no
        ' stale relations stay visible.
        If idBdp.Equals("-01") Then
            _utils.LimpiaDesactivaCombobox(cbCategoriaSubcat)
            _utils.LimpiaGrid(dgvCuentasContables)
        Else
            cbCategoriaSubcat.Enabled = True
            ' ValueMember and DisplayMember are set before DataSource, so the new list binds to
            ' those properties as soon as it is assigned.
            cbCategoriaSubcat.ValueMember = "ValueMember"
            cbCategoriaSubcat.DisplayMember = "DisplayMember"
            cbCategoriaSubcat.DataSource = _cuentasController.ObtenComboCategoriasSubcategorias(idBdp)
            BindGrid()
        End If
    End Sub

    Private Sub btnGuardarRelacion_Click(sender As Object, e As EventArgs) Handles btnGuardarRelacion.Click
        Try
            'Declaración de variables
            'Generales
            Dim idCategSubcateg As String = _utils.ObtenValorCombo(cbCategoriaSubcat)
            ' All three inputs are read first, and a missing value in any of them stops the save
            ' with a single shared message.
            Dim idBdp As String = _utils.ObtenValorCombo(cbBdp)
            Dim ctaContable As String = _utils.ObtenValorTextbox(txtCuentaContable)
            Dim mensaje As String = String.Empty 'Para recuperar mensaje de error

            'Verificar que los datos requeridos estén presentes
            If (idCategSubcateg.Equals("-01") OrElse idBdp = "-01" OrElse String.IsNullOrWhiteSpace(ctaContable)) Then
                MsgBox("Verifique que haya seleccionado un registro de BDP, que haya indicado" &
                   " categoría y una cuenta contable", MsgBoxStyle.OkOnly, "Error (No es posible continuar)")
                Exit Sub
            End If
            'Recuperar datos correspondientes a la categoría/subcategoría seleccionada
            Dim categorySubcat As CategoriaCuenta
            ' The selected value is looked up by ValueMember to get the category and subcategory
            ' ids and their flags; if no item matches, the save stops with the same message as the
            ' missing-data check.
            categorySubcat = _cuentasController.ListaCombo.FirstOrDefault(Function(x) x.ValueMember.Equals(idCategSubcateg))
            If (categorySubcat Is Nothing) Then
                MsgBox("Verifique que haya seleccionado un registro de BDP, que haya indicado" &
                   " categoría y una cuenta contable", MsgBoxStyle.OkOnly, "Error (No es posible continuar)")
                Exit Sub
            End If
            'Con los datos de la lista filtrada realizar inserción:
            Dim resultado As Boolean = _cuentasController.CreaRelacionCategoriaCuentaContable(idBdp, categorySubcat.IdCategoria, categorySubcat.IdSubcategoria,
                                                                                          ctaContable, categorySubcat.EsCategoria, categorySubcat.EsSubcategoria,
                                                                                          Glb_Usuario, mensaje)
            'Notificar el resultado:
            If Not resultado Then
                ' mensaje starts empty and is shown as it stands when the controller reports
                ' failure; the grid is then left as it was.
                MsgBox(mensaje, MsgBoxStyle.OkOnly, "Error (Guardar cuenta contable)")
            Else
                'Refrescar el grid:
                BindGrid()
            End If

        Catch ex As Exception
            ' Any exception thrown while saving, including one from the controller, ends up here
            ' as a message box, and the grid is not refreshed.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Guardar cuenta contable)")
        End Try
    End Sub

    Private Sub btnCerrarForma_Click(sender As Object, e As EventArgs) Handles btnCerrarForma.Click
        Me.Close()
    End Sub

    Private Sub dgvCuentasContables_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvCuentasContables.CellFormatting

    End Sub

    ''' <summary>
    ''' Load fills the BDP combo, disables the category combo and clears the grid, so nothing can be
    ''' saved until a BDP is chosen.
    ''' </summary>
    Private Sub frmAsignaCuentasContables_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Bind Inicial de Combo de BDP
        _utils.BindCombobox(cbBdp, _bdpController.Get_CatalogoBdpRegistrados())
        'Se deshabilita el combo de relaciones:
        _utils.LimpiaDesactivaCombobox(cbCategoriaSubcat)
        'Se limpia el Grid
        _utils.LimpiaGrid(dgvCuentasContables)

        ' Permissions are applied last, after the controls have been populated.
        AplicaPermisos()
    End Sub

    Private Sub cbCategoriaSubcat_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbCategoriaSubcat.SelectedValueChanged
        'No se necesita llenar otro control, pero si requieren algún paso previo para el registro que se esté manejando
    End Sub

    Private Sub dgvCuentasContables_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCuentasContables.CellClick

    End Sub

    Private Sub dgvCuentasContables_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCuentasContables.CellContentClick
        ' The delete column's position is fixed at 8; if the designer columns are reordered,
        ' clicks will hit the wrong column.
        Dim columnaEliminar As Integer = 8
        'Realiza el proceso de eliminación de relación
        If e.ColumnIndex = columnaEliminar Then
            'Declaración de variables:
            'Generales
            Dim idBdp As String = _utils.ObtenValorCombo(cbBdp)
            'Relación a eliminar
            Dim esCategoria As Boolean = dgvCuentasContables.Rows(e.RowIndex).Cells("DgvEsCategoria").Value
            Dim esSubcategoria As Boolean = dgvCuentasContables.Rows(e.RowIndex).Cells("DgvEsSubcategoria").Value
            ' The hidden category id goes into idUnidadNeg and the hidden subcategory id into
            ' idCategoria, and the controller receives them in that order.
            Dim idUnidadNeg As String = dgvCuentasContables.Rows(e.RowIndex).Cells("DgvCategoria").Value.ToString()
            Dim idCategoria As String = dgvCuentasContables.Rows(e.RowIndex).Cells("DgvSubcategoria").Value.ToString()
            Dim ctaContableEliminar As String = dgvCuentasContables.Rows(e.RowIndex).Cells("DgvCtaContable").Value.ToString()
            'De respuesta
            Dim mensaje As String

            'Verificación de que se esté indicando una relación real (el ejemplo no tiene Cta Contable)
            If String.IsNullOrWhiteSpace(ctaContableEliminar) Then
                ' Rows without an account number are sample rows from the controller and have
                ' nothing stored to delete.
                MsgBox("Esta relación solo es una muestra; no contiene información, no es posible eliminar", MsgBoxStyle.Exclamation, "Error (Eliminar relación)")
                Exit Sub
            End If

            ' Answering No cancels before any permission check or deletion.
            If MsgBox("¿Está seguro de que desea eliminar la relación de la cuenta contable " & ctaContableEliminar & " ?", MsgBoxStyle.YesNo, "Eliminar cuenta contable") = vbNo Then
                Exit Sub
            End If
            'Si la respuesta es si, se tiene que verificar que el usuario tenga permiso para borrar registros
            If Not ChecaPermisoDeUsuario(Glb_Usuario, "CREAR_COTIZACIONES") Then 'Solo se eliminan los que se pueden crear
                ' The delete permission is checked only after confirmation, against the
                ' CREAR_COTIZACIONES right of Glb_Usuario.
                MsgBox("El usuario " & Glb_Usuario & " no tiene permiso para realizar esta operación", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Eliminar cuenta contable)")
                Exit Sub
            End If
            'Si sí tiene permisos realizar la eliminación
            mensaje = String.Empty
            ' The grid is reloaded only when the controller returns True. Otherwise the row stays
            ' visible and its message is shown.
            If (_cuentasController.EliminaRelacionCategoriaCuentaContable(idBdp, idUnidadNeg,
                                                                          idCategoria, ctaContableEliminar,
                                                                          esCategoria, esSubcategoria, mensaje)) Then
                BindGrid()
            Else
                MsgBox(mensaje, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error (Eliminar cuenta contable)")
            End If
        End If

    End Sub
End Class
