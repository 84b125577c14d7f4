''' <summary>
''' Creates or edits a category tied to a BDP record. The one-argument constructor leaves the
''' category id empty, which means a new category, and the two-argument one sets it, which means
''' edit mode. On load the form fills the BDP combo and, in edit mode, loads the stored category
''' into the fields. Saving checks the combo, name and percentage in turn, then calls the create or
''' modify controller method based on the category id. It raises CategoriaModificada and closes only
''' when that call returns True.
''' </summary>
Public Class frmCapturaCategoria
    Dim _bdpController As BDPController
    Dim _categoriaController As CategoriaController
    Dim _utils As New UtilsBdp
    Dim _idBdp As String
    Dim _idCategoria As String


    Public Event CategoriaModificada(ByRef sender As frmCapturaCategoria)
    Public Sub New(ByVal idBdp As String)
        InitializeComponent()
        _idBdp = idBdp
        ' An empty id marks create mode, and both CargaDatosCategoria and the save handler branch
        ' on it.
        _idCategoria = String.Empty

        _categoriaController = New CategoriaController()
        _utils = New UtilsBdp()
        _bdpController = New BDPController()
    End Sub

    Public Sub New(ByVal idBdp As String, ByVal idCategoria As String)

        ' Chaining here builds the components and controllers first, so only the category id is
        ' left to set.
        Me.New(idBdp)
        _idCategoria = idCategoria


    End Sub

    Private Sub frmCapturaCategoria_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The combo is bound before CargaDatosCategoria runs, because that method sets
        ' SelectedValue, which needs the bound items.
        _utils.BindCombobox(cbBDP, _bdpController.Get_CatalogoBdpRegistrados)
        CargaDatosCategoria()

    End Sub

    Private Sub CargaDatosCategoria()
        If Not (String.IsNullOrWhiteSpace(_idCategoria)) Then
            Dim vCategoriaBDP As CategoriaBDP
            vCategoriaBDP = _categoriaController.GetCategoriaDetalle(_idCategoria)

            ' In edit mode the BDP is fixed to the id passed in, and the combo is locked.
            cbBDP.Enabled = False
            cbBDP.SelectedValue = _idBdp
            txtNombre.Text = vCategoriaBDP.NombreCategoria
            txtPorcentajeReembolso.Text = vCategoriaBDP.PctjeDescuento
        End If
    End Sub

    Private Sub btnGuardarCategoria_Click(sender As Object, e As EventArgs) Handles btnGuardarCategoria.Click

        Dim v_id_bdp As String = _utils.ObtenValorCombo(cbBDP)
        Dim v_Nombre As String = _utils.ObtenValorTextbox(txtNombre)
        Dim v_pctje_reembolso As String = _utils.ObtenValorTextbox(txtPorcentajeReembolso)
        ' Allows uppercase letters, accented capitals from Á to Ü, spaces, hyphens and digits,
        ' from 1 to 100 characters, so "abc" fails.
        Dim Reg_expOptional As String = "^[A-Z Á-Ü\-0-9]{1,100}$"
        ' Accepts, for example, "50", "12.50", "0.25" or "100.00". A value with one decimal, such
        ' as "5.5", does not match.
        Dim Reg_porcen As String = "^([1-9]{1}[0-9]{0,1}|[1-9]{1}[0-9]{0,1}\.[0-9]{2}|0\.(0[1-9]|[1-9][0-9])|100(\.[0]{1,2})?)$"
        'si entra es porque no paso la validacion, vice-versa

        If (v_id_bdp.Equals("-01")) Then
            MsgBox("Es necesario que seleccione un registro de BDP", MsgBoxStyle.Exclamation, "Error (Modifica categorias)")
            Exit Sub
        End If

        If Not (System.Text.RegularExpressions.Regex.IsMatch(v_Nombre, Reg_expOptional)) Then
            MsgBox("El campo NOMBRE CATEGORIA solo acepta letras, número y guión, y no debe de exceder de 100 caracteres", MsgBoxStyle.Exclamation, "Error (Modifica categorias)")
            Exit Sub
        End If

        If Not (System.Text.RegularExpressions.Regex.IsMatch(v_pctje_reembolso, Reg_porcen)) Then
            MsgBox("El campo PORCENTAJE DESCUENTO solo acepta números decimales entre 0.01 y 100", MsgBoxStyle.Exclamation, "Error (Modifica categorias)")
            Exit Sub
        End If

        txtNombre.Text = v_Nombre
        'realizamos la operacion para guardar el dato

        Dim v_continue As Boolean = False

        If (String.IsNullOrWhiteSpace(_idCategoria)) Then
            v_continue = _categoriaController.GuardaNuevaCategoria(v_Nombre, v_id_bdp, v_pctje_reembolso, Glb_Id_Empresa, Glb_Id_Usuario)
        Else
            v_continue = _categoriaController.GuardaModificacionCategoria(_idCategoria, v_Nombre, v_id_bdp, v_pctje_reembolso, Glb_Id_Empresa, Glb_Id_Usuario)
        End If

        ' On False no event fires and the form stays open with its inputs kept.
        If (v_continue) Then
            RaiseEvent CategoriaModificada(Me)
            Me.Close()
        End If
    End Sub
End Class
