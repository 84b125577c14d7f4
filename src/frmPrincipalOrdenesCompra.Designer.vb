<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipalOrdenesCompra
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.tabPrincipal = New System.Windows.Forms.TabControl()
        Me.tabIndice = New System.Windows.Forms.TabPage()
        Me.tabDetalle = New System.Windows.Forms.TabPage()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnVerDetalle = New System.Windows.Forms.Button()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnConfirmar = New System.Windows.Forms.Button()
        Me.tlpCapturaBD.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 6
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpCapturaBD.Controls.Add(Me.tabPrincipal, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.btnSalir, 0, 1)
        Me.tlpCapturaBD.Controls.Add(Me.btnBuscar, 1, 1)
        Me.tlpCapturaBD.Controls.Add(Me.btnVerDetalle, 2, 1)
        Me.tlpCapturaBD.Controls.Add(Me.btnRegresar, 3, 1)
        Me.tlpCapturaBD.Controls.Add(Me.btnGuardar, 4, 1)
        Me.tlpCapturaBD.Controls.Add(Me.btnConfirmar, 5, 1)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
        Me.tlpCapturaBD.Name = "tlpCapturaBD"
        Me.tlpCapturaBD.RowCount = 2
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tlpCapturaBD.Size = New System.Drawing.Size(1200, 760)
        Me.tlpCapturaBD.TabIndex = 0
        '
        'tabPrincipal
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.tabPrincipal, 6)
        Me.tabPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPrincipal.Name = "tabPrincipal"
        Me.tabPrincipal.Controls.Add(Me.tabIndice)
        Me.tabPrincipal.Controls.Add(Me.tabDetalle)
        Me.tabPrincipal.TabIndex = 1
        '
        'tabIndice
        '
        Me.tabIndice.Name = "tabIndice"
        Me.tabIndice.Text = "Índice"
        Me.tabIndice.TabIndex = 2
        '
        'tabDetalle
        '
        Me.tabDetalle.Name = "tabDetalle"
        Me.tabDetalle.Text = "Detalle"
        Me.tabDetalle.TabIndex = 3
        '
        'btnSalir
        '
        Me.btnSalir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Text = "&Salir"
        Me.btnSalir.TabIndex = 4
        '
        'btnBuscar
        '
        Me.btnBuscar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.TabIndex = 5
        '
        'btnVerDetalle
        '
        Me.btnVerDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVerDetalle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerDetalle.Name = "btnVerDetalle"
        Me.btnVerDetalle.Text = "&Ver detalle"
        Me.btnVerDetalle.TabIndex = 6
        '
        'btnRegresar
        '
        Me.btnRegresar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Text = "&Índice"
        Me.btnRegresar.TabIndex = 7
        '
        'btnGuardar
        '
        Me.btnGuardar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TabIndex = 8
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConfirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Text = "&Confirmar orden de compra"
        Me.btnConfirmar.TabIndex = 9
        '
        'frmPrincipalOrdenesCompra
        '
        Me.ClientSize = New System.Drawing.Size(1200, 760)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Name = "frmPrincipalOrdenesCompra"
        Me.Text = "Órdenes de compra"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tabPrincipal As System.Windows.Forms.TabControl
    Friend WithEvents tabIndice As System.Windows.Forms.TabPage
    Friend WithEvents tabDetalle As System.Windows.Forms.TabPage
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnVerDetalle As System.Windows.Forms.Button
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
End Class
