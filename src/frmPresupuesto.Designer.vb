<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPresupuesto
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnGuardarPresupuesto = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dgvPresupuesto = New System.Windows.Forms.DataGridView()
        Me.dgvIdRegion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvPresupuestoNombreRegion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvIdSubcategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSubcategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMontoDisponible = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMontoCongelado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMontoSinAsignar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEditar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DgvPresupuestoEsRegion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvPresupuestoEsCategoria = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvPresupuestoEsSubcategoria = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cbSeleccionBDP = New System.Windows.Forms.ComboBox()
        Me.cbRegiones = New System.Windows.Forms.ComboBox()
        Me.txtMontoRecibidoBDP = New System.Windows.Forms.TextBox()
        Me.txtMontoAsignadoBDP = New System.Windows.Forms.TextBox()
        Me.txtMontoDisponibleBDP = New System.Windows.Forms.TextBox()
        Me.txtMontoCongeladoBDP = New System.Windows.Forms.TextBox()
        Me.txtMontoRegion = New System.Windows.Forms.TextBox()
        Me.txtMontoDisponibleRegion = New System.Windows.Forms.TextBox()
        Me.txtMontoCongeladoRegion = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMontoSinAsignar = New System.Windows.Forms.TextBox()
        Me.txtMontoAsignadoRegion = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbSeleccioneBdpResumen = New System.Windows.Forms.ComboBox()
        Me.btnResumenCategoriaCuentaContable = New System.Windows.Forms.Button()
        Me.btnResumenPresupuesto = New System.Windows.Forms.Button()
        Me.btnAbrirBdp = New System.Windows.Forms.Button()
        Me.dgvInfoResumen = New System.Windows.Forms.DataGridView()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tlpCapturaBD.SuspendLayout()
        CType(Me.dgvPresupuesto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvInfoResumen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1284, 702)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tlpCapturaBD)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Size = New System.Drawing.Size(1276, 669)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Presupuesto"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 10
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 3, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label3, 6, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label4, 0, 1)
        Me.tlpCapturaBD.Controls.Add(Me.Label5, 6, 1)
        Me.tlpCapturaBD.Controls.Add(Me.Label6, 0, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label7, 3, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label8, 6, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label9, 0, 3)
        Me.tlpCapturaBD.Controls.Add(Me.btnGuardarPresupuesto, 8, 4)
        Me.tlpCapturaBD.Controls.Add(Me.Label10, 0, 4)
        Me.tlpCapturaBD.Controls.Add(Me.dgvPresupuesto, 0, 5)
        Me.tlpCapturaBD.Controls.Add(Me.cbSeleccionBDP, 1, 0)
        Me.tlpCapturaBD.Controls.Add(Me.cbRegiones, 1, 2)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoRecibidoBDP, 4, 0)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoAsignadoBDP, 1, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoDisponibleBDP, 7, 0)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoCongeladoBDP, 7, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoRegion, 4, 2)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoDisponibleRegion, 7, 2)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoCongeladoRegion, 1, 3)
        Me.tlpCapturaBD.Controls.Add(Me.Label11, 3, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoSinAsignar, 4, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoAsignadoRegion, 4, 3)
        Me.tlpCapturaBD.Controls.Add(Me.Label12, 3, 3)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(4, 5)
        Me.tlpCapturaBD.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tlpCapturaBD.Name = "tlpCapturaBD"
        Me.tlpCapturaBD.RowCount = 10
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCapturaBD.Size = New System.Drawing.Size(1268, 659)
        Me.tlpCapturaBD.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 65)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "BDP:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(381, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 65)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Monto recibido:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(759, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 65)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Monto disponible:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 65)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Monto asignado:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(759, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 65)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Monto congelado:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 22)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Region"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label7.Location = New System.Drawing.Point(381, 175)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Monto:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(759, 155)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 40)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Monto disponible:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(3, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 40)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Monto congelado:"
        '
        'btnGuardarPresupuesto
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnGuardarPresupuesto, 2)
        Me.btnGuardarPresupuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardarPresupuesto.Location = New System.Drawing.Point(1011, 263)
        Me.btnGuardarPresupuesto.Name = "btnGuardarPresupuesto"
        Me.btnGuardarPresupuesto.Size = New System.Drawing.Size(254, 59)
        Me.btnGuardarPresupuesto.TabIndex = 9
        Me.btnGuardarPresupuesto.Text = "&Guardar cambios"
        Me.btnGuardarPresupuesto.UseVisualStyleBackColor = True
        Me.btnGuardarPresupuesto.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label10, 3)
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 260)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(372, 65)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Asignaciones región seleccionada:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'dgvPresupuesto
        '
        Me.dgvPresupuesto.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPresupuesto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPresupuesto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvIdRegion, Me.DgvPresupuestoNombreRegion, Me.dgvIdCategoria, Me.dgvCategoria, Me.dgvIdSubcategoria, Me.dgvSubcategoria, Me.dgvMonto, Me.dgvMontoDisponible, Me.dgvMontoCongelado, Me.dgvMontoSinAsignar, Me.dgvEditar, Me.DgvPresupuestoEsRegion, Me.DgvPresupuestoEsCategoria, Me.DgvPresupuestoEsSubcategoria})
        Me.tlpCapturaBD.SetColumnSpan(Me.dgvPresupuesto, 10)
        Me.dgvPresupuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPresupuesto.Location = New System.Drawing.Point(3, 328)
        Me.dgvPresupuesto.Name = "dgvPresupuesto"
        Me.dgvPresupuesto.RowHeadersVisible = False
        Me.dgvPresupuesto.RowHeadersWidth = 62
        Me.tlpCapturaBD.SetRowSpan(Me.dgvPresupuesto, 5)
        Me.dgvPresupuesto.RowTemplate.Height = 28
        Me.dgvPresupuesto.Size = New System.Drawing.Size(1262, 328)
        Me.dgvPresupuesto.TabIndex = 11
        '
        'dgvIdRegion
        '
        Me.dgvIdRegion.HeaderText = "IdRegion"
        Me.dgvIdRegion.MinimumWidth = 8
        Me.dgvIdRegion.Name = "dgvIdRegion"
        Me.dgvIdRegion.ReadOnly = True
        '
        'DgvPresupuestoNombreRegion
        '
        Me.DgvPresupuestoNombreRegion.HeaderText = "Region"
        Me.DgvPresupuestoNombreRegion.MinimumWidth = 8
        Me.DgvPresupuestoNombreRegion.Name = "DgvPresupuestoNombreRegion"
        Me.DgvPresupuestoNombreRegion.ReadOnly = True
        '
        'dgvIdCategoria
        '
        Me.dgvIdCategoria.HeaderText = "IdCategoria"
        Me.dgvIdCategoria.MinimumWidth = 8
        Me.dgvIdCategoria.Name = "dgvIdCategoria"
        Me.dgvIdCategoria.ReadOnly = True
        '
        'dgvCategoria
        '
        Me.dgvCategoria.HeaderText = "Categoria"
        Me.dgvCategoria.MinimumWidth = 8
        Me.dgvCategoria.Name = "dgvCategoria"
        Me.dgvCategoria.ReadOnly = True
        '
        'dgvIdSubcategoria
        '
        Me.dgvIdSubcategoria.HeaderText = "IdSubcategoria"
        Me.dgvIdSubcategoria.MinimumWidth = 8
        Me.dgvIdSubcategoria.Name = "dgvIdSubcategoria"
        Me.dgvIdSubcategoria.ReadOnly = True
        '
        'dgvSubcategoria
        '
        Me.dgvSubcategoria.HeaderText = "Subcategoria"
        Me.dgvSubcategoria.MinimumWidth = 8
        Me.dgvSubcategoria.Name = "dgvSubcategoria"
        Me.dgvSubcategoria.ReadOnly = True
        '
        'dgvMonto
        '
        Me.dgvMonto.HeaderText = "Monto"
        Me.dgvMonto.MinimumWidth = 8
        Me.dgvMonto.Name = "dgvMonto"
        Me.dgvMonto.ReadOnly = True
        '
        'dgvMontoDisponible
        '
        Me.dgvMontoDisponible.HeaderText = "Disponible"
        Me.dgvMontoDisponible.MinimumWidth = 8
        Me.dgvMontoDisponible.Name = "dgvMontoDisponible"
        Me.dgvMontoDisponible.ReadOnly = True
        '
        'dgvMontoCongelado
        '
        Me.dgvMontoCongelado.HeaderText = "Congelado"
        Me.dgvMontoCongelado.MinimumWidth = 8
        Me.dgvMontoCongelado.Name = "dgvMontoCongelado"
        Me.dgvMontoCongelado.ReadOnly = True
        '
        'dgvMontoSinAsignar
        '
        Me.dgvMontoSinAsignar.HeaderText = "Asignado a hijos"
        Me.dgvMontoSinAsignar.MinimumWidth = 8
        Me.dgvMontoSinAsignar.Name = "dgvMontoSinAsignar"
        Me.dgvMontoSinAsignar.ReadOnly = True
        '
        'dgvEditar
        '
        Me.dgvEditar.HeaderText = "Editar"
        Me.dgvEditar.MinimumWidth = 8
        Me.dgvEditar.Name = "dgvEditar"
        Me.dgvEditar.Text = "Editar"
        Me.dgvEditar.ToolTipText = "Modificar presupuesto de este objeto"
        Me.dgvEditar.UseColumnTextForButtonValue = True
        '
        'DgvPresupuestoEsRegion
        '
        Me.DgvPresupuestoEsRegion.HeaderText = "EsRegion"
        Me.DgvPresupuestoEsRegion.MinimumWidth = 8
        Me.DgvPresupuestoEsRegion.Name = "DgvPresupuestoEsRegion"
        Me.DgvPresupuestoEsRegion.ReadOnly = True
        Me.DgvPresupuestoEsRegion.Visible = False
        '
        'DgvPresupuestoEsCategoria
        '
        Me.DgvPresupuestoEsCategoria.HeaderText = "EsCategoria"
        Me.DgvPresupuestoEsCategoria.MinimumWidth = 8
        Me.DgvPresupuestoEsCategoria.Name = "DgvPresupuestoEsCategoria"
        Me.DgvPresupuestoEsCategoria.ReadOnly = True
        Me.DgvPresupuestoEsCategoria.Visible = False
        '
        'DgvPresupuestoEsSubcategoria
        '
        Me.DgvPresupuestoEsSubcategoria.HeaderText = "EsSubcategoria"
        Me.DgvPresupuestoEsSubcategoria.MinimumWidth = 8
        Me.DgvPresupuestoEsSubcategoria.Name = "DgvPresupuestoEsSubcategoria"
        Me.DgvPresupuestoEsSubcategoria.ReadOnly = True
        Me.DgvPresupuestoEsSubcategoria.Visible = False
        '
        'cbSeleccionBDP
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbSeleccionBDP, 2)
        Me.cbSeleccionBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSeleccionBDP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSeleccionBDP.FormattingEnabled = True
        Me.cbSeleccionBDP.Location = New System.Drawing.Point(130, 5)
        Me.cbSeleccionBDP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbSeleccionBDP.Name = "cbSeleccionBDP"
        Me.cbSeleccionBDP.Size = New System.Drawing.Size(244, 28)
        Me.cbSeleccionBDP.TabIndex = 12
        '
        'cbRegiones
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbRegiones, 2)
        Me.cbRegiones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cbRegiones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRegiones.FormattingEnabled = True
        Me.cbRegiones.Location = New System.Drawing.Point(130, 162)
        Me.cbRegiones.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbRegiones.Name = "cbRegiones"
        Me.cbRegiones.Size = New System.Drawing.Size(244, 28)
        Me.cbRegiones.TabIndex = 13
        '
        'txtMontoRecibidoBDP
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoRecibidoBDP, 2)
        Me.txtMontoRecibidoBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMontoRecibidoBDP.Location = New System.Drawing.Point(508, 5)
        Me.txtMontoRecibidoBDP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoRecibidoBDP.Name = "txtMontoRecibidoBDP"
        Me.txtMontoRecibidoBDP.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoRecibidoBDP.TabIndex = 14
        '
        'txtMontoAsignadoBDP
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoAsignadoBDP, 2)
        Me.txtMontoAsignadoBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMontoAsignadoBDP.Location = New System.Drawing.Point(130, 70)
        Me.txtMontoAsignadoBDP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoAsignadoBDP.Name = "txtMontoAsignadoBDP"
        Me.txtMontoAsignadoBDP.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoAsignadoBDP.TabIndex = 15
        '
        'txtMontoDisponibleBDP
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoDisponibleBDP, 2)
        Me.txtMontoDisponibleBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMontoDisponibleBDP.Location = New System.Drawing.Point(886, 5)
        Me.txtMontoDisponibleBDP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoDisponibleBDP.Name = "txtMontoDisponibleBDP"
        Me.txtMontoDisponibleBDP.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoDisponibleBDP.TabIndex = 16
        '
        'txtMontoCongeladoBDP
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoCongeladoBDP, 2)
        Me.txtMontoCongeladoBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMontoCongeladoBDP.Location = New System.Drawing.Point(886, 70)
        Me.txtMontoCongeladoBDP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoCongeladoBDP.Name = "txtMontoCongeladoBDP"
        Me.txtMontoCongeladoBDP.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoCongeladoBDP.TabIndex = 17
        '
        'txtMontoRegion
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoRegion, 2)
        Me.txtMontoRegion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtMontoRegion.Location = New System.Drawing.Point(508, 164)
        Me.txtMontoRegion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoRegion.Name = "txtMontoRegion"
        Me.txtMontoRegion.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoRegion.TabIndex = 18
        '
        'txtMontoDisponibleRegion
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoDisponibleRegion, 2)
        Me.txtMontoDisponibleRegion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtMontoDisponibleRegion.Location = New System.Drawing.Point(886, 164)
        Me.txtMontoDisponibleRegion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoDisponibleRegion.Name = "txtMontoDisponibleRegion"
        Me.txtMontoDisponibleRegion.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoDisponibleRegion.TabIndex = 19
        '
        'txtMontoCongeladoRegion
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoCongeladoRegion, 2)
        Me.txtMontoCongeladoRegion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtMontoCongeladoRegion.Location = New System.Drawing.Point(130, 229)
        Me.txtMontoCongeladoRegion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoCongeladoRegion.Name = "txtMontoCongeladoRegion"
        Me.txtMontoCongeladoRegion.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoCongeladoRegion.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(382, 65)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 40)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Monto sin asignar:"
        '
        'txtMontoSinAsignar
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoSinAsignar, 2)
        Me.txtMontoSinAsignar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMontoSinAsignar.Location = New System.Drawing.Point(508, 70)
        Me.txtMontoSinAsignar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoSinAsignar.Name = "txtMontoSinAsignar"
        Me.txtMontoSinAsignar.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoSinAsignar.TabIndex = 22
        '
        'txtMontoAsignadoRegion
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMontoAsignadoRegion, 2)
        Me.txtMontoAsignadoRegion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtMontoAsignadoRegion.Location = New System.Drawing.Point(508, 229)
        Me.txtMontoAsignadoRegion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMontoAsignadoRegion.Name = "txtMontoAsignadoRegion"
        Me.txtMontoAsignadoRegion.Size = New System.Drawing.Size(244, 26)
        Me.txtMontoAsignadoRegion.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label12.Location = New System.Drawing.Point(382, 200)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 60)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Monto ya asignado a categorías:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Size = New System.Drawing.Size(1276, 669)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Abrir BDP"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 10
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cbSeleccioneBdpResumen, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnResumenCategoriaCuentaContable, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnResumenPresupuesto, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAbrirBdp, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvInfoResumen, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1268, 659)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label13, 3)
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 0)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(370, 65)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Abrir BDP/Resumen:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label14, 2)
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(4, 65)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(244, 65)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Resumen BDP:"
        '
        'cbSeleccioneBdpResumen
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cbSeleccioneBdpResumen, 2)
        Me.cbSeleccioneBdpResumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSeleccioneBdpResumen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSeleccioneBdpResumen.FormattingEnabled = True
        Me.cbSeleccioneBdpResumen.Location = New System.Drawing.Point(256, 70)
        Me.cbSeleccioneBdpResumen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbSeleccioneBdpResumen.Name = "cbSeleccioneBdpResumen"
        Me.cbSeleccioneBdpResumen.Size = New System.Drawing.Size(244, 28)
        Me.cbSeleccioneBdpResumen.TabIndex = 2
        '
        'btnResumenCategoriaCuentaContable
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnResumenCategoriaCuentaContable, 3)
        Me.btnResumenCategoriaCuentaContable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnResumenCategoriaCuentaContable.Location = New System.Drawing.Point(256, 135)
        Me.btnResumenCategoriaCuentaContable.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnResumenCategoriaCuentaContable.Name = "btnResumenCategoriaCuentaContable"
        Me.btnResumenCategoriaCuentaContable.Size = New System.Drawing.Size(370, 55)
        Me.btnResumenCategoriaCuentaContable.TabIndex = 3
        Me.btnResumenCategoriaCuentaContable.Text = "Resumen categorias/Cuenta contable"
        Me.btnResumenCategoriaCuentaContable.UseVisualStyleBackColor = True
        '
        'btnResumenPresupuesto
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnResumenPresupuesto, 3)
        Me.btnResumenPresupuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnResumenPresupuesto.Location = New System.Drawing.Point(760, 135)
        Me.btnResumenPresupuesto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnResumenPresupuesto.Name = "btnResumenPresupuesto"
        Me.btnResumenPresupuesto.Size = New System.Drawing.Size(370, 55)
        Me.btnResumenPresupuesto.TabIndex = 4
        Me.btnResumenPresupuesto.Text = " Resumen presupuesto"
        Me.btnResumenPresupuesto.UseVisualStyleBackColor = True
        '
        'btnAbrirBdp
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnAbrirBdp, 2)
        Me.btnAbrirBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAbrirBdp.Location = New System.Drawing.Point(886, 70)
        Me.btnAbrirBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAbrirBdp.Name = "btnAbrirBdp"
        Me.btnAbrirBdp.Size = New System.Drawing.Size(244, 55)
        Me.btnAbrirBdp.TabIndex = 5
        Me.btnAbrirBdp.Text = "Abrir sistema BDP"
        Me.btnAbrirBdp.UseVisualStyleBackColor = True
        '
        'dgvInfoResumen
        '
        Me.dgvInfoResumen.AllowUserToAddRows = False
        Me.dgvInfoResumen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvInfoResumen, 10)
        Me.dgvInfoResumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvInfoResumen.Location = New System.Drawing.Point(4, 200)
        Me.dgvInfoResumen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvInfoResumen.Name = "dgvInfoResumen"
        Me.dgvInfoResumen.RowHeadersVisible = False
        Me.dgvInfoResumen.RowHeadersWidth = 62
        Me.TableLayoutPanel1.SetRowSpan(Me.dgvInfoResumen, 7)
        Me.dgvInfoResumen.Size = New System.Drawing.Size(1260, 454)
        Me.dgvInfoResumen.TabIndex = 6
        '
        'frmPresupuesto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1284, 702)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmPresupuesto"
        Me.Text = "Presupuesto"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        CType(Me.dgvPresupuesto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvInfoResumen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents tlpCapturaBD As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents btnGuardarPresupuesto As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents dgvPresupuesto As DataGridView
    Friend WithEvents cbSeleccionBDP As ComboBox
    Friend WithEvents cbRegiones As ComboBox
    Friend WithEvents txtMontoRecibidoBDP As TextBox
    Friend WithEvents txtMontoAsignadoBDP As TextBox
    Friend WithEvents txtMontoDisponibleBDP As TextBox
    Friend WithEvents txtMontoCongeladoBDP As TextBox
    Friend WithEvents txtMontoRegion As TextBox
    Friend WithEvents txtMontoDisponibleRegion As TextBox
    Friend WithEvents txtMontoCongeladoRegion As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtMontoSinAsignar As TextBox
    Friend WithEvents txtMontoAsignadoRegion As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents dgvIdRegion As DataGridViewTextBoxColumn
    Friend WithEvents DgvPresupuestoNombreRegion As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdCategoria As DataGridViewTextBoxColumn
    Friend WithEvents dgvCategoria As DataGridViewTextBoxColumn
    Friend WithEvents dgvIdSubcategoria As DataGridViewTextBoxColumn
    Friend WithEvents dgvSubcategoria As DataGridViewTextBoxColumn
    Friend WithEvents dgvMonto As DataGridViewTextBoxColumn
    Friend WithEvents dgvMontoDisponible As DataGridViewTextBoxColumn
    Friend WithEvents dgvMontoCongelado As DataGridViewTextBoxColumn
    Friend WithEvents dgvMontoSinAsignar As DataGridViewTextBoxColumn
    Friend WithEvents dgvEditar As DataGridViewButtonColumn
    Friend WithEvents DgvPresupuestoEsRegion As DataGridViewCheckBoxColumn
    Friend WithEvents DgvPresupuestoEsCategoria As DataGridViewCheckBoxColumn
    Friend WithEvents DgvPresupuestoEsSubcategoria As DataGridViewCheckBoxColumn
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents cbSeleccioneBdpResumen As ComboBox
    Friend WithEvents btnResumenCategoriaCuentaContable As Button
    Friend WithEvents btnResumenPresupuesto As Button
    Friend WithEvents btnAbrirBdp As Button
    Friend WithEvents dgvInfoResumen As DataGridView
End Class
