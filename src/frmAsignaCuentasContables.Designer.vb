<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAsignaCuentasContables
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAsignaCuentasContables))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbBdp = New System.Windows.Forms.ComboBox()
        Me.btnCerrarForma = New System.Windows.Forms.Button()
        Me.dgvCuentasContables = New System.Windows.Forms.DataGridView()
        Me.DgvEsCategoria = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvEsSubcategoria = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSubcategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCtaContable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvNombreCtaContable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvEsAcreedora = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvBtnEliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbCategoriaSubcat = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnGuardarRelacion = New System.Windows.Forms.Button()
        Me.txtCuentaContable = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tlpCapturaBD.SuspendLayout()
        CType(Me.dgvCuentasContables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 0, 1)
        Me.tlpCapturaBD.Controls.Add(Me.cbBdp, 2, 1)
        Me.tlpCapturaBD.Controls.Add(Me.btnCerrarForma, 8, 9)
        Me.tlpCapturaBD.Controls.Add(Me.dgvCuentasContables, 0, 4)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 0, 2)
        Me.tlpCapturaBD.Controls.Add(Me.cbCategoriaSubcat, 2, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label3, 5, 2)
        Me.tlpCapturaBD.Controls.Add(Me.btnGuardarRelacion, 9, 2)
        Me.tlpCapturaBD.Controls.Add(Me.txtCuentaContable, 6, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label4, 0, 0)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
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
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpCapturaBD.Size = New System.Drawing.Size(1266, 737)
        Me.tlpCapturaBD.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 73)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Seleccionar un año:"
        '
        'cbBdp
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbBdp, 3)
        Me.cbBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbBdp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBdp.FormattingEnabled = True
        Me.cbBdp.Location = New System.Drawing.Point(256, 78)
        Me.cbBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbBdp.Name = "cbBdp"
        Me.cbBdp.Size = New System.Drawing.Size(370, 28)
        Me.cbBdp.TabIndex = 1
        '
        'btnCerrarForma
        '
        Me.btnCerrarForma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCerrarForma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrarForma.Image = CType(resources.GetObject("btnCerrarForma.Image"), System.Drawing.Image)
        Me.btnCerrarForma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCerrarForma.Location = New System.Drawing.Point(1012, 662)
        Me.btnCerrarForma.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCerrarForma.Name = "btnCerrarForma"
        Me.btnCerrarForma.Size = New System.Drawing.Size(118, 70)
        Me.btnCerrarForma.TabIndex = 3
        Me.btnCerrarForma.Text = "&Cerrar"
        Me.btnCerrarForma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCerrarForma.UseVisualStyleBackColor = True
        '
        'dgvCuentasContables
        '
        Me.dgvCuentasContables.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCuentasContables.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvCuentasContables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCuentasContables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvEsCategoria, Me.DgvEsSubcategoria, Me.DgvCategoria, Me.DgvSubcategoria, Me.DgvNombre, Me.DgvCtaContable, Me.DgvNombreCtaContable, Me.DgvEsAcreedora, Me.DgvBtnEliminar})
        Me.tlpCapturaBD.SetColumnSpan(Me.dgvCuentasContables, 10)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCuentasContables.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCuentasContables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCuentasContables.Location = New System.Drawing.Point(4, 297)
        Me.dgvCuentasContables.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvCuentasContables.Name = "dgvCuentasContables"
        Me.dgvCuentasContables.RowHeadersVisible = False
        Me.dgvCuentasContables.RowHeadersWidth = 62
        Me.tlpCapturaBD.SetRowSpan(Me.dgvCuentasContables, 5)
        Me.dgvCuentasContables.Size = New System.Drawing.Size(1258, 355)
        Me.dgvCuentasContables.TabIndex = 5
        '
        'DgvEsCategoria
        '
        Me.DgvEsCategoria.HeaderText = "EsCategoria"
        Me.DgvEsCategoria.MinimumWidth = 8
        Me.DgvEsCategoria.Name = "DgvEsCategoria"
        Me.DgvEsCategoria.ReadOnly = True
        Me.DgvEsCategoria.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEsCategoria.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DgvEsSubcategoria
        '
        Me.DgvEsSubcategoria.HeaderText = "EsSubcategoria"
        Me.DgvEsSubcategoria.MinimumWidth = 8
        Me.DgvEsSubcategoria.Name = "DgvEsSubcategoria"
        Me.DgvEsSubcategoria.ReadOnly = True
        '
        'DgvCategoria
        '
        Me.DgvCategoria.HeaderText = "Categoria"
        Me.DgvCategoria.MinimumWidth = 8
        Me.DgvCategoria.Name = "DgvCategoria"
        Me.DgvCategoria.ReadOnly = True
        '
        'DgvSubcategoria
        '
        Me.DgvSubcategoria.HeaderText = "Subcategoria"
        Me.DgvSubcategoria.MinimumWidth = 8
        Me.DgvSubcategoria.Name = "DgvSubcategoria"
        Me.DgvSubcategoria.ReadOnly = True
        '
        'DgvNombre
        '
        Me.DgvNombre.HeaderText = "Nombre"
        Me.DgvNombre.MinimumWidth = 8
        Me.DgvNombre.Name = "DgvNombre"
        Me.DgvNombre.ReadOnly = True
        '
        'DgvCtaContable
        '
        Me.DgvCtaContable.HeaderText = "CtaContable"
        Me.DgvCtaContable.MinimumWidth = 8
        Me.DgvCtaContable.Name = "DgvCtaContable"
        Me.DgvCtaContable.ReadOnly = True
        '
        'DgvNombreCtaContable
        '
        Me.DgvNombreCtaContable.HeaderText = "NombreCtaContable"
        Me.DgvNombreCtaContable.MinimumWidth = 8
        Me.DgvNombreCtaContable.Name = "DgvNombreCtaContable"
        Me.DgvNombreCtaContable.ReadOnly = True
        '
        'DgvEsAcreedora
        '
        Me.DgvEsAcreedora.HeaderText = "EsAcreedora"
        Me.DgvEsAcreedora.MinimumWidth = 8
        Me.DgvEsAcreedora.Name = "DgvEsAcreedora"
        Me.DgvEsAcreedora.ReadOnly = True
        '
        'DgvBtnEliminar
        '
        Me.DgvBtnEliminar.HeaderText = "Eliminar"
        Me.DgvBtnEliminar.MinimumWidth = 8
        Me.DgvBtnEliminar.Name = "DgvBtnEliminar"
        Me.DgvBtnEliminar.Text = "Eliminar"
        Me.DgvBtnEliminar.ToolTipText = "Elimina la relación categoría-cuenta contable"
        Me.DgvBtnEliminar.UseColumnTextForButtonValue = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 146)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 73)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Selecciona una categoría o subcategoría:"
        '
        'cbCategoriaSubcat
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbCategoriaSubcat, 3)
        Me.cbCategoriaSubcat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCategoriaSubcat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategoriaSubcat.FormattingEnabled = True
        Me.cbCategoriaSubcat.Location = New System.Drawing.Point(256, 151)
        Me.cbCategoriaSubcat.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbCategoriaSubcat.Name = "cbCategoriaSubcat"
        Me.cbCategoriaSubcat.Size = New System.Drawing.Size(370, 28)
        Me.cbCategoriaSubcat.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(634, 146)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 73)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Ingrese cuenta contable:"
        '
        'btnGuardarRelacion
        '
        Me.btnGuardarRelacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardarRelacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardarRelacion.Image = CType(resources.GetObject("btnGuardarRelacion.Image"), System.Drawing.Image)
        Me.btnGuardarRelacion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardarRelacion.Location = New System.Drawing.Point(1138, 151)
        Me.btnGuardarRelacion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGuardarRelacion.Name = "btnGuardarRelacion"
        Me.btnGuardarRelacion.Size = New System.Drawing.Size(124, 63)
        Me.btnGuardarRelacion.TabIndex = 9
        Me.btnGuardarRelacion.Text = "&Agregar"
        Me.btnGuardarRelacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardarRelacion.UseVisualStyleBackColor = True
        '
        'txtCuentaContable
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtCuentaContable, 3)
        Me.txtCuentaContable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCuentaContable.Location = New System.Drawing.Point(760, 151)
        Me.txtCuentaContable.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCuentaContable.Name = "txtCuentaContable"
        Me.txtCuentaContable.Size = New System.Drawing.Size(370, 26)
        Me.txtCuentaContable.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label4, 4)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 0)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(496, 73)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "BDP - Asignación de cuentas contables:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAsignaCuentasContables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1266, 737)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmAsignaCuentasContables"
        Me.Text = "Asignación de cuentas contables:"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        CType(Me.dgvCuentasContables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpCapturaBD As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents cbBdp As ComboBox
    Friend WithEvents btnCerrarForma As Button
    Friend WithEvents dgvCuentasContables As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents cbCategoriaSubcat As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnGuardarRelacion As Button
    Friend WithEvents txtCuentaContable As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DgvEsCategoria As DataGridViewCheckBoxColumn
    Friend WithEvents DgvEsSubcategoria As DataGridViewCheckBoxColumn
    Friend WithEvents DgvCategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvSubcategoria As DataGridViewTextBoxColumn
    Friend WithEvents DgvNombre As DataGridViewTextBoxColumn
    Friend WithEvents DgvCtaContable As DataGridViewTextBoxColumn
    Friend WithEvents DgvNombreCtaContable As DataGridViewTextBoxColumn
    Friend WithEvents DgvEsAcreedora As DataGridViewCheckBoxColumn
    Friend WithEvents DgvBtnEliminar As DataGridViewButtonColumn
End Class
