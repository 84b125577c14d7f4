<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuPrincipal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.flpMenu = New System.Windows.Forms.FlowLayoutPanel
        Me.btnAbcBdp = New System.Windows.Forms.Button
        Me.btnCuentasContables = New System.Windows.Forms.Button
        Me.btnPresupuesto = New System.Windows.Forms.Button
        Me.btnSolicitudes = New System.Windows.Forms.Button
        Me.btnCotizaciones = New System.Windows.Forms.Button
        Me.btnOrdenesCompra = New System.Windows.Forms.Button
        Me.btnReclamos = New System.Windows.Forms.Button
        Me.btnProyeccionVentas = New System.Windows.Forms.Button
        Me.btnRevisionProyecciones = New System.Windows.Forms.Button
        Me.btnTipoRelacionClientes = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.flpMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'flpMenu
        '
        Me.flpMenu.Controls.Add(Me.btnAbcBdp)
        Me.flpMenu.Controls.Add(Me.btnCuentasContables)
        Me.flpMenu.Controls.Add(Me.btnPresupuesto)
        Me.flpMenu.Controls.Add(Me.btnSolicitudes)
        Me.flpMenu.Controls.Add(Me.btnCotizaciones)
        Me.flpMenu.Controls.Add(Me.btnOrdenesCompra)
        Me.flpMenu.Controls.Add(Me.btnReclamos)
        Me.flpMenu.Controls.Add(Me.btnProyeccionVentas)
        Me.flpMenu.Controls.Add(Me.btnRevisionProyecciones)
        Me.flpMenu.Controls.Add(Me.btnTipoRelacionClientes)
        Me.flpMenu.Controls.Add(Me.btnSalir)
        Me.flpMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpMenu.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpMenu.Name = "flpMenu"
        Me.flpMenu.Padding = New System.Windows.Forms.Padding(10)
        '
        'btnAbcBdp
        '
        Me.btnAbcBdp.Name = "btnAbcBdp"
        Me.btnAbcBdp.Size = New System.Drawing.Size(260, 30)
        Me.btnAbcBdp.Text = "&BDP - Información general"
        '
        'btnCuentasContables
        '
        Me.btnCuentasContables.Name = "btnCuentasContables"
        Me.btnCuentasContables.Size = New System.Drawing.Size(260, 30)
        Me.btnCuentasContables.Text = "Asignación de &cuentas contables"
        '
        'btnPresupuesto
        '
        Me.btnPresupuesto.Name = "btnPresupuesto"
        Me.btnPresupuesto.Size = New System.Drawing.Size(260, 30)
        Me.btnPresupuesto.Text = "&Presupuesto"
        '
        'btnSolicitudes
        '
        Me.btnSolicitudes.Name = "btnSolicitudes"
        Me.btnSolicitudes.Size = New System.Drawing.Size(260, 30)
        Me.btnSolicitudes.Text = "&Solicitudes de compra"
        '
        'btnCotizaciones
        '
        Me.btnCotizaciones.Name = "btnCotizaciones"
        Me.btnCotizaciones.Size = New System.Drawing.Size(260, 30)
        Me.btnCotizaciones.Text = "C&otizaciones"
        '
        'btnOrdenesCompra
        '
        Me.btnOrdenesCompra.Name = "btnOrdenesCompra"
        Me.btnOrdenesCompra.Size = New System.Drawing.Size(260, 30)
        Me.btnOrdenesCompra.Text = "&Órdenes de compra"
        '
        'btnReclamos
        '
        Me.btnReclamos.Name = "btnReclamos"
        Me.btnReclamos.Size = New System.Drawing.Size(260, 30)
        Me.btnReclamos.Text = "BDP - &Reclamos"
        '
        'btnProyeccionVentas
        '
        Me.btnProyeccionVentas.Name = "btnProyeccionVentas"
        Me.btnProyeccionVentas.Size = New System.Drawing.Size(260, 30)
        Me.btnProyeccionVentas.Text = "Proyección de &ventas"
        '
        'btnRevisionProyecciones
        '
        Me.btnRevisionProyecciones.Name = "btnRevisionProyecciones"
        Me.btnRevisionProyecciones.Size = New System.Drawing.Size(260, 30)
        Me.btnRevisionProyecciones.Text = "Revisión de pro&yecciones"
        '
        'btnTipoRelacionClientes
        '
        Me.btnTipoRelacionClientes.Name = "btnTipoRelacionClientes"
        Me.btnTipoRelacionClientes.Size = New System.Drawing.Size(260, 30)
        Me.btnTipoRelacionClientes.Text = "Tipo de relación de c&lientes"
        '
        'btnSalir
        '
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(260, 30)
        Me.btnSalir.Text = "&Salir"
        '
        'frmMenuPrincipal
        '
        Me.ClientSize = New System.Drawing.Size(290, 470)
        Me.Controls.Add(Me.flpMenu)
        Me.Name = "frmMenuPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dorraRio - Menú principal"
        Me.flpMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents flpMenu As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnAbcBdp As System.Windows.Forms.Button
    Friend WithEvents btnCuentasContables As System.Windows.Forms.Button
    Friend WithEvents btnPresupuesto As System.Windows.Forms.Button
    Friend WithEvents btnSolicitudes As System.Windows.Forms.Button
    Friend WithEvents btnCotizaciones As System.Windows.Forms.Button
    Friend WithEvents btnOrdenesCompra As System.Windows.Forms.Button
    Friend WithEvents btnReclamos As System.Windows.Forms.Button
    Friend WithEvents btnProyeccionVentas As System.Windows.Forms.Button
    Friend WithEvents btnRevisionProyecciones As System.Windows.Forms.Button
    Friend WithEvents btnTipoRelacionClientes As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
End Class
