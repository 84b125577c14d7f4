<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIndiceCotizaciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIndiceCotizaciones))
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbxPersonalizado = New System.Windows.Forms.CheckBox()
        Me.cbxCliente = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtIdCliente = New System.Windows.Forms.TextBox()
        Me.btnBuscarCliente = New System.Windows.Forms.Button()
        Me.txtRfcCliente = New System.Windows.Forms.TextBox()
        Me.cbCategoria = New System.Windows.Forms.ComboBox()
        Me.cbSubcategoria = New System.Windows.Forms.ComboBox()
        Me.cbRegion = New System.Windows.Forms.ComboBox()
        Me.cbZona = New System.Windows.Forms.ComboBox()
        Me.txtIdVendedor = New System.Windows.Forms.TextBox()
        Me.txtIdProveedor = New System.Windows.Forms.TextBox()
        Me.btnBuscarVendedor = New System.Windows.Forms.Button()
        Me.btnBUscarProveedor = New System.Windows.Forms.Button()
        Me.txtDescripcionVendedor = New System.Windows.Forms.TextBox()
        Me.txtDescripcionProveedor = New System.Windows.Forms.TextBox()
        Me.dgvCotizacionesIndice = New System.Windows.Forms.DataGridView()
        Me.DgvIdSolicitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvIdBdp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvFolioCotizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvVendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvIdEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvZona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvRegion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlpPrincipal.SuspendLayout()
        CType(Me.dgvCotizacionesIndice, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlpPrincipal.Controls.Add(Me.Label1, 1, 15)
        Me.tlpPrincipal.Controls.Add(Me.Label2, 7, 15)
        Me.tlpPrincipal.Controls.Add(Me.Label3, 1, 16)
        Me.tlpPrincipal.Controls.Add(Me.Label4, 7, 16)
        Me.tlpPrincipal.Controls.Add(Me.Label5, 1, 17)
        Me.tlpPrincipal.Controls.Add(Me.Label6, 1, 18)
        Me.tlpPrincipal.Controls.Add(Me.cbxPersonalizado, 14, 15)
        Me.tlpPrincipal.Controls.Add(Me.cbxCliente, 14, 16)
        Me.tlpPrincipal.Controls.Add(Me.Label7, 14, 17)
        Me.tlpPrincipal.Controls.Add(Me.txtIdCliente, 16, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnBuscarCliente, 18, 17)
        Me.tlpPrincipal.Controls.Add(Me.txtRfcCliente, 14, 18)
        Me.tlpPrincipal.Controls.Add(Me.cbCategoria, 3, 15)
        Me.tlpPrincipal.Controls.Add(Me.cbSubcategoria, 9, 15)
        Me.tlpPrincipal.Controls.Add(Me.cbRegion, 3, 16)
        Me.tlpPrincipal.Controls.Add(Me.cbZona, 9, 16)
        Me.tlpPrincipal.Controls.Add(Me.txtIdVendedor, 3, 17)
        Me.tlpPrincipal.Controls.Add(Me.txtIdProveedor, 3, 18)
        Me.tlpPrincipal.Controls.Add(Me.btnBuscarVendedor, 5, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnBUscarProveedor, 5, 18)
        Me.tlpPrincipal.Controls.Add(Me.txtDescripcionVendedor, 6, 17)
        Me.tlpPrincipal.Controls.Add(Me.txtDescripcionProveedor, 6, 18)
        Me.tlpPrincipal.Controls.Add(Me.dgvCotizacionesIndice, 0, 0)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(43, 330)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Categoría:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(283, 330)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Subcategoria:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(43, 352)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 22)
        Me.Label3.TabIndex = 2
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
        Me.Label4.TabIndex = 3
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
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Vendedor:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label6, 2)
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(43, 396)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 22)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Proveedor:"
        '
        'cbxPersonalizado
        '
        Me.cbxPersonalizado.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.cbxPersonalizado, 5)
        Me.cbxPersonalizado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxPersonalizado.Location = New System.Drawing.Point(563, 333)
        Me.cbxPersonalizado.Name = "cbxPersonalizado"
        Me.cbxPersonalizado.Size = New System.Drawing.Size(194, 16)
        Me.cbxPersonalizado.TabIndex = 6
        Me.cbxPersonalizado.Text = "Beneficiarios personalizados"
        Me.cbxPersonalizado.UseVisualStyleBackColor = True
        '
        'cbxCliente
        '
        Me.cbxCliente.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.cbxCliente, 5)
        Me.cbxCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxCliente.Location = New System.Drawing.Point(563, 355)
        Me.cbxCliente.Name = "cbxCliente"
        Me.cbxCliente.Size = New System.Drawing.Size(194, 16)
        Me.cbxCliente.TabIndex = 7
        Me.cbxCliente.Text = "Beneficiarios cliente"
        Me.cbxCliente.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label7, 2)
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(563, 374)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 22)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Cliente:"
        '
        'txtIdCliente
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtIdCliente, 2)
        Me.txtIdCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIdCliente.Location = New System.Drawing.Point(643, 377)
        Me.txtIdCliente.Name = "txtIdCliente"
        Me.txtIdCliente.Size = New System.Drawing.Size(74, 20)
        Me.txtIdCliente.TabIndex = 9
        '
        'btnBuscarCliente
        '
        Me.btnBuscarCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarCliente.Image = CType(resources.GetObject("btnBuscarCliente.Image"), System.Drawing.Image)
        Me.btnBuscarCliente.Location = New System.Drawing.Point(723, 377)
        Me.btnBuscarCliente.Name = "btnBuscarCliente"
        Me.btnBuscarCliente.Text = "..."
        Me.btnBuscarCliente.Size = New System.Drawing.Size(34, 16)
        Me.btnBuscarCliente.TabIndex = 10
        Me.btnBuscarCliente.UseVisualStyleBackColor = True
        '
        'txtRfcCliente
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtRfcCliente, 5)
        Me.txtRfcCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRfcCliente.Location = New System.Drawing.Point(563, 399)
        Me.txtRfcCliente.Name = "txtRfcCliente"
        Me.txtRfcCliente.Size = New System.Drawing.Size(194, 20)
        Me.txtRfcCliente.TabIndex = 11
        '
        'cbCategoria
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbCategoria, 4)
        Me.cbCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategoria.FormattingEnabled = True
        Me.cbCategoria.Location = New System.Drawing.Point(123, 333)
        Me.cbCategoria.Name = "cbCategoria"
        Me.cbCategoria.Size = New System.Drawing.Size(154, 21)
        Me.cbCategoria.TabIndex = 12
        '
        'cbSubcategoria
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbSubcategoria, 4)
        Me.cbSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSubcategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubcategoria.FormattingEnabled = True
        Me.cbSubcategoria.Location = New System.Drawing.Point(363, 333)
        Me.cbSubcategoria.Name = "cbSubcategoria"
        Me.cbSubcategoria.Size = New System.Drawing.Size(154, 21)
        Me.cbSubcategoria.TabIndex = 13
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
        Me.cbRegion.TabIndex = 14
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
        Me.cbZona.TabIndex = 15
        '
        'txtIdVendedor
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtIdVendedor, 2)
        Me.txtIdVendedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIdVendedor.Location = New System.Drawing.Point(123, 377)
        Me.txtIdVendedor.Name = "txtIdVendedor"
        Me.txtIdVendedor.Size = New System.Drawing.Size(74, 20)
        Me.txtIdVendedor.TabIndex = 16
        '
        'txtIdProveedor
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtIdProveedor, 2)
        Me.txtIdProveedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIdProveedor.Location = New System.Drawing.Point(123, 399)
        Me.txtIdProveedor.Name = "txtIdProveedor"
        Me.txtIdProveedor.Size = New System.Drawing.Size(74, 20)
        Me.txtIdProveedor.TabIndex = 17
        '
        'btnBuscarVendedor
        '
        Me.btnBuscarVendedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarVendedor.Image = CType(resources.GetObject("btnBuscarVendedor.Image"), System.Drawing.Image)
        Me.btnBuscarVendedor.Location = New System.Drawing.Point(203, 377)
        Me.btnBuscarVendedor.Name = "btnBuscarVendedor"
        Me.btnBuscarVendedor.Text = "..."
        Me.btnBuscarVendedor.Size = New System.Drawing.Size(34, 16)
        Me.btnBuscarVendedor.TabIndex = 18
        Me.btnBuscarVendedor.UseVisualStyleBackColor = True
        '
        'btnBUscarProveedor
        '
        Me.btnBUscarProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBUscarProveedor.Image = CType(resources.GetObject("btnBUscarProveedor.Image"), System.Drawing.Image)
        Me.btnBUscarProveedor.Location = New System.Drawing.Point(203, 399)
        Me.btnBUscarProveedor.Name = "btnBUscarProveedor"
        Me.btnBUscarProveedor.Text = "..."
        Me.btnBUscarProveedor.Size = New System.Drawing.Size(34, 16)
        Me.btnBUscarProveedor.TabIndex = 19
        Me.btnBUscarProveedor.UseVisualStyleBackColor = True
        '
        'txtDescripcionVendedor
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtDescripcionVendedor, 6)
        Me.txtDescripcionVendedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcionVendedor.Location = New System.Drawing.Point(243, 377)
        Me.txtDescripcionVendedor.Name = "txtDescripcionVendedor"
        Me.txtDescripcionVendedor.Size = New System.Drawing.Size(234, 20)
        Me.txtDescripcionVendedor.TabIndex = 20
        '
        'txtDescripcionProveedor
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtDescripcionProveedor, 6)
        Me.txtDescripcionProveedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcionProveedor.Location = New System.Drawing.Point(243, 399)
        Me.txtDescripcionProveedor.Name = "txtDescripcionProveedor"
        Me.txtDescripcionProveedor.Size = New System.Drawing.Size(234, 20)
        Me.txtDescripcionProveedor.TabIndex = 21
        '
        'dgvCotizacionesIndice
        '
        Me.dgvCotizacionesIndice.AllowUserToAddRows = False
        Me.dgvCotizacionesIndice.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCotizacionesIndice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCotizacionesIndice.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvIdSolicitud, Me.DgvIdBdp, Me.DgvUsuario, Me.DgvProveedor, Me.DgvFolioCotizacion, Me.DgvDescripcion, Me.DgvVendedor, Me.DgvIdEstatus, Me.DgvEstatus, Me.DgvZona, Me.DgvRegion})
        Me.tlpPrincipal.SetColumnSpan(Me.dgvCotizacionesIndice, 20)
        Me.dgvCotizacionesIndice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCotizacionesIndice.Location = New System.Drawing.Point(3, 3)
        Me.dgvCotizacionesIndice.Name = "dgvCotizacionesIndice"
        Me.dgvCotizacionesIndice.RowHeadersVisible = False
        Me.tlpPrincipal.SetRowSpan(Me.dgvCotizacionesIndice, 15)
        Me.dgvCotizacionesIndice.Size = New System.Drawing.Size(794, 324)
        Me.dgvCotizacionesIndice.TabIndex = 22
        '
        'DgvIdSolicitud
        '
        Me.DgvIdSolicitud.HeaderText = "IdSolicitud"
        Me.DgvIdSolicitud.Name = "DgvIdSolicitud"
        Me.DgvIdSolicitud.ReadOnly = True
        '
        'DgvIdBdp
        '
        Me.DgvIdBdp.HeaderText = "IdBdp"
        Me.DgvIdBdp.Name = "DgvIdBdp"
        Me.DgvIdBdp.ReadOnly = True
        Me.DgvIdBdp.Visible = False
        '
        'DgvUsuario
        '
        Me.DgvUsuario.HeaderText = "Usuario"
        Me.DgvUsuario.Name = "DgvUsuario"
        Me.DgvUsuario.ReadOnly = True
        '
        'DgvProveedor
        '
        Me.DgvProveedor.HeaderText = "Proveedor"
        Me.DgvProveedor.Name = "DgvProveedor"
        Me.DgvProveedor.ReadOnly = True
        '
        'DgvFolioCotizacion
        '
        Me.DgvFolioCotizacion.HeaderText = "# Cot"
        Me.DgvFolioCotizacion.Name = "DgvFolioCotizacion"
        Me.DgvFolioCotizacion.ReadOnly = True
        Me.DgvFolioCotizacion.Visible = False
        '
        'DgvDescripcion
        '
        Me.DgvDescripcion.HeaderText = "Descripcion"
        Me.DgvDescripcion.Name = "DgvDescripcion"
        Me.DgvDescripcion.ReadOnly = True
        '
        'DgvVendedor
        '
        Me.DgvVendedor.HeaderText = "Vendedor"
        Me.DgvVendedor.Name = "DgvVendedor"
        Me.DgvVendedor.ReadOnly = True
        '
        'DgvIdEstatus
        '
        Me.DgvIdEstatus.HeaderText = "IdEstatus"
        Me.DgvIdEstatus.Name = "DgvIdEstatus"
        Me.DgvIdEstatus.ReadOnly = True
        Me.DgvIdEstatus.Visible = False
        '
        'DgvEstatus
        '
        Me.DgvEstatus.HeaderText = "Estatus"
        Me.DgvEstatus.Name = "DgvEstatus"
        Me.DgvEstatus.ReadOnly = True
        '
        'DgvZona
        '
        Me.DgvZona.HeaderText = "Zona"
        Me.DgvZona.Name = "DgvZona"
        Me.DgvZona.ReadOnly = True
        '
        'DgvRegion
        '
        Me.DgvRegion.HeaderText = "Region"
        Me.DgvRegion.Name = "DgvRegion"
        Me.DgvRegion.ReadOnly = True
        '
        'frmIndiceCotizaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.tlpPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmIndiceCotizaciones"
        Me.Text = "frmIndiceCotizaciones"
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        CType(Me.dgvCotizacionesIndice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents cbxPersonalizado As CheckBox
    Friend WithEvents cbxCliente As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtIdCliente As TextBox
    Friend WithEvents btnBuscarCliente As Button
    Friend WithEvents txtRfcCliente As TextBox
    Friend WithEvents cbCategoria As ComboBox
    Friend WithEvents cbSubcategoria As ComboBox
    Friend WithEvents cbRegion As ComboBox
    Friend WithEvents cbZona As ComboBox
    Friend WithEvents txtIdVendedor As TextBox
    Friend WithEvents txtIdProveedor As TextBox
    Friend WithEvents btnBuscarVendedor As Button
    Friend WithEvents btnBUscarProveedor As Button
    Friend WithEvents txtDescripcionVendedor As TextBox
    Friend WithEvents txtDescripcionProveedor As TextBox
    Friend WithEvents dgvCotizacionesIndice As DataGridView
    Friend WithEvents DgvIdSolicitud As DataGridViewTextBoxColumn
    Friend WithEvents DgvIdBdp As DataGridViewTextBoxColumn
    Friend WithEvents DgvUsuario As DataGridViewTextBoxColumn
    Friend WithEvents DgvProveedor As DataGridViewTextBoxColumn
    Friend WithEvents DgvFolioCotizacion As DataGridViewTextBoxColumn
    Friend WithEvents DgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents DgvVendedor As DataGridViewTextBoxColumn
    Friend WithEvents DgvIdEstatus As DataGridViewTextBoxColumn
    Friend WithEvents DgvEstatus As DataGridViewTextBoxColumn
    Friend WithEvents DgvZona As DataGridViewTextBoxColumn
    Friend WithEvents DgvRegion As DataGridViewTextBoxColumn
End Class
