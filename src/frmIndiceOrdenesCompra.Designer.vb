<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIndiceOrdenesCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIndiceOrdenesCompra))
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvListadoOrdenesCompra = New System.Windows.Forms.DataGridView()
        Me.DgvIdOrdenCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvIdBdp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvObservaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvIdCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvNombreCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvIdSolicita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvRenglones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBtnActualizar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DgvCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBtnFotosProd = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DgvBtnFacturas = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DgvMontoBdp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxBeneficiarioCliente = New System.Windows.Forms.CheckBox()
        Me.cbxBeneficiarioOtro = New System.Windows.Forms.CheckBox()
        Me.txtIdCliente = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.txtDescripcionCliente = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtFechaInicioBusqueda = New System.Windows.Forms.DateTimePicker()
        Me.dtFechaFinBusqueda = New System.Windows.Forms.DateTimePicker()
        Me.cbSucursal = New System.Windows.Forms.ComboBox()
        Me.cbRegion = New System.Windows.Forms.ComboBox()
        Me.cbProveedor = New System.Windows.Forms.ComboBox()
        Me.cbCategoria = New System.Windows.Forms.ComboBox()
        Me.cbZona = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbVendedor = New System.Windows.Forms.ComboBox()
        Me.tlpPrincipal.SuspendLayout()
        CType(Me.dgvListadoOrdenesCompra, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlpPrincipal.Controls.Add(Me.dgvListadoOrdenesCompra, 0, 0)
        Me.tlpPrincipal.Controls.Add(Me.Label1, 1, 15)
        Me.tlpPrincipal.Controls.Add(Me.Label2, 7, 15)
        Me.tlpPrincipal.Controls.Add(Me.Label3, 1, 16)
        Me.tlpPrincipal.Controls.Add(Me.Label4, 7, 16)
        Me.tlpPrincipal.Controls.Add(Me.Label5, 1, 17)
        Me.tlpPrincipal.Controls.Add(Me.cbxBeneficiarioCliente, 1, 18)
        Me.tlpPrincipal.Controls.Add(Me.cbxBeneficiarioOtro, 6, 18)
        Me.tlpPrincipal.Controls.Add(Me.txtIdCliente, 3, 19)
        Me.tlpPrincipal.Controls.Add(Me.Label6, 1, 19)
        Me.tlpPrincipal.Controls.Add(Me.btnBuscarCliente, 5, 19)
        Me.tlpPrincipal.Controls.Add(Me.txtDescripcionCliente, 6, 19)
        Me.tlpPrincipal.Controls.Add(Me.Label7, 14, 15)
        Me.tlpPrincipal.Controls.Add(Me.Label8, 14, 17)
        Me.tlpPrincipal.Controls.Add(Me.dtFechaInicioBusqueda, 14, 16)
        Me.tlpPrincipal.Controls.Add(Me.dtFechaFinBusqueda, 14, 18)
        Me.tlpPrincipal.Controls.Add(Me.cbSucursal, 3, 15)
        Me.tlpPrincipal.Controls.Add(Me.cbRegion, 3, 16)
        Me.tlpPrincipal.Controls.Add(Me.cbProveedor, 3, 17)
        Me.tlpPrincipal.Controls.Add(Me.cbCategoria, 9, 15)
        Me.tlpPrincipal.Controls.Add(Me.cbZona, 9, 16)
        Me.tlpPrincipal.Controls.Add(Me.Label9, 7, 17)
        Me.tlpPrincipal.Controls.Add(Me.cbVendedor, 9, 17)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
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
        Me.tlpPrincipal.Size = New System.Drawing.Size(800, 450)
        Me.tlpPrincipal.TabIndex = 2
        '
        'dgvListadoOrdenesCompra
        '
        Me.dgvListadoOrdenesCompra.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvListadoOrdenesCompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListadoOrdenesCompra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvIdOrdenCompra, Me.DgvIdBdp, Me.DgvObservaciones, Me.DgvIdCategoria, Me.DgvNombreCategoria, Me.DgvIdSolicita, Me.DgvSucursal, Me.DgvRenglones, Me.DgvBtnActualizar, Me.DgvCosto, Me.DgvBtnFotosProd, Me.DgvBtnFacturas, Me.DgvMontoBdp})
        Me.tlpPrincipal.SetColumnSpan(Me.dgvListadoOrdenesCompra, 20)
        Me.dgvListadoOrdenesCompra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvListadoOrdenesCompra.Location = New System.Drawing.Point(3, 3)
        Me.dgvListadoOrdenesCompra.Name = "dgvListadoOrdenesCompra"
        Me.dgvListadoOrdenesCompra.RowHeadersVisible = False
        Me.dgvListadoOrdenesCompra.RowHeadersWidth = 62
        Me.tlpPrincipal.SetRowSpan(Me.dgvListadoOrdenesCompra, 15)
        Me.dgvListadoOrdenesCompra.Size = New System.Drawing.Size(794, 324)
        Me.dgvListadoOrdenesCompra.TabIndex = 1
        '
        'DgvIdOrdenCompra
        '
        Me.DgvIdOrdenCompra.HeaderText = "Id"
        Me.DgvIdOrdenCompra.MinimumWidth = 8
        Me.DgvIdOrdenCompra.Name = "DgvIdOrdenCompra"
        Me.DgvIdOrdenCompra.ReadOnly = True
        '
        'DgvIdBdp
        '
        Me.DgvIdBdp.HeaderText = "IdBdp"
        Me.DgvIdBdp.MinimumWidth = 8
        Me.DgvIdBdp.Name = "DgvIdBdp"
        Me.DgvIdBdp.ReadOnly = True
        Me.DgvIdBdp.Visible = False
        '
        'DgvObservaciones
        '
        Me.DgvObservaciones.HeaderText = "Descripcion"
        Me.DgvObservaciones.MinimumWidth = 8
        Me.DgvObservaciones.Name = "DgvObservaciones"
        Me.DgvObservaciones.ReadOnly = True
        '
        'DgvIdCategoria
        '
        Me.DgvIdCategoria.HeaderText = "IdCategoria"
        Me.DgvIdCategoria.MinimumWidth = 8
        Me.DgvIdCategoria.Name = "DgvIdCategoria"
        Me.DgvIdCategoria.ReadOnly = True
        '
        'DgvNombreCategoria
        '
        Me.DgvNombreCategoria.HeaderText = "Categoria"
        Me.DgvNombreCategoria.MinimumWidth = 8
        Me.DgvNombreCategoria.Name = "DgvNombreCategoria"
        Me.DgvNombreCategoria.ReadOnly = True
        '
        'DgvIdSolicita
        '
        Me.DgvIdSolicita.HeaderText = "Solicita"
        Me.DgvIdSolicita.MinimumWidth = 8
        Me.DgvIdSolicita.Name = "DgvIdSolicita"
        Me.DgvIdSolicita.ReadOnly = True
        '
        'DgvSucursal
        '
        Me.DgvSucursal.HeaderText = "Sucursal"
        Me.DgvSucursal.MinimumWidth = 8
        Me.DgvSucursal.Name = "DgvSucursal"
        Me.DgvSucursal.ReadOnly = True
        '
        'DgvRenglones
        '
        Me.DgvRenglones.HeaderText = "Ren"
        Me.DgvRenglones.MinimumWidth = 8
        Me.DgvRenglones.Name = "DgvRenglones"
        Me.DgvRenglones.ReadOnly = True
        '
        'DgvBtnActualizar
        '
        Me.DgvBtnActualizar.HeaderText = "Actualizar"
        Me.DgvBtnActualizar.MinimumWidth = 8
        Me.DgvBtnActualizar.Name = "DgvBtnActualizar"
        Me.DgvBtnActualizar.ReadOnly = True
        Me.DgvBtnActualizar.Text = "Actualizar"
        Me.DgvBtnActualizar.ToolTipText = "Actualizar"
        Me.DgvBtnActualizar.UseColumnTextForButtonValue = True
        '
        'DgvCosto
        '
        Me.DgvCosto.HeaderText = "Costo"
        Me.DgvCosto.MinimumWidth = 8
        Me.DgvCosto.Name = "DgvCosto"
        Me.DgvCosto.ReadOnly = True
        Me.DgvCosto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCosto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DgvCosto.ToolTipText = "Costo"
        '
        'DgvBtnFotosProd
        '
        Me.DgvBtnFotosProd.HeaderText = "Evidencia"
        Me.DgvBtnFotosProd.MinimumWidth = 8
        Me.DgvBtnFotosProd.Name = "DgvBtnFotosProd"
        Me.DgvBtnFotosProd.ReadOnly = True
        Me.DgvBtnFotosProd.Text = "Evidencia"
        Me.DgvBtnFotosProd.ToolTipText = "Fotografía de los productos"
        Me.DgvBtnFotosProd.UseColumnTextForButtonValue = True
        '
        'DgvBtnFacturas
        '
        Me.DgvBtnFacturas.HeaderText = "Facturas"
        Me.DgvBtnFacturas.MinimumWidth = 8
        Me.DgvBtnFacturas.Name = "DgvBtnFacturas"
        Me.DgvBtnFacturas.ReadOnly = True
        Me.DgvBtnFacturas.Text = "Facturas"
        Me.DgvBtnFacturas.ToolTipText = "Captura de facturas de la compra"
        Me.DgvBtnFacturas.UseColumnTextForButtonValue = True
        Me.DgvBtnFacturas.Visible = False
        '
        'DgvMontoBdp
        '
        Me.DgvMontoBdp.HeaderText = "MontoBdp"
        Me.DgvMontoBdp.MinimumWidth = 8
        Me.DgvMontoBdp.Name = "DgvMontoBdp"
        Me.DgvMontoBdp.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(43, 330)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Sucursal:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(283, 330)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 22)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Categoría:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(43, 352)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 22)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Región:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label4, 2)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(283, 352)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 22)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Zona:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label5, 2)
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(43, 374)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 22)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Proveedor:"
        '
        'cbxBeneficiarioCliente
        '
        Me.cbxBeneficiarioCliente.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.cbxBeneficiarioCliente, 4)
        Me.cbxBeneficiarioCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxBeneficiarioCliente.Location = New System.Drawing.Point(43, 399)
        Me.cbxBeneficiarioCliente.Name = "cbxBeneficiarioCliente"
        Me.cbxBeneficiarioCliente.Size = New System.Drawing.Size(154, 16)
        Me.cbxBeneficiarioCliente.TabIndex = 7
        Me.cbxBeneficiarioCliente.Text = "Es beneficiario cliente"
        Me.cbxBeneficiarioCliente.UseVisualStyleBackColor = True
        '
        'cbxBeneficiarioOtro
        '
        Me.cbxBeneficiarioOtro.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.cbxBeneficiarioOtro, 4)
        Me.cbxBeneficiarioOtro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxBeneficiarioOtro.Location = New System.Drawing.Point(243, 399)
        Me.cbxBeneficiarioOtro.Name = "cbxBeneficiarioOtro"
        Me.cbxBeneficiarioOtro.Size = New System.Drawing.Size(154, 16)
        Me.cbxBeneficiarioOtro.TabIndex = 8
        Me.cbxBeneficiarioOtro.Text = "Es beneficiario otro"
        Me.cbxBeneficiarioOtro.UseVisualStyleBackColor = True
        '
        'txtIdCliente
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtIdCliente, 2)
        Me.txtIdCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIdCliente.Location = New System.Drawing.Point(123, 421)
        Me.txtIdCliente.Name = "txtIdCliente"
        Me.txtIdCliente.Size = New System.Drawing.Size(74, 20)
        Me.txtIdCliente.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label6, 2)
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(43, 418)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 32)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Cliente:"
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarCliente.Image = CType(resources.GetObject("btnBuscarCliente.Image"), System.Drawing.Image)
        Me.btnBuscarCliente.Location = New System.Drawing.Point(203, 421)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Text = "..."
        Me.btnBuscarCliente.Size = New System.Drawing.Size(34, 23)
        Me.btnBuscarCliente.TabIndex = 11
        Me.btnBuscarCliente.UseVisualStyleBackColor = True
        '
        'txtDescripcionCliente
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtDescripcionCliente, 8)
        Me.txtDescripcionCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcionCliente.Location = New System.Drawing.Point(243, 421)
        Me.txtDescripcionCliente.Name = "txtDescripcionCliente"
        Me.txtDescripcionCliente.Size = New System.Drawing.Size(314, 20)
        Me.txtDescripcionCliente.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label7, 5)
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(563, 330)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(194, 22)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Fecha inicio búsqueda:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label8, 5)
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(563, 374)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(194, 22)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Fecha fin búsqueda:"
        '
        'dtFechaInicioBusqueda
        '
        Me.tlpPrincipal.SetColumnSpan(Me.dtFechaInicioBusqueda, 4)
        Me.dtFechaInicioBusqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtFechaInicioBusqueda.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaInicioBusqueda.Location = New System.Drawing.Point(563, 355)
        Me.dtFechaInicioBusqueda.Name = "dtFechaInicioBusqueda"
        Me.dtFechaInicioBusqueda.Size = New System.Drawing.Size(154, 20)
        Me.dtFechaInicioBusqueda.TabIndex = 15
        '
        'dtFechaFinBusqueda
        '
        Me.tlpPrincipal.SetColumnSpan(Me.dtFechaFinBusqueda, 4)
        Me.dtFechaFinBusqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtFechaFinBusqueda.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaFinBusqueda.Location = New System.Drawing.Point(563, 399)
        Me.dtFechaFinBusqueda.Name = "dtFechaFinBusqueda"
        Me.dtFechaFinBusqueda.Size = New System.Drawing.Size(154, 20)
        Me.dtFechaFinBusqueda.TabIndex = 16
        '
        'cbSucursal
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbSucursal, 4)
        Me.cbSucursal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSucursal.FormattingEnabled = True
        Me.cbSucursal.Location = New System.Drawing.Point(123, 333)
        Me.cbSucursal.Name = "cbSucursal"
        Me.cbSucursal.Size = New System.Drawing.Size(154, 21)
        Me.cbSucursal.TabIndex = 17
        '
        'cbRegion
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbRegion, 4)
        Me.cbRegion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRegion.FormattingEnabled = True
        Me.cbRegion.Location = New System.Drawing.Point(123, 355)
        Me.cbRegion.Name = "cbRegion"
        Me.cbRegion.Size = New System.Drawing.Size(154, 21)
        Me.cbRegion.TabIndex = 18
        '
        'cbProveedor
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbProveedor, 4)
        Me.cbProveedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbProveedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbProveedor.FormattingEnabled = True
        Me.cbProveedor.Location = New System.Drawing.Point(123, 377)
        Me.cbProveedor.Name = "cbProveedor"
        Me.cbProveedor.Size = New System.Drawing.Size(154, 21)
        Me.cbProveedor.TabIndex = 19
        '
        'cbCategoria
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbCategoria, 4)
        Me.cbCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategoria.FormattingEnabled = True
        Me.cbCategoria.Location = New System.Drawing.Point(363, 333)
        Me.cbCategoria.Name = "cbCategoria"
        Me.cbCategoria.Size = New System.Drawing.Size(154, 21)
        Me.cbCategoria.TabIndex = 20
        '
        'cbZona
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbZona, 4)
        Me.cbZona.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbZona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbZona.FormattingEnabled = True
        Me.cbZona.Location = New System.Drawing.Point(363, 355)
        Me.cbZona.Name = "cbZona"
        Me.cbZona.Size = New System.Drawing.Size(154, 21)
        Me.cbZona.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label9, 2)
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(283, 374)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 22)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Vendedor:"
        '
        'cbVendedor
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbVendedor, 4)
        Me.cbVendedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbVendedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbVendedor.FormattingEnabled = True
        Me.cbVendedor.Location = New System.Drawing.Point(363, 377)
        Me.cbVendedor.Name = "cbVendedor"
        Me.cbVendedor.Size = New System.Drawing.Size(154, 21)
        Me.cbVendedor.TabIndex = 23
        '
        'frmIndiceOrdenesCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.tlpPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmIndiceOrdenesCompra"
        Me.Text = "frmIndiceOrdenesCompra"
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        CType(Me.dgvListadoOrdenesCompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents dgvListadoOrdenesCompra As DataGridView
    Friend WithEvents DgvIdOrdenCompra As DataGridViewTextBoxColumn
    Friend WithEvents DgvIdBdp As DataGridViewTextBoxColumn
    Friend WithEvents DgvObservaciones As DataGridViewTextBoxColumn
    Friend WithEvents DgvIdCategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvNombreCategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvIdSolicita As DataGridViewTextBoxColumn
    Friend WithEvents DgvSucursal As DataGridViewTextBoxColumn
    Friend WithEvents DgvRenglones As DataGridViewTextBoxColumn
    Friend WithEvents DgvBtnActualizar As DataGridViewButtonColumn
    Friend WithEvents DgvCosto As DataGridViewTextBoxColumn
    Friend WithEvents DgvBtnFotosProd As DataGridViewButtonColumn
    Friend WithEvents DgvBtnFacturas As DataGridViewButtonColumn
    Friend WithEvents DgvMontoBdp As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cbxBeneficiarioCliente As CheckBox
    Friend WithEvents cbxBeneficiarioOtro As CheckBox
    Friend WithEvents txtIdCliente As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents btnBuscarCliente As Button
    Friend WithEvents txtDescripcionCliente As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents dtFechaInicioBusqueda As DateTimePicker
    Friend WithEvents dtFechaFinBusqueda As DateTimePicker
    Friend WithEvents cbSucursal As ComboBox
    Friend WithEvents cbRegion As ComboBox
    Friend WithEvents cbProveedor As ComboBox
    Friend WithEvents cbCategoria As ComboBox
    Friend WithEvents cbZona As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cbVendedor As ComboBox
End Class
