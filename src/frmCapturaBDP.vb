' Captures a BDP record, either creating a new one or editing the one whose id is passed to the
' constructor. On load, it fills the year and type combos from the controller. It then either
' preselects the current year or loads the stored values and locks the year. On register, it
' validates amount, days, type and year, then saves through the new or the modify path. On
' success, it raises ModificacionTerminada and closes.
Imports System.Text.RegularExpressions

Public Class frmCapturaBDP
    Private _bdp As BDPController
    ''' <summary>
    ''' An empty string means new-record mode; a non-empty id switches CargaDatosBdp and the save
    ''' step to edit mode.
    ''' </summary>
    Private _idBdpEnModificacion As String
    Private _utils As UtilsBdp


    ''' <summary>
    ''' Raised only after a successful save, just before the form closes.
    ''' </summary>
    Public Event ModificacionTerminada(ByVal sender As frmCapturaBDP)

    Public Sub New(ByVal idBdpEnModificacion As String)
        _idBdpEnModificacion = idBdpEnModificacion
        _utils = New UtilsBdp
        _bdp = New BDPController
        InitializeComponent()
    End Sub


    Public Sub New()
        _idBdpEnModificacion = String.Empty
        _utils = New UtilsBdp
        _bdp = New BDPController
        InitializeComponent()
    End Sub
    Private Sub frmCapturaBDP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The combos are bound before CargaDatosBdp so that setting SelectedValue has items to match.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        _utils.BindCombobox(cbAnio, _bdp.Get_ListaAnios())
        _utils.BindCombobox(cbTipoBdp, _bdp.Get_TipoBdp())
        CargaDatosBdp()
    End Sub

    Private Sub CargaDatosBdp()
        If String.IsNullOrWhiteSpace(_idBdpEnModificacion) Then
            cbAnio.SelectedValue = Date.Now.Year.ToString()
            Return
        End If
        Dim bdpModif As BDP = _bdp.Get_DetalleBdp(_idBdpEnModificacion)
        cbAnio.SelectedValue = bdpModif.Anio.ToString
        ' In edit mode the year cannot be changed.
        cbAnio.Enabled = False
        txtMonto.Text = bdpModif.Monto
        txtDiasReclamo.Text = bdpModif.DiasValidosPrev
        cbTipoBdp.SelectedValue = bdpModif.IdTipoBdp
    End Sub

    Private Sub btnRegistrarBdp_Click(sender As Object, e As EventArgs) Handles btnRegistrarBdp.Click

        Dim exitoEnOperacion As Boolean = False

        Dim CapturaMonto As String = _utils.ObtenValorTextbox(txtMonto)
        Dim capturaAnio As String = _utils.ObtenValorCombo(cbAnio)
        Dim capturaDiasReclamo As String = _utils.ObtenValorTextbox(txtDiasReclamo)
        Dim capturaTipoBdp As String = _utils.ObtenValorCombo(cbTipoBdp)

        'Validaciones de los campos.
        '2.- Validaciones de cada campo.
        Dim Expresion As String = "^([1-9]{1}[0-9]{0,19}|[1-9]{1}[0-9]{0,17}\.[0-9]{0,2})$"

        'A.- Validación del monto
        If Not Regex.IsMatch(CapturaMonto, Expresion) Then 'Validación de los valores.
            ' The amount pattern accepts a value with no leading zero and either up to 20 integer
            ' digits, or up to 18 integer digits plus a point and up to two decimals; "150.5"
            ' passes, "0.5" and "-3" fail.
            MsgBox("El monto ingresado no es válido. Solo se aceptan números y punto decimal, y no debe exceder de 20 dígitos", MsgBoxStyle.OkOnly, "Error (Registro BDP)")
            Exit Sub
        End If

        'B.- Validación del campo días validos previo a reclamo.
        Expresion = "^([1-9]{1}|[1-9]{1}[0-9]{1}|[12]{1}[0-9]{2}|3[0-5]{1}[0-9]{1}|36[0-5]{1})$"
        If Not Regex.IsMatch(capturaDiasReclamo, Expresion) Then 'Validación de los valores.
            MsgBox("El campo días previos al reclamo solo acepta números enteros, y debe estar entre 1 y 365", MsgBoxStyle.OkOnly, "Error (Registro BDP)")
            Exit Sub
        End If

        'C.- Validación de Tipo BDP
        If capturaTipoBdp.Equals("-01") Then
            MsgBox("Debe especificar el campo Tipo BDP", MsgBoxStyle.OkOnly, "Error (Registro BDP)")
            Exit Sub
        End If

        ' As with the type, "-01" is read as the no-selection placeholder.
        If capturaAnio.Equals("-01") Then
            MsgBox("Debe especificar el campo año", MsgBoxStyle.OkOnly, "Error (Registro BDP)")
            Exit Sub
        End If


        If String.IsNullOrWhiteSpace(_idBdpEnModificacion) Then
            exitoEnOperacion = _bdp.GuardaNuevoBdp(_utils.ObtenValorCombo(cbAnio), _utils.ObtenValorTextbox(txtMonto), _utils.ObtenValorTextbox(txtDiasReclamo), NetVariables.Glb_Usuario, NetVariables.Glb_Id_Empresa, _utils.ObtenValorCombo(cbTipoBdp))
        Else
            exitoEnOperacion = _bdp.GuardaModificacionBdp(_idBdpEnModificacion, _utils.ObtenValorCombo(cbAnio), _utils.ObtenValorTextbox(txtMonto), _utils.ObtenValorTextbox(txtDiasReclamo), NetVariables.Glb_Usuario, NetVariables.Glb_Id_Empresa, _utils.ObtenValorCombo(cbTipoBdp))
        End If

        ' If the save fails, the form stays open with the entered values.
        If exitoEnOperacion Then
            RaiseEvent ModificacionTerminada(Me)
            Me.Close()

        End If

    End Sub
End Class
