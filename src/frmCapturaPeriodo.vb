Option Strict On
Public Class frmCapturaPeriodo

    Private _periodo As PeriodoController
    Private _bdp As BDPController
    Private _idBdp As String
    Private _utils As UtilsBdp
    Private _idPeriodo As String

    Public Event ModificacionTerminada(ByRef sender As frmCapturaPeriodo)

    Public Sub New(ByVal idPeriodo As String, ByVal idBdp As String)
        _idPeriodo = idPeriodo
        _idBdp = idBdp
        _periodo = New PeriodoController()
        _bdp = New BDPController()
        _utils = New UtilsBdp()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Builds the form for a new period.
    ''' </summary>
    Public Sub New(ByVal idBdp As String)
        Me.New(String.Empty, idBdp)
    End Sub

#Region "Selección de fechas"

    ''' <summary>
    ''' Manejador que ajusta a las modificaciones que se hagan en cada fecha
    ''' </summary>
    Private Sub dtFechaInicio_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtFechaInicio.ValueChanged
        'Debemos redefinir tanto los días mínimos como la fecha, en caso de que la fecha final sea menor
        'a la mínima y la máxima 
        Dim fechaMinimaFin As Date = dtFechaFin.Value.Date

        If dtFechaInicio.Value.Date > fechaMinimaFin Then
            ' The end date is moved before MinDate is raised. Its ValueChanged then pushes the
            ' claim date forward too. Example: start 10 March, end 5 March gives end 11 March.
            dtFechaFin.Value = dtFechaInicio.Value.Date.AddDays(1)
        End If
        dtFechaFin.MinDate = dtFechaInicio.Value.Date
    End Sub

    Private Sub dtFechaFin_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtFechaFin.ValueChanged
        'Debemos redefinir tanto los días mínimos como la fecha, en caso de que la fecha final sea menor
        'a la mínima y la máxima 
        Dim fechaMinimaFin As Date = dtFechaMaximaReclamo.Value.Date

        If dtFechaFin.Value > fechaMinimaFin Then
            dtFechaMaximaReclamo.Value = dtFechaFin.Value.Date.AddDays(1)
        End If
        dtFechaMaximaReclamo.MinDate = dtFechaFin.Value.Date
    End Sub

    Private Sub dtFechaMaximaReclamo_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtFechaMaximaReclamo.ValueChanged

    End Sub


#End Region

#Region "Vinculación de BDP"

    Private Sub frmCapturaPeriodo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The combo is filled before the details load so that SelectedValue can match the stored
        ' IdBdp.
        _utils.BindCombobox(cbSeleccionarBDP, _bdp.Get_CatalogoBdpRegistrados())
        CargaDetallesPeriodo()
    End Sub

    ''' <summary>
    ''' The year limits follow the record chosen in the combo. Both pickers are first opened to any
    ''' date, so no limit crosses the other while they move to the new year.
    ''' </summary>
    Private Sub cbSeleccionarBDP_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbSeleccionarBDP.SelectedValueChanged
        If _utils.ObtenValorCombo(cbSeleccionarBDP).Equals("-01") Then Exit Sub
        Dim anio As Integer = _bdp.Get_DetalleBdp(_utils.ObtenValorCombo(cbSeleccionarBDP)).Anio
        If anio = dtFechaInicio.MinDate.Year Then Exit Sub
        For Each fecha In {dtFechaFin, dtFechaInicio}
            fecha.MinDate = DateTimePicker.MinimumDateTime
            fecha.MaxDate = New Date(anio, 12, 31, 0, 0, 0)
            fecha.MinDate = New Date(anio, 1, 1, 0, 0, 0)
        Next
    End Sub

    Private Sub CargaDetallesPeriodo()
        Dim nuevaBdp As BdpDetalle
        ' The year limits come from the record passed to the constructor; choosing another record
        ' in the combo moves them to its year.
        nuevaBdp = _bdp.Get_DetalleBdp(_idBdp)
        'Debemos obtener el año de trabajo de las fechas del periodo
        Dim anio As Integer
        anio = nuevaBdp.Anio
        ' MinDate and MaxDate are set before the stored period is loaded, so a saved period whose
        ' dates fall outside this year makes the Value assignments below throw
        ' ArgumentOutOfRangeException.
        dtFechaInicio.MinDate = New Date(anio, 1, 1, 0, 0, 0)
        dtFechaInicio.MaxDate = New Date(anio, 12, 31, 0, 0, 0)
        dtFechaFin.MinDate = dtFechaInicio.MinDate
        dtFechaFin.MaxDate = dtFechaInicio.MaxDate
        If Not String.IsNullOrWhiteSpace(_idPeriodo) Then
            'Trae los datos del periodo
            Dim detallePeriodo As PeriodoBDP
            detallePeriodo = _periodo.GetDetallePeriodo(_idPeriodo)
            cbSeleccionarBDP.SelectedValue = detallePeriodo.IdBdp
            dtFechaInicio.Value = detallePeriodo.FechaInicio
            dtFechaFin.Value = detallePeriodo.FechaFin
            dtFechaMaximaReclamo.Value = detallePeriodo.FechaMaximaParaReclamo
        End If
    End Sub

#End Region

#Region "Click de botones"

    Private Sub btnRegistrarPeriodo_Click(sender As System.Object, e As System.EventArgs) Handles btnRegistrarPeriodo.Click
        Dim exitoGuardado As Boolean = False
        Dim idBdp As String = _utils.ObtenValorCombo(cbSeleccionarBDP)
        Dim firstDate As Date = dtFechaInicio.Value
        Dim lastDate As Date = dtFechaFin.Value
        Dim maxReclamoDate As Date = dtFechaMaximaReclamo.Value

        'Validamos que se cumplan las condiciones mínimas para guardar el período
        'Se cumplen estas reglas:
        '1. La fecha final es posterior a la inicial
        '2. La fecha de reclamo es mayor o igual a la fecha final
        '3. El ID del BDP debe ser válido
        If lastDate <= firstDate Then
            MsgBox("La fecha de fin del período debe ser posterior a su fecha de inicio", MsgBoxStyle.Exclamation, "Consulta de períodos")
            Exit Sub
        ElseIf maxReclamoDate < lastDate Then
            MsgBox("La fecha máxima de reclamo período debe ser posterior a su fecha de fin", MsgBoxStyle.Exclamation, "Consulta de períodos")
            Exit Sub
        ElseIf idBdp.Equals("-01") Then
            MsgBox("Es necesario que seleccione un registro de BDP", MsgBoxStyle.Exclamation, "Consulta de períodos")
            Exit Sub
        End If
        ' An empty or whitespace id means a new period.
        If String.IsNullOrWhiteSpace(_idPeriodo) Then ' periodo nuevo
            exitoGuardado = _periodo.GuardaNuevoPeriodo(idBdp, firstDate, lastDate, maxReclamoDate, _
                                                                  NetVariables.Glb_Usuario, NetVariables.Glb_Id_Empresa)
        Else ' actualizar periodo
            exitoGuardado = _periodo.GuardaCambioPeriodo(_idPeriodo, idBdp, firstDate, lastDate, maxReclamoDate, _
                                       NetVariables.Glb_Usuario, NetVariables.Glb_Id_Empresa)
        End If
        ' Listeners are told only on success. On failure the form stays open with no message.
        If exitoGuardado Then
            RaiseEvent ModificacionTerminada(Me)
        End If
    End Sub

#End Region
End Class
