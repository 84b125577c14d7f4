<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSolicitudCapturaROI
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
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtConceptoGasto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtArticulo = New System.Windows.Forms.TextBox()
        Me.btnBuscarArticulo = New System.Windows.Forms.Button()
        Me.txtDescripcionArticulo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrecioVenta = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVolumenEstimado = New System.Windows.Forms.TextBox()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.dgvArticulos = New System.Windows.Forms.DataGridView()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.tlpCapturaBD.SuspendLayout()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 4
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpCapturaBD.Controls.Add(Me.lblTitulo, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 0, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtConceptoGasto, 1, 1)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 0, 2)
        Me.tlpCapturaBD.Controls.Add(Me.txtNombre, 1, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label3, 2, 2)
        Me.tlpCapturaBD.Controls.Add(Me.txtDescripcion, 3, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label4, 0, 3)
        Me.tlpCapturaBD.Controls.Add(Me.txtArticulo, 1, 3)
        Me.tlpCapturaBD.Controls.Add(Me.btnBuscarArticulo, 2, 3)
        Me.tlpCapturaBD.Controls.Add(Me.txtDescripcionArticulo, 3, 3)
        Me.tlpCapturaBD.Controls.Add(Me.Label5, 0, 4)
        Me.tlpCapturaBD.Controls.Add(Me.txtPrecioVenta, 1, 4)
        Me.tlpCapturaBD.Controls.Add(Me.Label6, 2, 4)
        Me.tlpCapturaBD.Controls.Add(Me.txtVolumenEstimado, 3, 4)
        Me.tlpCapturaBD.Controls.Add(Me.btnAgregar, 0, 5)
        Me.tlpCapturaBD.Controls.Add(Me.btnEliminar, 1, 5)
        Me.tlpCapturaBD.Controls.Add(Me.btnGuardar, 3, 5)
        Me.tlpCapturaBD.Controls.Add(Me.dgvArticulos, 0, 6)
        Me.tlpCapturaBD.Controls.Add(Me.btnCerrar, 3, 7)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
        Me.tlpCapturaBD.Name = "tlpCapturaBD"
        Me.tlpCapturaBD.RowCount = 8
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.Size = New System.Drawing.Size(760, 520)
        Me.tlpCapturaBD.TabIndex = 0
        '
        'lblTitulo
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.lblTitulo, 4)
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Justificación ROI del artículo"
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblTitulo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Concepto de gasto:"
        Me.Label1.TabIndex = 2
        '
        'txtConceptoGasto
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtConceptoGasto, 3)
        Me.txtConceptoGasto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtConceptoGasto.Name = "txtConceptoGasto"
        Me.txtConceptoGasto.ReadOnly = True
        Me.txtConceptoGasto.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Subcategoría:"
        Me.Label2.TabIndex = 4
        '
        'txtNombre
        '
        Me.txtNombre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.ReadOnly = True
        Me.txtNombre.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Descripción:"
        Me.Label3.TabIndex = 6
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.ReadOnly = True
        Me.txtDescripcion.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Artículo:"
        Me.Label4.TabIndex = 8
        '
        'txtArticulo
        '
        Me.txtArticulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.TabIndex = 9
        '
        'btnBuscarArticulo
        '
        Me.btnBuscarArticulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBuscarArticulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarArticulo.Name = "btnBuscarArticulo"
        Me.btnBuscarArticulo.Text = "&Buscar artículo"
        Me.btnBuscarArticulo.TabIndex = 10
        '
        'txtDescripcionArticulo
        '
        Me.txtDescripcionArticulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcionArticulo.Name = "txtDescripcionArticulo"
        Me.txtDescripcionArticulo.ReadOnly = True
        Me.txtDescripcionArticulo.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Precio de venta:"
        Me.Label5.TabIndex = 12
        '
        'txtPrecioVenta
        '
        Me.txtPrecioVenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrecioVenta.Name = "txtPrecioVenta"
        Me.txtPrecioVenta.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Volumen estimado de venta:"
        Me.Label6.TabIndex = 14
        '
        'txtVolumenEstimado
        '
        Me.txtVolumenEstimado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVolumenEstimado.Name = "txtVolumenEstimado"
        Me.txtVolumenEstimado.TabIndex = 15
        '
        'btnAgregar
        '
        Me.btnAgregar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Text = "&Agregar artículo"
        Me.btnAgregar.TabIndex = 16
        '
        'btnEliminar
        '
        Me.btnEliminar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Text = "&Eliminar artículo"
        Me.btnEliminar.TabIndex = 17
        '
        'btnGuardar
        '
        Me.btnGuardar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Text = "&Guardar justificación"
        Me.btnGuardar.TabIndex = 18
        '
        'dgvArticulos
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.dgvArticulos, 4)
        Me.dgvArticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.AllowUserToAddRows = False
        Me.dgvArticulos.ReadOnly = True
        Me.dgvArticulos.MultiSelect = False
        Me.dgvArticulos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArticulos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvArticulos.TabIndex = 19
        '
        'btnCerrar
        '
        Me.btnCerrar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Text = "&Cerrar"
        Me.btnCerrar.TabIndex = 20
        '
        'frmSolicitudCapturaROI
        '
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Name = "frmSolicitudCapturaROI"
        Me.Text = "Justificación ROI"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtConceptoGasto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscarArticulo As System.Windows.Forms.Button
    Friend WithEvents txtDescripcionArticulo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPrecioVenta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVolumenEstimado As System.Windows.Forms.TextBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents dgvArticulos As System.Windows.Forms.DataGridView
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
