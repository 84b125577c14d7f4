''' <summary>
''' A Windows Forms dialog that captures a new subcategory or edits an existing one, under a
''' category that belongs to the given BDP id. On load it binds the category combo from
''' CategoriaController and then either preselects the category or fills every control from the
''' stored subcategory detail. The two reimbursement radio buttons switch the percentage box between
''' the category's own percentage and a custom value. Saving checks the inputs one after another and
''' stops at the first failure. It then calls either insert or modify on SubcategoriaController, and
''' raises TerminoModificacionSubcategoria only when that call returns True.
''' </summary>
Public Class frmCapturaSubcategorias
    Private _idBdp As String
    Private _idCategoria As String
    ''' <summary>
    ''' Empty or blank means capture mode and any other value means edit mode, both when loading and
    ''' when saving.
    ''' </summary>
    Private _idSubcategoria As String

    Private _subcategoriaRepo As SubcategoriaController
    Private _categoriaRepo As CategoriaController
    Private _utils As UtilsBdp

    Public Delegate Sub TerminoModificacionSubcategoriaEventHandler(sender As frmCapturaSubcategorias)
    ''' <summary>
    ''' Raised only after a successful save, with the form itself as the sender.
    ''' </summary>
    Public Event TerminoModificacionSubcategoria As TerminoModificacionSubcategoriaEventHandler

    Public Sub New(idBdp As String, idCategoria As String, idSubcategoria As String)

        ' Llamada requerida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _idBdp = idBdp
        _idCategoria = idCategoria
        _idSubcategoria = idSubcategoria
        _subcategoriaRepo = New SubcategoriaController()
        _utils = New UtilsBdp()
        _categoriaRepo = New CategoriaController()
    End Sub

    ''' <summary>
    ''' The capture-mode overload passes String.Empty as the subcategory id, so the save takes the
    ''' insert path.
    ''' </summary>
    Public Sub New(idBdp As String, idCategoria As String)
        Call Me.New(idBdp, idCategoria, String.Empty)
    End Sub

    Private Sub frmCapturaSubcategorias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DataSource is cleared before the member names are set, so the new list binds showing
        ' NombreCategoria with IdCategoria as SelectedValue; CargaDatosSubcategoria must run after
        ' binding because it sets SelectedValue.
        Dim Categorias = _categoriaRepo.BuscaCategoriasPorBdp(_idBdp)
        cbCategoria.DataSource = Nothing
        cbCategoria.ValueMember = "IdCategoria"
        cbCategoria.DisplayMember = "NombreCategoria"
        cbCategoria.DataSource = Categorias
        CargaDatosSubcategoria()
    End Sub

    'Carga los datos de la subactegoría para edición
    Private Sub CargaDatosSubcategoria()
        ' The combo is locked in both modes, so the saved category is always the one passed to the
        ' constructor.
        cbCategoria.Enabled = False

        If String.IsNullOrWhiteSpace(_idSubcategoria) Then

            'Preselecciona la catgoria cuando es captura
            cbCategoria.SelectedValue = _idCategoria
            Exit Sub
        End If

        Dim subcats As SubcategoriaBDP = _subcategoriaRepo.CargaSubcategoriaDetalle(_idSubcategoria)
        ' In edit mode the category also comes from _idCategoria, not from the loaded detail.
        cbCategoria.SelectedValue = _idCategoria
        txtNombre.Text = subcats.Nombre
        txtDescripcion.Text = subcats.Descripcion
        ' Setting Checked fires CheckedChanged, which runs ToggleDescuentos and overwrites or
        ' clears txtReembolsoPersonalizado, so the stored percentage has to be written after both
        ' radio buttons.
        rbReembolsoCategoria.Checked = subcats.AplicaPctjePadre
        rbReembolsoPersonalizado.Checked = subcats.AplicaPctjePersonalizado
        txtReembolsoPersonalizado.Text = subcats.PctjeReembolso
        cbxRequiereAnexo.Checked = subcats.RequiereAnexo
        cbxRequiereJustificacion.Checked = subcats.RequiereJustificacion
        txtMaxJustificacion.Text = subcats.MaxArticulosJustificacion
    End Sub

    ''' <summary>
    ''' Both radio handlers call this, so one switch runs it twice, and only rbReembolsoCategoria
    ''' decides the result. In category mode it fetches the category's PctjeDescuento again on every
    ''' call.
    ''' </summary>
    Private Sub ToggleDescuentos()
        If rbReembolsoCategoria.Checked Then
            txtReembolsoPersonalizado.Enabled = False
            txtReembolsoPersonalizado.Text = _categoriaRepo.GetCategoriaDetalle(_idCategoria).PctjeDescuento
        Else
            txtReembolsoPersonalizado.Enabled = True
            txtReembolsoPersonalizado.Text = String.Empty
        End If
    End Sub


    Private Sub rbReembolsoCategoria_CheckedChanged(sender As Object, e As EventArgs) Handles rbReembolsoCategoria.CheckedChanged
        ToggleDescuentos()
    End Sub

    Private Sub rbReembolsoPersonalizado_CheckedChanged(sender As Object, e As EventArgs) Handles rbReembolsoPersonalizado.CheckedChanged
        ToggleDescuentos()
    End Sub

    Private Sub btnGuardarSubcategoria_Click(sender As Object, e As EventArgs) Handles btnGuardarSubcategoria.Click
        ' Every validation below works on these read values and never on the raw control text.
        Dim cat As String = _utils.ObtenValorCombo(cbCategoria)
        Dim nom As String = _utils.ObtenValorTextbox(txtNombre)
        Dim desc As String = _utils.ObtenValorTextbox(txtDescripcion)
        Dim repAn As Boolean = cbxRequiereAnexo.Checked
        Dim repJus As Boolean = cbxRequiereJustificacion.Checked

        Dim MaxArticulos As String = _utils.ObtenValorTextbox(txtMaxJustificacion)
        Dim maxArtJustificNum As Int16 = 0

        ' When no justification is required, the count is not parsed and 0 is saved. Values above
        ' 32767 fail Int16.TryParse.
        If repJus AndAlso (Not Int16.TryParse(MaxArticulos, maxArtJustificNum) OrElse maxArtJustificNum <= 0) Then
            MsgBox("Error: La cantidad máxima de artículos para justificación debe ser un número mayor a 0",
                                   MsgBoxStyle.Exclamation,
                                   "Error (Modificar subcategoría)")
            Exit Sub
        End If


        Dim pctje As String = _utils.ObtenValorTextbox(txtReembolsoPersonalizado)

        ' Writes the read values back, so the form shows exactly the text that the patterns check.
        txtNombre.Text = nom
        txtDescripcion.Text = desc

        ' The match is case-sensitive with only uppercase ranges, so "GASOLINA" passes and
        ' "Gasolina" fails, and an empty name fails the {1,100} bound.
        Dim nombreRegex As String = "^[A-Z Á-Ü\-0-9.\(\):]{1,100}$"
        Dim descRegex As String = "^[A-Z Á-Ü\-0-9.,:\(\)\\]{1,2000}$"
        ' "15", "7.50" and "100.00" match; "0.5", "7.5", "7,50" and "150" do not.
        Dim pctjeRegex As String = "^([1-9]{1}[0-9]{0,1}|[1-9]{1}[0-9]{0,1}\.[0-9]{2}|100(\.[0]{1,2})?)$"

        ' The checks below run in this order, after the justification check, and each one shows a
        ' message and leaves without saving.
        If cat.Equals("-01") Then
            MsgBox("Es necesario que seleccione un registro categoría al que pertenece esta subcategoría",
                                   MsgBoxStyle.Exclamation,
                                   "Error (Modifica subcategorias)")
            Exit Sub
        End If

        If Not System.Text.RegularExpressions.Regex.IsMatch(nom, nombreRegex) Then
            MsgBox("El nombre de la subcategoría solo puede contener " &
                                            "letras, números y guión, y no debe de exceder de 100 caracteres",
                                   MsgBoxStyle.Exclamation,
                                   "Error (Modifica subcategorias)")
            Exit Sub
        End If

        If Not System.Text.RegularExpressions.Regex.IsMatch(desc, descRegex) Then
            MsgBox("La descripción de la subcategoría solo puede contener " &
                                            "letras, números y guión, y no debe de exceder de 2000 caracteres",
                                   MsgBoxStyle.Exclamation,
                                   "Error (Modifica subcategorias)")
            Exit Sub
        End If

        ' The pattern applies only in custom mode; in category mode the box holds the category
        ' percentage that ToggleDescuentos set, which goes unchecked here.
        If rbReembolsoPersonalizado.Checked AndAlso
            Not System.Text.RegularExpressions.Regex.IsMatch(pctje, pctjeRegex) Then
            MsgBox("El campo PORCENTAJE DE REEMBOLSO solo acepta números entre 0.1 y 100",
                   MsgBoxStyle.Exclamation,
                   "Error (Modifica subcategorias)")
            Exit Sub
        End If

        ' Empty text saves 0; otherwise Decimal.Parse reads the text with the current culture, so
        ' a custom "7.50" becomes 7.50 only where "." is the decimal separator.
        Dim pctjeVal As Decimal = If(String.IsNullOrEmpty(pctje), 0D, Decimal.Parse(pctje))

        Dim resultado = False

        'Se inserta un nuevo subcategoria
        If String.IsNullOrWhiteSpace(_idSubcategoria) Then

            resultado = _subcategoriaRepo.GuardaNuevaSubcategoria(cat,
                                                                  nom,
                                                                  desc,
                                                                  rbReembolsoCategoria.Checked,
                                                                  rbReembolsoPersonalizado.Checked,
                                                                  pctjeVal,
                                                                  repAn,
                                                                  NetVariables.Glb_Id_Empresa,
                                                                  NetVariables.Glb_Usuario,
                                                                  repJus,
                                                                  maxArtJustificNum)
        Else
            resultado = _subcategoriaRepo.GuardaModificacionSubcategoria(
                _idSubcategoria,
                cat,
                nom,
                desc,
                rbReembolsoCategoria.Checked,
                rbReembolsoPersonalizado.Checked,
                pctjeVal,
                repAn,
                NetVariables.Glb_Id_Empresa,
                NetVariables.Glb_Usuario,
                repJus,
                maxArtJustificNum)
        End If

        ' When the controller returns False, no event is raised and the form stays open with its
        ' values.
        If resultado Then
            RaiseEvent TerminoModificacionSubcategoria(Me)
        End If
    End Sub
End Class
