<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbcBdp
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbcBdp))
        Me.tabPrincipalAbcBdp = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tlpBdpPeriodos = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSeleccioneAnio = New System.Windows.Forms.Label()
        Me.cbAnio = New System.Windows.Forms.ComboBox()
        Me.btnCapturarBdp = New System.Windows.Forms.Button()
        Me.dgvListaBdp = New System.Windows.Forms.DataGridView()
        Me.DgvIdBdp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBdpMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBdpNoCategorias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBdpDiasPrevios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBdpNoPeriodos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBdpFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBdpUsuarioCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvBdpEstaActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.lblEstatusBDP = New System.Windows.Forms.Label()
        Me.cbEstatusBDP = New System.Windows.Forms.ComboBox()
        Me.btnRecargarListaBdp = New System.Windows.Forms.Button()
        Me.btnEliminarBdp = New System.Windows.Forms.Button()
        Me.btnPeriodosBdp = New System.Windows.Forms.Button()
        Me.lblPeriodos = New System.Windows.Forms.Label()
        Me.dgvInfoPeriodos = New System.Windows.Forms.DataGridView()
        Me.DgvPerIdPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvPerFechaInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvPerFechaFin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvPerFechaMaxRec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvPeriodoFinalizado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvPerUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvPerEstatus = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvPerFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRefrescarPeriodos = New System.Windows.Forms.Button()
        Me.btnModificarPeriodo = New System.Windows.Forms.Button()
        Me.btnEliminarPeriodo = New System.Windows.Forms.Button()
        Me.btnNuevoPeriodo = New System.Windows.Forms.Button()
        Me.btnEditarBdp = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnMarcaComoActivo = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tlpCategorias = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSeleccioneAnioCateogria = New System.Windows.Forms.Label()
        Me.cbAnioCategoria = New System.Windows.Forms.ComboBox()
        Me.dgvCategoria = New System.Windows.Forms.DataGridView()
        Me.DgvCatIdCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCatNombreCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCatPctjeReembolso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCatActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvCatFechaCaptura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCatNumSubcategorias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnNuevaCategoria = New System.Windows.Forms.Button()
        Me.btnEliminarCategoria = New System.Windows.Forms.Button()
        Me.btnDetalleSubcategoria = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvSubcategorias = New System.Windows.Forms.DataGridView()
        Me.DgvSubCatId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSubCatCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSubCatNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSubCatDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSubCatPctePadre = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvSubCatPerso = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvSubCatPctjeReembolso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSubCatUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSubCatFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmRequiereAnexo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ClmAnexoCapturado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ClmNombreArchivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSubCatRequiereJustificacion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvSubCatMaxArt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnNuevaSubcategoria = New System.Windows.Forms.Button()
        Me.btnModificarSubcategoria = New System.Windows.Forms.Button()
        Me.btnEliminarSubcategoria = New System.Windows.Forms.Button()
        Me.btnModificarCategoria = New System.Windows.Forms.Button()
        Me.btnCapturarAnexo = New System.Windows.Forms.Button()
        Me.btnEliminarAnexo = New System.Windows.Forms.Button()
        Me.btnVerAnexo = New System.Windows.Forms.Button()
        Me.tabPrincipalAbcBdp.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tlpBdpPeriodos.SuspendLayout()
        CType(Me.dgvListaBdp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInfoPeriodos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.tlpCategorias.SuspendLayout()
        CType(Me.dgvCategoria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSubcategorias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabPrincipalAbcBdp
        '
        Me.tabPrincipalAbcBdp.Controls.Add(Me.TabPage1)
        Me.tabPrincipalAbcBdp.Controls.Add(Me.TabPage2)
        Me.tabPrincipalAbcBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPrincipalAbcBdp.Location = New System.Drawing.Point(0, 0)
        Me.tabPrincipalAbcBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabPrincipalAbcBdp.Name = "tabPrincipalAbcBdp"
        Me.tabPrincipalAbcBdp.SelectedIndex = 0
        Me.tabPrincipalAbcBdp.Size = New System.Drawing.Size(1534, 789)
        Me.tabPrincipalAbcBdp.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tlpBdpPeriodos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage1.Size = New System.Drawing.Size(1526, 756)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Catálogo por año"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tlpBdpPeriodos
        '
        Me.tlpBdpPeriodos.ColumnCount = 10
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.Controls.Add(Me.Label1, 0, 0)
        Me.tlpBdpPeriodos.Controls.Add(Me.lblSeleccioneAnio, 0, 1)
        Me.tlpBdpPeriodos.Controls.Add(Me.cbAnio, 2, 1)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnCapturarBdp, 8, 1)
        Me.tlpBdpPeriodos.Controls.Add(Me.dgvListaBdp, 0, 2)
        Me.tlpBdpPeriodos.Controls.Add(Me.lblEstatusBDP, 0, 4)
        Me.tlpBdpPeriodos.Controls.Add(Me.cbEstatusBDP, 2, 4)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnRecargarListaBdp, 4, 4)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnEliminarBdp, 8, 4)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnPeriodosBdp, 9, 4)
        Me.tlpBdpPeriodos.Controls.Add(Me.lblPeriodos, 0, 5)
        Me.tlpBdpPeriodos.Controls.Add(Me.dgvInfoPeriodos, 0, 6)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnRefrescarPeriodos, 4, 9)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnModificarPeriodo, 8, 9)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnEliminarPeriodo, 9, 9)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnNuevoPeriodo, 7, 9)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnEditarBdp, 7, 4)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnSalir, 0, 9)
        Me.tlpBdpPeriodos.Controls.Add(Me.btnMarcaComoActivo, 6, 4)
        Me.tlpBdpPeriodos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBdpPeriodos.Location = New System.Drawing.Point(4, 5)
        Me.tlpBdpPeriodos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tlpBdpPeriodos.Name = "tlpBdpPeriodos"
        Me.tlpBdpPeriodos.RowCount = 10
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpBdpPeriodos.Size = New System.Drawing.Size(1518, 746)
        Me.tlpBdpPeriodos.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 74)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "BDP:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSeleccioneAnio
        '
        Me.lblSeleccioneAnio.AutoSize = True
        Me.tlpBdpPeriodos.SetColumnSpan(Me.lblSeleccioneAnio, 2)
        Me.lblSeleccioneAnio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSeleccioneAnio.Location = New System.Drawing.Point(4, 74)
        Me.lblSeleccioneAnio.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeleccioneAnio.Name = "lblSeleccioneAnio"
        Me.lblSeleccioneAnio.Size = New System.Drawing.Size(294, 74)
        Me.lblSeleccioneAnio.TabIndex = 1
        Me.lblSeleccioneAnio.Text = "Seleccione un año:"
        '
        'cbAnio
        '
        Me.tlpBdpPeriodos.SetColumnSpan(Me.cbAnio, 2)
        Me.cbAnio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbAnio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAnio.FormattingEnabled = True
        Me.cbAnio.Location = New System.Drawing.Point(306, 79)
        Me.cbAnio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbAnio.Name = "cbAnio"
        Me.cbAnio.Size = New System.Drawing.Size(294, 28)
        Me.cbAnio.TabIndex = 2
        '
        'btnCapturarBdp
        '
        Me.tlpBdpPeriodos.SetColumnSpan(Me.btnCapturarBdp, 2)
        Me.btnCapturarBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCapturarBdp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCapturarBdp.Image = CType(resources.GetObject("btnCapturarBdp.Image"), System.Drawing.Image)
        Me.btnCapturarBdp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCapturarBdp.Location = New System.Drawing.Point(1212, 79)
        Me.btnCapturarBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCapturarBdp.Name = "btnCapturarBdp"
        Me.btnCapturarBdp.Size = New System.Drawing.Size(302, 64)
        Me.btnCapturarBdp.TabIndex = 3
        Me.btnCapturarBdp.Text = "&Capturar nuevo BDP"
        Me.btnCapturarBdp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCapturarBdp.UseVisualStyleBackColor = True
        '
        'dgvListaBdp
        '
        Me.dgvListaBdp.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvListaBdp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListaBdp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvIdBdp, Me.DgvBdpMonto, Me.DgvBdpNoCategorias, Me.DgvBdpDiasPrevios, Me.DgvBdpNoPeriodos, Me.DgvBdpFecha, Me.DgvBdpUsuarioCaptura, Me.DgvBdpEstaActivo})
        Me.tlpBdpPeriodos.SetColumnSpan(Me.dgvListaBdp, 10)
        Me.dgvListaBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvListaBdp.Location = New System.Drawing.Point(4, 153)
        Me.dgvListaBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvListaBdp.Name = "dgvListaBdp"
        Me.dgvListaBdp.RowHeadersVisible = False
        Me.dgvListaBdp.RowHeadersWidth = 62
        Me.tlpBdpPeriodos.SetRowSpan(Me.dgvListaBdp, 2)
        Me.dgvListaBdp.Size = New System.Drawing.Size(1510, 138)
        Me.dgvListaBdp.TabIndex = 4
        '
        'DgvIdBdp
        '
        Me.DgvIdBdp.HeaderText = "IdBdp"
        Me.DgvIdBdp.MinimumWidth = 8
        Me.DgvIdBdp.Name = "DgvIdBdp"
        Me.DgvIdBdp.ReadOnly = True
        '
        'DgvBdpMonto
        '
        Me.DgvBdpMonto.HeaderText = "Monto"
        Me.DgvBdpMonto.MinimumWidth = 8
        Me.DgvBdpMonto.Name = "DgvBdpMonto"
        Me.DgvBdpMonto.ReadOnly = True
        '
        'DgvBdpNoCategorias
        '
        Me.DgvBdpNoCategorias.HeaderText = "No. categorías"
        Me.DgvBdpNoCategorias.MinimumWidth = 8
        Me.DgvBdpNoCategorias.Name = "DgvBdpNoCategorias"
        Me.DgvBdpNoCategorias.ReadOnly = True
        '
        'DgvBdpDiasPrevios
        '
        Me.DgvBdpDiasPrevios.HeaderText = "Días prev. al reclamo"
        Me.DgvBdpDiasPrevios.MinimumWidth = 8
        Me.DgvBdpDiasPrevios.Name = "DgvBdpDiasPrevios"
        Me.DgvBdpDiasPrevios.ReadOnly = True
        '
        'DgvBdpNoPeriodos
        '
        Me.DgvBdpNoPeriodos.HeaderText = "No. períodos capturados"
        Me.DgvBdpNoPeriodos.MinimumWidth = 8
        Me.DgvBdpNoPeriodos.Name = "DgvBdpNoPeriodos"
        Me.DgvBdpNoPeriodos.ReadOnly = True
        '
        'DgvBdpFecha
        '
        Me.DgvBdpFecha.HeaderText = "Fum"
        Me.DgvBdpFecha.MinimumWidth = 8
        Me.DgvBdpFecha.Name = "DgvBdpFecha"
        Me.DgvBdpFecha.ReadOnly = True
        '
        'DgvBdpUsuarioCaptura
        '
        Me.DgvBdpUsuarioCaptura.HeaderText = "Usuario"
        Me.DgvBdpUsuarioCaptura.MinimumWidth = 8
        Me.DgvBdpUsuarioCaptura.Name = "DgvBdpUsuarioCaptura"
        Me.DgvBdpUsuarioCaptura.ReadOnly = True
        '
        'DgvBdpEstaActivo
        '
        Me.DgvBdpEstaActivo.HeaderText = "Activo"
        Me.DgvBdpEstaActivo.MinimumWidth = 8
        Me.DgvBdpEstaActivo.Name = "DgvBdpEstaActivo"
        Me.DgvBdpEstaActivo.ReadOnly = True
        '
        'lblEstatusBDP
        '
        Me.lblEstatusBDP.AutoSize = True
        Me.tlpBdpPeriodos.SetColumnSpan(Me.lblEstatusBDP, 2)
        Me.lblEstatusBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEstatusBDP.Location = New System.Drawing.Point(4, 296)
        Me.lblEstatusBDP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEstatusBDP.Name = "lblEstatusBDP"
        Me.lblEstatusBDP.Size = New System.Drawing.Size(294, 74)
        Me.lblEstatusBDP.TabIndex = 5
        Me.lblEstatusBDP.Text = "Estatus:"
        '
        'cbEstatusBDP
        '
        Me.tlpBdpPeriodos.SetColumnSpan(Me.cbEstatusBDP, 2)
        Me.cbEstatusBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbEstatusBDP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEstatusBDP.FormattingEnabled = True
        Me.cbEstatusBDP.Location = New System.Drawing.Point(306, 301)
        Me.cbEstatusBDP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbEstatusBDP.Name = "cbEstatusBDP"
        Me.cbEstatusBDP.Size = New System.Drawing.Size(294, 28)
        Me.cbEstatusBDP.TabIndex = 6
        '
        'btnRecargarListaBdp
        '
        Me.btnRecargarListaBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRecargarListaBdp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecargarListaBdp.Image = CType(resources.GetObject("btnRecargarListaBdp.Image"), System.Drawing.Image)
        Me.btnRecargarListaBdp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRecargarListaBdp.Location = New System.Drawing.Point(608, 301)
        Me.btnRecargarListaBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRecargarListaBdp.Name = "btnRecargarListaBdp"
        Me.btnRecargarListaBdp.Size = New System.Drawing.Size(143, 64)
        Me.btnRecargarListaBdp.TabIndex = 7
        Me.btnRecargarListaBdp.Text = "&Recargar"
        Me.btnRecargarListaBdp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRecargarListaBdp.UseVisualStyleBackColor = True
        '
        'btnEliminarBdp
        '
        Me.btnEliminarBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarBdp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarBdp.Image = CType(resources.GetObject("btnEliminarBdp.Image"), System.Drawing.Image)
        Me.btnEliminarBdp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminarBdp.Location = New System.Drawing.Point(1212, 301)
        Me.btnEliminarBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminarBdp.Name = "btnEliminarBdp"
        Me.btnEliminarBdp.Size = New System.Drawing.Size(143, 64)
        Me.btnEliminarBdp.TabIndex = 8
        Me.btnEliminarBdp.Text = "&Eliminar"
        Me.btnEliminarBdp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminarBdp.UseVisualStyleBackColor = True
        '
        'btnPeriodosBdp
        '
        Me.btnPeriodosBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPeriodosBdp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPeriodosBdp.Image = CType(resources.GetObject("btnPeriodosBdp.Image"), System.Drawing.Image)
        Me.btnPeriodosBdp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPeriodosBdp.Location = New System.Drawing.Point(1363, 301)
        Me.btnPeriodosBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPeriodosBdp.Name = "btnPeriodosBdp"
        Me.btnPeriodosBdp.Size = New System.Drawing.Size(151, 64)
        Me.btnPeriodosBdp.TabIndex = 9
        Me.btnPeriodosBdp.Text = "&Períodos"
        Me.btnPeriodosBdp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPeriodosBdp.UseVisualStyleBackColor = True
        '
        'lblPeriodos
        '
        Me.lblPeriodos.AutoSize = True
        Me.tlpBdpPeriodos.SetColumnSpan(Me.lblPeriodos, 2)
        Me.lblPeriodos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPeriodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodos.Location = New System.Drawing.Point(4, 370)
        Me.lblPeriodos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPeriodos.Name = "lblPeriodos"
        Me.lblPeriodos.Size = New System.Drawing.Size(294, 74)
        Me.lblPeriodos.TabIndex = 10
        Me.lblPeriodos.Text = "Períodos:"
        Me.lblPeriodos.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'dgvInfoPeriodos
        '
        Me.dgvInfoPeriodos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvInfoPeriodos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInfoPeriodos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvPerIdPeriodo, Me.DgvPerFechaInicio, Me.DgvPerFechaFin, Me.DgvPerFechaMaxRec, Me.DgvPeriodoFinalizado, Me.DgvPerUsuario, Me.DgvPerEstatus, Me.DgvPerFum})
        Me.tlpBdpPeriodos.SetColumnSpan(Me.dgvInfoPeriodos, 10)
        Me.dgvInfoPeriodos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvInfoPeriodos.Location = New System.Drawing.Point(4, 449)
        Me.dgvInfoPeriodos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvInfoPeriodos.Name = "dgvInfoPeriodos"
        Me.dgvInfoPeriodos.RowHeadersVisible = False
        Me.dgvInfoPeriodos.RowHeadersWidth = 62
        Me.tlpBdpPeriodos.SetRowSpan(Me.dgvInfoPeriodos, 3)
        Me.dgvInfoPeriodos.Size = New System.Drawing.Size(1510, 212)
        Me.dgvInfoPeriodos.TabIndex = 11
        '
        'DgvPerIdPeriodo
        '
        Me.DgvPerIdPeriodo.HeaderText = "IdPeriodo"
        Me.DgvPerIdPeriodo.MinimumWidth = 8
        Me.DgvPerIdPeriodo.Name = "DgvPerIdPeriodo"
        Me.DgvPerIdPeriodo.ReadOnly = True
        '
        'DgvPerFechaInicio
        '
        Me.DgvPerFechaInicio.HeaderText = "Fecha inicio"
        Me.DgvPerFechaInicio.MinimumWidth = 8
        Me.DgvPerFechaInicio.Name = "DgvPerFechaInicio"
        Me.DgvPerFechaInicio.ReadOnly = True
        '
        'DgvPerFechaFin
        '
        Me.DgvPerFechaFin.HeaderText = "Fecha fin"
        Me.DgvPerFechaFin.MinimumWidth = 8
        Me.DgvPerFechaFin.Name = "DgvPerFechaFin"
        Me.DgvPerFechaFin.ReadOnly = True
        '
        'DgvPerFechaMaxRec
        '
        Me.DgvPerFechaMaxRec.HeaderText = "Fecha máxima reclamo"
        Me.DgvPerFechaMaxRec.MinimumWidth = 8
        Me.DgvPerFechaMaxRec.Name = "DgvPerFechaMaxRec"
        Me.DgvPerFechaMaxRec.ReadOnly = True
        '
        'DgvPeriodoFinalizado
        '
        Me.DgvPeriodoFinalizado.HeaderText = "Período finalizado"
        Me.DgvPeriodoFinalizado.MinimumWidth = 8
        Me.DgvPeriodoFinalizado.Name = "DgvPeriodoFinalizado"
        Me.DgvPeriodoFinalizado.ReadOnly = True
        Me.DgvPeriodoFinalizado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DgvPerUsuario
        '
        Me.DgvPerUsuario.HeaderText = "Usuario"
        Me.DgvPerUsuario.MinimumWidth = 8
        Me.DgvPerUsuario.Name = "DgvPerUsuario"
        Me.DgvPerUsuario.ReadOnly = True
        Me.DgvPerUsuario.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPerUsuario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DgvPerEstatus
        '
        Me.DgvPerEstatus.HeaderText = "Activo"
        Me.DgvPerEstatus.MinimumWidth = 8
        Me.DgvPerEstatus.Name = "DgvPerEstatus"
        Me.DgvPerEstatus.ReadOnly = True
        '
        'DgvPerFum
        '
        Me.DgvPerFum.HeaderText = "Fum"
        Me.DgvPerFum.MinimumWidth = 8
        Me.DgvPerFum.Name = "DgvPerFum"
        Me.DgvPerFum.ReadOnly = True
        '
        'btnRefrescarPeriodos
        '
        Me.btnRefrescarPeriodos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefrescarPeriodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefrescarPeriodos.Image = CType(resources.GetObject("btnRefrescarPeriodos.Image"), System.Drawing.Image)
        Me.btnRefrescarPeriodos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefrescarPeriodos.Location = New System.Drawing.Point(608, 671)
        Me.btnRefrescarPeriodos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRefrescarPeriodos.Name = "btnRefrescarPeriodos"
        Me.btnRefrescarPeriodos.Size = New System.Drawing.Size(143, 70)
        Me.btnRefrescarPeriodos.TabIndex = 13
        Me.btnRefrescarPeriodos.Text = "&Recargar"
        Me.btnRefrescarPeriodos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefrescarPeriodos.UseVisualStyleBackColor = True
        '
        'btnModificarPeriodo
        '
        Me.btnModificarPeriodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnModificarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModificarPeriodo.Image = CType(resources.GetObject("btnModificarPeriodo.Image"), System.Drawing.Image)
        Me.btnModificarPeriodo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnModificarPeriodo.Location = New System.Drawing.Point(1212, 671)
        Me.btnModificarPeriodo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnModificarPeriodo.Name = "btnModificarPeriodo"
        Me.btnModificarPeriodo.Size = New System.Drawing.Size(143, 70)
        Me.btnModificarPeriodo.TabIndex = 14
        Me.btnModificarPeriodo.Text = "&Modificar período"
        Me.btnModificarPeriodo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificarPeriodo.UseVisualStyleBackColor = True
        '
        'btnEliminarPeriodo
        '
        Me.btnEliminarPeriodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarPeriodo.Image = CType(resources.GetObject("btnEliminarPeriodo.Image"), System.Drawing.Image)
        Me.btnEliminarPeriodo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminarPeriodo.Location = New System.Drawing.Point(1363, 671)
        Me.btnEliminarPeriodo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminarPeriodo.Name = "btnEliminarPeriodo"
        Me.btnEliminarPeriodo.Size = New System.Drawing.Size(151, 70)
        Me.btnEliminarPeriodo.TabIndex = 15
        Me.btnEliminarPeriodo.Text = "&Eliminar período"
        Me.btnEliminarPeriodo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminarPeriodo.UseVisualStyleBackColor = True
        '
        'btnNuevoPeriodo
        '
        Me.btnNuevoPeriodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNuevoPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevoPeriodo.Image = CType(resources.GetObject("btnNuevoPeriodo.Image"), System.Drawing.Image)
        Me.btnNuevoPeriodo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevoPeriodo.Location = New System.Drawing.Point(1061, 671)
        Me.btnNuevoPeriodo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnNuevoPeriodo.Name = "btnNuevoPeriodo"
        Me.btnNuevoPeriodo.Size = New System.Drawing.Size(143, 70)
        Me.btnNuevoPeriodo.TabIndex = 16
        Me.btnNuevoPeriodo.Text = "&Nuevo período"
        Me.btnNuevoPeriodo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevoPeriodo.UseVisualStyleBackColor = True
        '
        'btnEditarBdp
        '
        Me.btnEditarBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEditarBdp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditarBdp.Image = CType(resources.GetObject("btnEditarBdp.Image"), System.Drawing.Image)
        Me.btnEditarBdp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEditarBdp.Location = New System.Drawing.Point(1061, 301)
        Me.btnEditarBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEditarBdp.Name = "btnEditarBdp"
        Me.btnEditarBdp.Size = New System.Drawing.Size(143, 64)
        Me.btnEditarBdp.TabIndex = 17
        Me.btnEditarBdp.Text = "&Editar"
        Me.btnEditarBdp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEditarBdp.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(4, 671)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(143, 70)
        Me.btnSalir.TabIndex = 18
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnMarcaComoActivo
        '
        Me.btnMarcaComoActivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMarcaComoActivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarcaComoActivo.Image = CType(resources.GetObject("btnMarcaComoActivo.Image"), System.Drawing.Image)
        Me.btnMarcaComoActivo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMarcaComoActivo.Location = New System.Drawing.Point(910, 301)
        Me.btnMarcaComoActivo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMarcaComoActivo.Name = "btnMarcaComoActivo"
        Me.btnMarcaComoActivo.Size = New System.Drawing.Size(143, 64)
        Me.btnMarcaComoActivo.TabIndex = 19
        Me.btnMarcaComoActivo.Text = "&Marcar como activo"
        Me.btnMarcaComoActivo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMarcaComoActivo.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tlpCategorias)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPage2.Size = New System.Drawing.Size(1526, 756)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Categorías"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tlpCategorias
        '
        Me.tlpCategorias.ColumnCount = 10
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.Controls.Add(Me.lblSeleccioneAnioCateogria, 0, 0)
        Me.tlpCategorias.Controls.Add(Me.cbAnioCategoria, 2, 0)
        Me.tlpCategorias.Controls.Add(Me.dgvCategoria, 0, 1)
        Me.tlpCategorias.Controls.Add(Me.btnNuevaCategoria, 0, 3)
        Me.tlpCategorias.Controls.Add(Me.btnEliminarCategoria, 4, 3)
        Me.tlpCategorias.Controls.Add(Me.btnDetalleSubcategoria, 8, 3)
        Me.tlpCategorias.Controls.Add(Me.Label3, 0, 4)
        Me.tlpCategorias.Controls.Add(Me.dgvSubcategorias, 0, 5)
        Me.tlpCategorias.Controls.Add(Me.btnNuevaSubcategoria, 0, 8)
        Me.tlpCategorias.Controls.Add(Me.btnModificarSubcategoria, 2, 8)
        Me.tlpCategorias.Controls.Add(Me.btnEliminarSubcategoria, 4, 8)
        Me.tlpCategorias.Controls.Add(Me.btnModificarCategoria, 2, 3)
        Me.tlpCategorias.Controls.Add(Me.btnCapturarAnexo, 7, 8)
        Me.tlpCategorias.Controls.Add(Me.btnEliminarAnexo, 10, 8)
        Me.tlpCategorias.Controls.Add(Me.btnVerAnexo, 8, 8)
        Me.tlpCategorias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCategorias.Location = New System.Drawing.Point(4, 5)
        Me.tlpCategorias.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tlpCategorias.Name = "tlpCategorias"
        Me.tlpCategorias.RowCount = 10
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpCategorias.Size = New System.Drawing.Size(1518, 746)
        Me.tlpCategorias.TabIndex = 0
        '
        'lblSeleccioneAnioCateogria
        '
        Me.lblSeleccioneAnioCateogria.AutoSize = True
        Me.tlpCategorias.SetColumnSpan(Me.lblSeleccioneAnioCateogria, 2)
        Me.lblSeleccioneAnioCateogria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSeleccioneAnioCateogria.Location = New System.Drawing.Point(4, 0)
        Me.lblSeleccioneAnioCateogria.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeleccioneAnioCateogria.Name = "lblSeleccioneAnioCateogria"
        Me.lblSeleccioneAnioCateogria.Size = New System.Drawing.Size(294, 74)
        Me.lblSeleccioneAnioCateogria.TabIndex = 0
        Me.lblSeleccioneAnioCateogria.Text = "Seleccione un año:"
        '
        'cbAnioCategoria
        '
        Me.tlpCategorias.SetColumnSpan(Me.cbAnioCategoria, 2)
        Me.cbAnioCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbAnioCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAnioCategoria.FormattingEnabled = True
        Me.cbAnioCategoria.Location = New System.Drawing.Point(306, 5)
        Me.cbAnioCategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbAnioCategoria.Name = "cbAnioCategoria"
        Me.cbAnioCategoria.Size = New System.Drawing.Size(294, 28)
        Me.cbAnioCategoria.TabIndex = 1
        '
        'dgvCategoria
        '
        Me.dgvCategoria.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCategoria.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCategoria.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvCatIdCategoria, Me.DgvCatNombreCategoria, Me.DgvCatPctjeReembolso, Me.DgvCatActivo, Me.DgvCatFechaCaptura, Me.DgvCatNumSubcategorias})
        Me.tlpCategorias.SetColumnSpan(Me.dgvCategoria, 10)
        Me.dgvCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCategoria.Location = New System.Drawing.Point(4, 79)
        Me.dgvCategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvCategoria.Name = "dgvCategoria"
        Me.dgvCategoria.RowHeadersVisible = False
        Me.dgvCategoria.RowHeadersWidth = 62
        Me.tlpCategorias.SetRowSpan(Me.dgvCategoria, 2)
        Me.dgvCategoria.Size = New System.Drawing.Size(1510, 138)
        Me.dgvCategoria.TabIndex = 2
        '
        'DgvCatIdCategoria
        '
        Me.DgvCatIdCategoria.HeaderText = "IdCategoria"
        Me.DgvCatIdCategoria.MinimumWidth = 8
        Me.DgvCatIdCategoria.Name = "DgvCatIdCategoria"
        Me.DgvCatIdCategoria.ReadOnly = True
        '
        'DgvCatNombreCategoria
        '
        Me.DgvCatNombreCategoria.HeaderText = "Categoría"
        Me.DgvCatNombreCategoria.MinimumWidth = 8
        Me.DgvCatNombreCategoria.Name = "DgvCatNombreCategoria"
        Me.DgvCatNombreCategoria.ReadOnly = True
        '
        'DgvCatPctjeReembolso
        '
        Me.DgvCatPctjeReembolso.HeaderText = "% reembolso"
        Me.DgvCatPctjeReembolso.MinimumWidth = 8
        Me.DgvCatPctjeReembolso.Name = "DgvCatPctjeReembolso"
        Me.DgvCatPctjeReembolso.ReadOnly = True
        '
        'DgvCatActivo
        '
        Me.DgvCatActivo.HeaderText = "Activo"
        Me.DgvCatActivo.MinimumWidth = 8
        Me.DgvCatActivo.Name = "DgvCatActivo"
        Me.DgvCatActivo.ReadOnly = True
        '
        'DgvCatFechaCaptura
        '
        Me.DgvCatFechaCaptura.HeaderText = "Fum"
        Me.DgvCatFechaCaptura.MinimumWidth = 8
        Me.DgvCatFechaCaptura.Name = "DgvCatFechaCaptura"
        Me.DgvCatFechaCaptura.ReadOnly = True
        '
        'DgvCatNumSubcategorias
        '
        Me.DgvCatNumSubcategorias.HeaderText = "No. subcategorías"
        Me.DgvCatNumSubcategorias.MinimumWidth = 8
        Me.DgvCatNumSubcategorias.Name = "DgvCatNumSubcategorias"
        Me.DgvCatNumSubcategorias.ReadOnly = True
        '
        'btnNuevaCategoria
        '
        Me.tlpCategorias.SetColumnSpan(Me.btnNuevaCategoria, 2)
        Me.btnNuevaCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNuevaCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevaCategoria.Image = CType(resources.GetObject("btnNuevaCategoria.Image"), System.Drawing.Image)
        Me.btnNuevaCategoria.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevaCategoria.Location = New System.Drawing.Point(4, 227)
        Me.btnNuevaCategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnNuevaCategoria.Name = "btnNuevaCategoria"
        Me.btnNuevaCategoria.Size = New System.Drawing.Size(294, 64)
        Me.btnNuevaCategoria.TabIndex = 3
        Me.btnNuevaCategoria.Text = "&Nueva categoría"
        Me.btnNuevaCategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevaCategoria.UseVisualStyleBackColor = True
        '
        'btnEliminarCategoria
        '
        Me.tlpCategorias.SetColumnSpan(Me.btnEliminarCategoria, 2)
        Me.btnEliminarCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarCategoria.Image = CType(resources.GetObject("btnEliminarCategoria.Image"), System.Drawing.Image)
        Me.btnEliminarCategoria.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminarCategoria.Location = New System.Drawing.Point(608, 227)
        Me.btnEliminarCategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminarCategoria.Name = "btnEliminarCategoria"
        Me.btnEliminarCategoria.Size = New System.Drawing.Size(294, 64)
        Me.btnEliminarCategoria.TabIndex = 4
        Me.btnEliminarCategoria.Text = "&Eliminar categoría"
        Me.btnEliminarCategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminarCategoria.UseVisualStyleBackColor = True
        '
        'btnDetalleSubcategoria
        '
        Me.tlpCategorias.SetColumnSpan(Me.btnDetalleSubcategoria, 2)
        Me.btnDetalleSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDetalleSubcategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetalleSubcategoria.Image = CType(resources.GetObject("btnDetalleSubcategoria.Image"), System.Drawing.Image)
        Me.btnDetalleSubcategoria.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDetalleSubcategoria.Location = New System.Drawing.Point(1212, 227)
        Me.btnDetalleSubcategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDetalleSubcategoria.Name = "btnDetalleSubcategoria"
        Me.btnDetalleSubcategoria.Size = New System.Drawing.Size(302, 64)
        Me.btnDetalleSubcategoria.TabIndex = 5
        Me.btnDetalleSubcategoria.Text = "&Detalle subcategoría"
        Me.btnDetalleSubcategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDetalleSubcategoria.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpCategorias.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 296)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(294, 74)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Subcategoría(s):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'dgvSubcategorias
        '
        Me.dgvSubcategorias.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSubcategorias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubcategorias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvSubCatId, Me.DgvSubCatCategoria, Me.DgvSubCatNombre, Me.DgvSubCatDescripcion, Me.DgvSubCatPctePadre, Me.DgvSubCatPerso, Me.DgvSubCatPctjeReembolso, Me.DgvSubCatUsuario, Me.DgvSubCatFum, Me.ClmRequiereAnexo, Me.ClmAnexoCapturado, Me.ClmNombreArchivo, Me.DgvSubCatRequiereJustificacion, Me.DgvSubCatMaxArt})
        Me.tlpCategorias.SetColumnSpan(Me.dgvSubcategorias, 10)
        Me.dgvSubcategorias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubcategorias.Location = New System.Drawing.Point(4, 375)
        Me.dgvSubcategorias.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvSubcategorias.Name = "dgvSubcategorias"
        Me.dgvSubcategorias.RowHeadersVisible = False
        Me.dgvSubcategorias.RowHeadersWidth = 62
        Me.tlpCategorias.SetRowSpan(Me.dgvSubcategorias, 3)
        Me.dgvSubcategorias.Size = New System.Drawing.Size(1510, 212)
        Me.dgvSubcategorias.TabIndex = 7
        '
        'DgvSubCatId
        '
        Me.DgvSubCatId.HeaderText = "IdSubCat"
        Me.DgvSubCatId.MinimumWidth = 8
        Me.DgvSubCatId.Name = "DgvSubCatId"
        Me.DgvSubCatId.ReadOnly = True
        '
        'DgvSubCatCategoria
        '
        Me.DgvSubCatCategoria.HeaderText = "Categoría"
        Me.DgvSubCatCategoria.MinimumWidth = 8
        Me.DgvSubCatCategoria.Name = "DgvSubCatCategoria"
        Me.DgvSubCatCategoria.ReadOnly = True
        '
        'DgvSubCatNombre
        '
        Me.DgvSubCatNombre.HeaderText = "Nombre"
        Me.DgvSubCatNombre.MinimumWidth = 8
        Me.DgvSubCatNombre.Name = "DgvSubCatNombre"
        Me.DgvSubCatNombre.ReadOnly = True
        '
        'DgvSubCatDescripcion
        '
        Me.DgvSubCatDescripcion.HeaderText = "Descripcion"
        Me.DgvSubCatDescripcion.MinimumWidth = 8
        Me.DgvSubCatDescripcion.Name = "DgvSubCatDescripcion"
        Me.DgvSubCatDescripcion.ReadOnly = True
        '
        'DgvSubCatPctePadre
        '
        Me.DgvSubCatPctePadre.HeaderText = "Aplica % pctje padre"
        Me.DgvSubCatPctePadre.MinimumWidth = 8
        Me.DgvSubCatPctePadre.Name = "DgvSubCatPctePadre"
        Me.DgvSubCatPctePadre.ReadOnly = True
        '
        'DgvSubCatPerso
        '
        Me.DgvSubCatPerso.HeaderText = "Aplica % personalizado"
        Me.DgvSubCatPerso.MinimumWidth = 8
        Me.DgvSubCatPerso.Name = "DgvSubCatPerso"
        Me.DgvSubCatPerso.ReadOnly = True
        '
        'DgvSubCatPctjeReembolso
        '
        Me.DgvSubCatPctjeReembolso.HeaderText = "% reembolso"
        Me.DgvSubCatPctjeReembolso.MinimumWidth = 8
        Me.DgvSubCatPctjeReembolso.Name = "DgvSubCatPctjeReembolso"
        Me.DgvSubCatPctjeReembolso.ReadOnly = True
        '
        'DgvSubCatUsuario
        '
        Me.DgvSubCatUsuario.HeaderText = "Usuario"
        Me.DgvSubCatUsuario.MinimumWidth = 8
        Me.DgvSubCatUsuario.Name = "DgvSubCatUsuario"
        Me.DgvSubCatUsuario.ReadOnly = True
        '
        'DgvSubCatFum
        '
        Me.DgvSubCatFum.HeaderText = "Fum"
        Me.DgvSubCatFum.MinimumWidth = 8
        Me.DgvSubCatFum.Name = "DgvSubCatFum"
        Me.DgvSubCatFum.ReadOnly = True
        '
        'ClmRequiereAnexo
        '
        Me.ClmRequiereAnexo.HeaderText = "Requiere Anexo"
        Me.ClmRequiereAnexo.MinimumWidth = 8
        Me.ClmRequiereAnexo.Name = "ClmRequiereAnexo"
        Me.ClmRequiereAnexo.ReadOnly = True
        '
        'ClmAnexoCapturado
        '
        Me.ClmAnexoCapturado.HeaderText = "Anexo Capturado"
        Me.ClmAnexoCapturado.MinimumWidth = 8
        Me.ClmAnexoCapturado.Name = "ClmAnexoCapturado"
        Me.ClmAnexoCapturado.ReadOnly = True
        '
        'ClmNombreArchivo
        '
        Me.ClmNombreArchivo.HeaderText = "Archivo"
        Me.ClmNombreArchivo.MinimumWidth = 8
        Me.ClmNombreArchivo.Name = "ClmNombreArchivo"
        Me.ClmNombreArchivo.ReadOnly = True
        Me.ClmNombreArchivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ClmNombreArchivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DgvSubCatRequiereJustificacion
        '
        Me.DgvSubCatRequiereJustificacion.HeaderText = "Req. justificacion"
        Me.DgvSubCatRequiereJustificacion.MinimumWidth = 8
        Me.DgvSubCatRequiereJustificacion.Name = "DgvSubCatRequiereJustificacion"
        Me.DgvSubCatRequiereJustificacion.ReadOnly = True
        Me.DgvSubCatRequiereJustificacion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvSubCatRequiereJustificacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DgvSubCatMaxArt
        '
        Me.DgvSubCatMaxArt.HeaderText = "# Max. Art. Justificacion"
        Me.DgvSubCatMaxArt.MinimumWidth = 8
        Me.DgvSubCatMaxArt.Name = "DgvSubCatMaxArt"
        Me.DgvSubCatMaxArt.ReadOnly = True
        '
        'btnNuevaSubcategoria
        '
        Me.tlpCategorias.SetColumnSpan(Me.btnNuevaSubcategoria, 2)
        Me.btnNuevaSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNuevaSubcategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevaSubcategoria.Image = CType(resources.GetObject("btnNuevaSubcategoria.Image"), System.Drawing.Image)
        Me.btnNuevaSubcategoria.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevaSubcategoria.Location = New System.Drawing.Point(4, 597)
        Me.btnNuevaSubcategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnNuevaSubcategoria.Name = "btnNuevaSubcategoria"
        Me.btnNuevaSubcategoria.Size = New System.Drawing.Size(294, 64)
        Me.btnNuevaSubcategoria.TabIndex = 8
        Me.btnNuevaSubcategoria.Text = "&Nueva subcategoría"
        Me.btnNuevaSubcategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevaSubcategoria.UseVisualStyleBackColor = True
        '
        'btnModificarSubcategoria
        '
        Me.tlpCategorias.SetColumnSpan(Me.btnModificarSubcategoria, 2)
        Me.btnModificarSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnModificarSubcategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModificarSubcategoria.Image = CType(resources.GetObject("btnModificarSubcategoria.Image"), System.Drawing.Image)
        Me.btnModificarSubcategoria.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnModificarSubcategoria.Location = New System.Drawing.Point(306, 597)
        Me.btnModificarSubcategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnModificarSubcategoria.Name = "btnModificarSubcategoria"
        Me.btnModificarSubcategoria.Size = New System.Drawing.Size(294, 64)
        Me.btnModificarSubcategoria.TabIndex = 9
        Me.btnModificarSubcategoria.Text = "&Modificar subcategoría"
        Me.btnModificarSubcategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificarSubcategoria.UseVisualStyleBackColor = True
        '
        'btnEliminarSubcategoria
        '
        Me.tlpCategorias.SetColumnSpan(Me.btnEliminarSubcategoria, 2)
        Me.btnEliminarSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarSubcategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarSubcategoria.Image = CType(resources.GetObject("btnEliminarSubcategoria.Image"), System.Drawing.Image)
        Me.btnEliminarSubcategoria.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminarSubcategoria.Location = New System.Drawing.Point(608, 597)
        Me.btnEliminarSubcategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminarSubcategoria.Name = "btnEliminarSubcategoria"
        Me.btnEliminarSubcategoria.Size = New System.Drawing.Size(294, 64)
        Me.btnEliminarSubcategoria.TabIndex = 10
        Me.btnEliminarSubcategoria.Text = "&Eliminar subcategoría"
        Me.btnEliminarSubcategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminarSubcategoria.UseVisualStyleBackColor = True
        '
        'btnModificarCategoria
        '
        Me.tlpCategorias.SetColumnSpan(Me.btnModificarCategoria, 2)
        Me.btnModificarCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnModificarCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModificarCategoria.Image = CType(resources.GetObject("btnModificarCategoria.Image"), System.Drawing.Image)
        Me.btnModificarCategoria.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnModificarCategoria.Location = New System.Drawing.Point(306, 227)
        Me.btnModificarCategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnModificarCategoria.Name = "btnModificarCategoria"
        Me.btnModificarCategoria.Size = New System.Drawing.Size(294, 64)
        Me.btnModificarCategoria.TabIndex = 12
        Me.btnModificarCategoria.Text = "&Modificar categoría"
        Me.btnModificarCategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModificarCategoria.UseVisualStyleBackColor = True
        '
        'btnCapturarAnexo
        '
        Me.btnCapturarAnexo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCapturarAnexo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCapturarAnexo.Image = CType(resources.GetObject("btnCapturarAnexo.Image"), System.Drawing.Image)
        Me.btnCapturarAnexo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCapturarAnexo.Location = New System.Drawing.Point(1061, 597)
        Me.btnCapturarAnexo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCapturarAnexo.Name = "btnCapturarAnexo"
        Me.btnCapturarAnexo.Size = New System.Drawing.Size(143, 64)
        Me.btnCapturarAnexo.TabIndex = 13
        Me.btnCapturarAnexo.Text = "&Capturar anexo"
        Me.btnCapturarAnexo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCapturarAnexo.UseVisualStyleBackColor = True
        '
        'btnEliminarAnexo
        '
        Me.btnEliminarAnexo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarAnexo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarAnexo.Image = CType(resources.GetObject("btnEliminarAnexo.Image"), System.Drawing.Image)
        Me.btnEliminarAnexo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminarAnexo.Location = New System.Drawing.Point(1363, 597)
        Me.btnEliminarAnexo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEliminarAnexo.Name = "btnEliminarAnexo"
        Me.btnEliminarAnexo.Size = New System.Drawing.Size(151, 64)
        Me.btnEliminarAnexo.TabIndex = 14
        Me.btnEliminarAnexo.Text = "&Eliminar anexo"
        Me.btnEliminarAnexo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminarAnexo.UseVisualStyleBackColor = True
        '
        'btnVerAnexo
        '
        Me.btnVerAnexo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVerAnexo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerAnexo.Image = CType(resources.GetObject("btnVerAnexo.Image"), System.Drawing.Image)
        Me.btnVerAnexo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVerAnexo.Location = New System.Drawing.Point(1212, 597)
        Me.btnVerAnexo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnVerAnexo.Name = "btnVerAnexo"
        Me.btnVerAnexo.Size = New System.Drawing.Size(143, 64)
        Me.btnVerAnexo.TabIndex = 15
        Me.btnVerAnexo.Text = "&Ver anexo"
        Me.btnVerAnexo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerAnexo.UseVisualStyleBackColor = True
        '
        'frmAbcBdp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1534, 789)
        Me.Controls.Add(Me.tabPrincipalAbcBdp)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmAbcBdp"
        Me.Text = "BDP - Información general"
        Me.tabPrincipalAbcBdp.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.tlpBdpPeriodos.ResumeLayout(False)
        Me.tlpBdpPeriodos.PerformLayout()
        CType(Me.dgvListaBdp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInfoPeriodos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.tlpCategorias.ResumeLayout(False)
        Me.tlpCategorias.PerformLayout()
        CType(Me.dgvCategoria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSubcategorias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabPrincipalAbcBdp As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents tlpBdpPeriodos As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents lblSeleccioneAnio As Label
    Friend WithEvents cbAnio As ComboBox
    Friend WithEvents btnCapturarBdp As Button
    Friend WithEvents dgvListaBdp As DataGridView
    Friend WithEvents lblEstatusBDP As Label
    Friend WithEvents cbEstatusBDP As ComboBox
    Friend WithEvents btnRecargarListaBdp As Button
    Friend WithEvents btnEliminarBdp As Button
    Friend WithEvents btnPeriodosBdp As Button
    Friend WithEvents lblPeriodos As Label
    Friend WithEvents dgvInfoPeriodos As DataGridView
    Friend WithEvents btnRefrescarPeriodos As Button
    Friend WithEvents btnModificarPeriodo As Button
    Friend WithEvents btnEliminarPeriodo As Button
    Friend WithEvents btnNuevoPeriodo As Button
    Friend WithEvents tlpCategorias As TableLayoutPanel
    Friend WithEvents lblSeleccioneAnioCateogria As Label
    Friend WithEvents cbAnioCategoria As ComboBox
    Friend WithEvents dgvCategoria As DataGridView
    Friend WithEvents btnNuevaCategoria As Button
    Friend WithEvents btnEliminarCategoria As Button
    Friend WithEvents btnDetalleSubcategoria As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents dgvSubcategorias As DataGridView
    Friend WithEvents btnNuevaSubcategoria As Button
    Friend WithEvents btnEliminarSubcategoria As Button
    Friend WithEvents btnEditarBdp As Button
    Friend WithEvents DgvCatIdCategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvCatNombreCategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvCatPctjeReembolso As DataGridViewTextBoxColumn
    Friend WithEvents DgvCatActivo As DataGridViewCheckBoxColumn
    Friend WithEvents DgvCatFechaCaptura As DataGridViewTextBoxColumn
    Friend WithEvents DgvCatNumSubcategorias As DataGridViewTextBoxColumn
    Friend WithEvents btnSalir As Button
    Friend WithEvents DgvIdBdp As DataGridViewTextBoxColumn
    Friend WithEvents DgvBdpMonto As DataGridViewTextBoxColumn
    Friend WithEvents DgvBdpNoCategorias As DataGridViewTextBoxColumn
    Friend WithEvents DgvBdpDiasPrevios As DataGridViewTextBoxColumn
    Friend WithEvents DgvBdpNoPeriodos As DataGridViewTextBoxColumn
    Friend WithEvents DgvBdpFecha As DataGridViewTextBoxColumn
    Friend WithEvents DgvBdpUsuarioCaptura As DataGridViewTextBoxColumn
    Friend WithEvents DgvBdpEstaActivo As DataGridViewCheckBoxColumn
    Friend WithEvents btnMarcaComoActivo As Button
    Friend WithEvents DgvPerIdPeriodo As DataGridViewTextBoxColumn
    Friend WithEvents DgvPerFechaInicio As DataGridViewTextBoxColumn
    Friend WithEvents DgvPerFechaFin As DataGridViewTextBoxColumn
    Friend WithEvents DgvPerFechaMaxRec As DataGridViewTextBoxColumn
    Friend WithEvents DgvPeriodoFinalizado As DataGridViewCheckBoxColumn
    Friend WithEvents DgvPerUsuario As DataGridViewTextBoxColumn
    Friend WithEvents DgvPerEstatus As DataGridViewCheckBoxColumn
    Friend WithEvents DgvPerFum As DataGridViewTextBoxColumn
    Friend WithEvents btnModificarSubcategoria As Button
    Friend WithEvents btnModificarCategoria As Button
    Friend WithEvents btnCapturarAnexo As Button
    Friend WithEvents btnEliminarAnexo As Button
    Friend WithEvents btnVerAnexo As Button
    Friend WithEvents DgvSubCatId As DataGridViewTextBoxColumn
    Friend WithEvents DgvSubCatCategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvSubCatNombre As DataGridViewTextBoxColumn
    Friend WithEvents DgvSubCatDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents DgvSubCatPctePadre As DataGridViewCheckBoxColumn
    Friend WithEvents DgvSubCatPerso As DataGridViewCheckBoxColumn
    Friend WithEvents DgvSubCatPctjeReembolso As DataGridViewTextBoxColumn
    Friend WithEvents DgvSubCatUsuario As DataGridViewTextBoxColumn
    Friend WithEvents DgvSubCatFum As DataGridViewTextBoxColumn
    Friend WithEvents ClmRequiereAnexo As DataGridViewCheckBoxColumn
    Friend WithEvents ClmAnexoCapturado As DataGridViewCheckBoxColumn
    Friend WithEvents ClmNombreArchivo As DataGridViewTextBoxColumn
    Friend WithEvents DgvSubCatRequiereJustificacion As DataGridViewCheckBoxColumn
    Friend WithEvents DgvSubCatMaxArt As DataGridViewTextBoxColumn
End Class
