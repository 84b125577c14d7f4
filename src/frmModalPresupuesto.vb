''' <summary>
''' Edits the budget amount of one region, category or subcategory of the budget screen.
''' </summary>
Public Class frmModalPresupuesto
    ''' <summary>
    ''' The caller supplies this controller, and the form uses it only to save. The form never
    ''' creates a controller of its own.
    ''' </summary>
    Private _presupuesto As PresupuestoController
    Private _item As Presupuesto
    Private _utils As New UtilsBdp

    ''' <summary>
    ''' Raised only with True, and only after GuardaMonto returns without an exception. A failed
    ''' save, or closing the form any other way, raises nothing, so listeners should not wait for a
    ''' False.
    ''' </summary>
    Public Event ModificacionTerminada(opExitosa As Boolean)

    Public Sub New(ByVal presupuesto As PresupuestoController, ByVal item As Presupuesto)
        InitializeComponent()
        _presupuesto = presupuesto
        _item = item
    End Sub

    Private Sub frmModalPresupuesto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no item, the form opens read-only. The new amount and the save button are both
        ' disabled, so GuardaMonto never receives Nothing.
        If _item Is Nothing Then
            btnGuardarPresupuesto.Enabled = False
            txtNuevoMonto.Enabled = False
            Exit Sub
        End If
        txtRegion.Text = _item.NombreRegion
        txtCategoria.Text = _item.NombreCategoria
        txtSubcategoria.Text = _item.NombreSubcategoria
        txtMontoActual.Text = _item.Monto.ToString("N2")
        txtMontoDisponible.Text = _item.MontoDisponible.ToString("N2")
        ' The editable amount uses "0.00", with no group separators, so Decimal.TryParse can read
        ' it back. The read-only boxes use N2. For example, 1234.5 shows as 1,234.50 but is edited
        ' as 1234.50.
        txtNuevoMonto.Text = _item.Monto.ToString("0.00")
    End Sub

    Private Sub btnGuardarPresupuesto_Click(sender As Object, e As EventArgs) Handles btnGuardarPresupuesto.Click
        Dim monto As Decimal
        ' Zero is accepted. Negative or unparsable text shows the message and keeps the form open.
        If Not Decimal.TryParse(_utils.ObtenValorTextbox(txtNuevoMonto), monto) OrElse monto < 0 Then
            MsgBox("El monto debe ser un número mayor o igual a cero", MsgBoxStyle.Exclamation, "Error (Modificar presupuesto)")
            Exit Sub
        End If
        Try
            _presupuesto.GuardaMonto(_item, monto, Glb_Usuario)
        Catch ex As Exception
            ' On any exception from the save, the form stays open with the typed amount, so the
            ' user can retry.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Modificar presupuesto)")
            Exit Sub
        End Try
        RaiseEvent ModificacionTerminada(True)
        Me.Close()
    End Sub
End Class
