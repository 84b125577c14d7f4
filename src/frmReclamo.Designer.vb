<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReclamo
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReclamo))
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnMarcarTodas = New System.Windows.Forms.Button()
        Me.dgvOrdenesCompra = New System.Windows.Forms.DataGridView()
        Me.DgvSeleccionada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvIdOrdenCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvFacturaCapturada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvSolicita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvIdCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvNombreCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvObservaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCostoTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvMontoBdp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvIdProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvNombreProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnGenerarPowerPoint = New System.Windows.Forms.Button()
        Me.btnValidar = New System.Windows.Forms.Button()
        Me.cbAnio = New System.Windows.Forms.ComboBox()
        Me.cbPeriodo = New System.Windows.Forms.ComboBox()
        Me.tlpPrincipal.SuspendLayout()
        CType(Me.dgvOrdenesCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.ColumnCount = 20
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.Controls.Add(Me.Label1, 1, 0)
        Me.tlpPrincipal.Controls.Add(Me.Label2, 1, 2)
        Me.tlpPrincipal.Controls.Add(Me.Label3, 6, 2)
        Me.tlpPrincipal.Controls.Add(Me.btnConsultar, 13, 2)
        Me.tlpPrincipal.Controls.Add(Me.btnMarcarTodas, 1, 3)
        Me.tlpPrincipal.Controls.Add(Me.dgvOrdenesCompra, 1, 5)
        Me.tlpPrincipal.Controls.Add(Me.btnSalir, 1, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnGenerarPowerPoint, 16, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnValidar, 13, 17)
        Me.tlpPrincipal.Controls.Add(Me.cbAnio, 2, 2)
        Me.tlpPrincipal.Controls.Add(Me.cbPeriodo, 8, 2)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 20
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(1200, 692)
        Me.tlpPrincipal.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label1, 10)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(64, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.tlpPrincipal.SetRowSpan(Me.Label1, 2)
        Me.Label1.Size = New System.Drawing.Size(592, 68)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "BDP - Reclamos:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(64, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 34)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Año:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(364, 68)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 34)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Período:"
        '
        'btnConsultar
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnConsultar, 2)
        Me.btnConsultar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConsultar.Location = New System.Drawing.Point(784, 73)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.tlpPrincipal.SetRowSpan(Me.btnConsultar, 2)
        Me.btnConsultar.Size = New System.Drawing.Size(112, 58)
        Me.btnConsultar.TabIndex = 3
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnMarcarTodas
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnMarcarTodas, 3)
        Me.btnMarcarTodas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMarcarTodas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarcarTodas.Image = CType(resources.GetObject("btnMarcarTodas.Image"), System.Drawing.Image)
        Me.btnMarcarTodas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcarTodas.Location = New System.Drawing.Point(64, 107)
        Me.btnMarcarTodas.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMarcarTodas.Name = "btnMarcarTodas"
        Me.tlpPrincipal.SetRowSpan(Me.btnMarcarTodas, 2)
        Me.btnMarcarTodas.Size = New System.Drawing.Size(172, 58)
        Me.btnMarcarTodas.TabIndex = 4
        Me.btnMarcarTodas.Text = "&Marcar todas"
        Me.btnMarcarTodas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMarcarTodas.UseVisualStyleBackColor = True
        '
        'dgvOrdenesCompra
        '
        Me.dgvOrdenesCompra.AllowUserToAddRows = False
        Me.dgvOrdenesCompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOrdenesCompra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvSeleccionada, Me.DgvIdOrdenCompra, Me.DgvFacturaCapturada, Me.DgvSolicita, Me.DgvIdCategoria, Me.DgvNombreCategoria, Me.DgvObservaciones, Me.DgvSucursal, Me.DgvCosto, Me.DgvCostoTotal, Me.DgvMontoBdp, Me.DgvIdProveedor, Me.DgvNombreProveedor})
        Me.tlpPrincipal.SetColumnSpan(Me.dgvOrdenesCompra, 18)
        Me.dgvOrdenesCompra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOrdenesCompra.Location = New System.Drawing.Point(64, 175)
        Me.dgvOrdenesCompra.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvOrdenesCompra.Name = "dgvOrdenesCompra"
        Me.dgvOrdenesCompra.RowHeadersVisible = False
        Me.dgvOrdenesCompra.RowHeadersWidth = 62
        Me.tlpPrincipal.SetRowSpan(Me.dgvOrdenesCompra, 11)
        Me.dgvOrdenesCompra.Size = New System.Drawing.Size(1072, 364)
        Me.dgvOrdenesCompra.TabIndex = 5
        '
        'DgvSeleccionada
        '
        Me.DgvSeleccionada.HeaderText = "Sel"
        Me.DgvSeleccionada.MinimumWidth = 8
        Me.DgvSeleccionada.Name = "DgvSeleccionada"
        Me.DgvSeleccionada.Width = 150
        '
        'DgvIdOrdenCompra
        '
        Me.DgvIdOrdenCompra.HeaderText = "IdOrdenCompra"
        Me.DgvIdOrdenCompra.MinimumWidth = 8
        Me.DgvIdOrdenCompra.Name = "DgvIdOrdenCompra"
        Me.DgvIdOrdenCompra.ReadOnly = True
        Me.DgvIdOrdenCompra.Width = 150
        '
        'DgvFacturaCapturada
        '
        Me.DgvFacturaCapturada.HeaderText = "Fact."
        Me.DgvFacturaCapturada.MinimumWidth = 8
        Me.DgvFacturaCapturada.Name = "DgvFacturaCapturada"
        Me.DgvFacturaCapturada.ReadOnly = True
        Me.DgvFacturaCapturada.Width = 150
        '
        'DgvSolicita
        '
        Me.DgvSolicita.HeaderText = "Solicito"
        Me.DgvSolicita.MinimumWidth = 8
        Me.DgvSolicita.Name = "DgvSolicita"
        Me.DgvSolicita.ReadOnly = True
        Me.DgvSolicita.Width = 150
        '
        'DgvIdCategoria
        '
        Me.DgvIdCategoria.HeaderText = "IdCategoria"
        Me.DgvIdCategoria.MinimumWidth = 8
        Me.DgvIdCategoria.Name = "DgvIdCategoria"
        Me.DgvIdCategoria.ReadOnly = True
        Me.DgvIdCategoria.Visible = False
        Me.DgvIdCategoria.Width = 150
        '
        'DgvNombreCategoria
        '
        Me.DgvNombreCategoria.HeaderText = "Categoria"
        Me.DgvNombreCategoria.MinimumWidth = 8
        Me.DgvNombreCategoria.Name = "DgvNombreCategoria"
        Me.DgvNombreCategoria.ReadOnly = True
        Me.DgvNombreCategoria.Width = 150
        '
        'DgvObservaciones
        '
        Me.DgvObservaciones.HeaderText = "Observaciones"
        Me.DgvObservaciones.MinimumWidth = 8
        Me.DgvObservaciones.Name = "DgvObservaciones"
        Me.DgvObservaciones.ReadOnly = True
        Me.DgvObservaciones.Width = 150
        '
        'DgvSucursal
        '
        Me.DgvSucursal.HeaderText = "Sucursal"
        Me.DgvSucursal.MinimumWidth = 8
        Me.DgvSucursal.Name = "DgvSucursal"
        Me.DgvSucursal.ReadOnly = True
        Me.DgvSucursal.Width = 150
        '
        'DgvCosto
        '
        Me.DgvCosto.HeaderText = "Costo"
        Me.DgvCosto.MinimumWidth = 8
        Me.DgvCosto.Name = "DgvCosto"
        Me.DgvCosto.ReadOnly = True
        Me.DgvCosto.Width = 150
        '
        'DgvCostoTotal
        '
        Me.DgvCostoTotal.HeaderText = "CostoTotal"
        Me.DgvCostoTotal.MinimumWidth = 8
        Me.DgvCostoTotal.Name = "DgvCostoTotal"
        Me.DgvCostoTotal.ReadOnly = True
        Me.DgvCostoTotal.Width = 150
        '
        'DgvMontoBdp
        '
        Me.DgvMontoBdp.HeaderText = "MontoBdp"
        Me.DgvMontoBdp.MinimumWidth = 8
        Me.DgvMontoBdp.Name = "DgvMontoBdp"
        Me.DgvMontoBdp.ReadOnly = True
        Me.DgvMontoBdp.Width = 150
        '
        'DgvIdProveedor
        '
        Me.DgvIdProveedor.HeaderText = "IdProveedor"
        Me.DgvIdProveedor.MinimumWidth = 8
        Me.DgvIdProveedor.Name = "DgvIdProveedor"
        Me.DgvIdProveedor.ReadOnly = True
        Me.DgvIdProveedor.Visible = False
        Me.DgvIdProveedor.Width = 150
        '
        'DgvNombreProveedor
        '
        Me.DgvNombreProveedor.HeaderText = "Proveedor"
        Me.DgvNombreProveedor.MinimumWidth = 8
        Me.DgvNombreProveedor.Name = "DgvNombreProveedor"
        Me.DgvNombreProveedor.ReadOnly = True
        Me.DgvNombreProveedor.Width = 150
        '
        'btnSalir
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnSalir, 2)
        Me.btnSalir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(64, 583)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSalir.Name = "btnSalir"
        Me.tlpPrincipal.SetRowSpan(Me.btnSalir, 2)
        Me.btnSalir.Size = New System.Drawing.Size(112, 58)
        Me.btnSalir.TabIndex = 6
        Me.btnSalir.Text = "&Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnGenerarPowerPoint
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnGenerarPowerPoint, 3)
        Me.btnGenerarPowerPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGenerarPowerPoint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerarPowerPoint.Image = CType(resources.GetObject("btnGenerarPowerPoint.Image"), System.Drawing.Image)
        Me.btnGenerarPowerPoint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGenerarPowerPoint.Location = New System.Drawing.Point(964, 583)
        Me.btnGenerarPowerPoint.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGenerarPowerPoint.Name = "btnGenerarPowerPoint"
        Me.tlpPrincipal.SetRowSpan(Me.btnGenerarPowerPoint, 2)
        Me.btnGenerarPowerPoint.Size = New System.Drawing.Size(172, 58)
        Me.btnGenerarPowerPoint.TabIndex = 7
        Me.btnGenerarPowerPoint.Text = "&Generar pptx"
        Me.btnGenerarPowerPoint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGenerarPowerPoint.UseVisualStyleBackColor = True
        '
        'btnValidar
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnValidar, 2)
        Me.btnValidar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnValidar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidar.Image = CType(resources.GetObject("btnValidar.Image"), System.Drawing.Image)
        Me.btnValidar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnValidar.Location = New System.Drawing.Point(784, 583)
        Me.btnValidar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnValidar.Name = "btnValidar"
        Me.tlpPrincipal.SetRowSpan(Me.btnValidar, 2)
        Me.btnValidar.Size = New System.Drawing.Size(112, 58)
        Me.btnValidar.TabIndex = 8
        Me.btnValidar.Text = "&Validar"
        Me.btnValidar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnValidar.UseVisualStyleBackColor = True
        '
        'cbAnio
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbAnio, 3)
        Me.cbAnio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbAnio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAnio.FormattingEnabled = True
        Me.cbAnio.Location = New System.Drawing.Point(124, 73)
        Me.cbAnio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbAnio.Name = "cbAnio"
        Me.cbAnio.Size = New System.Drawing.Size(172, 28)
        Me.cbAnio.TabIndex = 9
        '
        'cbPeriodo
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbPeriodo, 4)
        Me.cbPeriodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPeriodo.FormattingEnabled = True
        Me.cbPeriodo.Location = New System.Drawing.Point(484, 73)
        Me.cbPeriodo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbPeriodo.Name = "cbPeriodo"
        Me.cbPeriodo.Size = New System.Drawing.Size(232, 28)
        Me.cbPeriodo.TabIndex = 10
        '
        'frmReclamo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 692)
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmReclamo"
        Me.Text = "frmReclamo"
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        CType(Me.dgvOrdenesCompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnConsultar As Button
    Friend WithEvents btnMarcarTodas As Button
    Friend WithEvents dgvOrdenesCompra As DataGridView
    Friend WithEvents btnSalir As Button
    Friend WithEvents btnGenerarPowerPoint As Button
    Friend WithEvents btnValidar As Button
    Friend WithEvents cbAnio As ComboBox
    Friend WithEvents cbPeriodo As ComboBox
    Friend WithEvents DgvSeleccionada As DataGridViewCheckBoxColumn
    Friend WithEvents DgvIdOrdenCompra As DataGridViewTextBoxColumn
    Friend WithEvents DgvFacturaCapturada As DataGridViewCheckBoxColumn
    Friend WithEvents DgvSolicita As DataGridViewTextBoxColumn
    Friend WithEvents DgvIdCategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvNombreCategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvObservaciones As DataGridViewTextBoxColumn
    Friend WithEvents DgvSucursal As DataGridViewTextBoxColumn
    Friend WithEvents DgvCosto As DataGridViewTextBoxColumn
    Friend WithEvents DgvCostoTotal As DataGridViewTextBoxColumn
    Friend WithEvents DgvMontoBdp As DataGridViewTextBoxColumn
    Friend WithEvents DgvIdProveedor As DataGridViewTextBoxColumn
    Friend WithEvents DgvNombreProveedor As DataGridViewTextBoxColumn
End Class
