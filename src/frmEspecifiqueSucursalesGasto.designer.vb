<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEspecifiqueSucursalesGasto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEspecifiqueSucursalesGasto))
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSucursalesGasto = New System.Windows.Forms.DataGridView()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DgvIdRegion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvRegion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvPctjeGastos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCostoTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvPorcentajeCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlpPrincipal.SuspendLayout()
        CType(Me.dgvSucursalesGasto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.ColumnCount = 4
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpPrincipal.Controls.Add(Me.dgvSucursalesGasto, 1, 1)
        Me.tlpPrincipal.Controls.Add(Me.btnGuardar, 2, 2)
        Me.tlpPrincipal.Controls.Add(Me.Label1, 1, 0)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 3
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 81.81818!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(800, 450)
        Me.tlpPrincipal.TabIndex = 0
        '
        'dgvSucursalesGasto
        '
        Me.dgvSucursalesGasto.AllowUserToAddRows = False
        Me.dgvSucursalesGasto.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSucursalesGasto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSucursalesGasto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvIdRegion, Me.DgvRegion, Me.DgvSucursal, Me.DgvActivo, Me.DgvPctjeGastos, Me.DgvCostoTotal, Me.DgvPorcentajeCosto})
        Me.tlpPrincipal.SetColumnSpan(Me.dgvSucursalesGasto, 2)
        Me.dgvSucursalesGasto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSucursalesGasto.Location = New System.Drawing.Point(83, 43)
        Me.dgvSucursalesGasto.Name = "dgvSucursalesGasto"
        Me.dgvSucursalesGasto.RowHeadersVisible = False
        Me.dgvSucursalesGasto.Size = New System.Drawing.Size(634, 362)
        Me.dgvSucursalesGasto.TabIndex = 0
        '
        'btnGuardar
        '
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(403, 411)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(163, 36)
        Me.btnGuardar.TabIndex = 1
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(83, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(634, 40)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Relación de gastos por sucursal:"
        '
        'DgvIdRegion
        '
        Me.DgvIdRegion.HeaderText = "Region"
        Me.DgvIdRegion.Name = "DgvIdRegion"
        Me.DgvIdRegion.ReadOnly = True
        Me.DgvIdRegion.Visible = False
        '
        'DgvRegion
        '
        Me.DgvRegion.HeaderText = "Region"
        Me.DgvRegion.Name = "DgvRegion"
        Me.DgvRegion.ReadOnly = True
        '
        'DgvSucursal
        '
        Me.DgvSucursal.HeaderText = "Sucursal"
        Me.DgvSucursal.Name = "DgvSucursal"
        Me.DgvSucursal.ReadOnly = True
        '
        'DgvActivo
        '
        Me.DgvActivo.HeaderText = "Gastos"
        Me.DgvActivo.Name = "DgvActivo"
        '
        'DgvPctjeGastos
        '
        Me.DgvPctjeGastos.HeaderText = "Pctje"
        Me.DgvPctjeGastos.Name = "DgvPctjeGastos"
        Me.DgvPctjeGastos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPctjeGastos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DgvCostoTotal
        '
        Me.DgvCostoTotal.HeaderText = "CostoOrdenCompra"
        Me.DgvCostoTotal.Name = "DgvCostoTotal"
        Me.DgvCostoTotal.ReadOnly = True
        '
        'DgvPorcentajeCosto
        '
        Me.DgvPorcentajeCosto.HeaderText = "CostoSucursal"
        Me.DgvPorcentajeCosto.Name = "DgvPorcentajeCosto"
        Me.DgvPorcentajeCosto.ReadOnly = True
        '
        'frmEspecifiqueSucursalesGasto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Name = "frmEspecifiqueSucursalesGasto"
        Me.Text = "Gasto por sucursales:"
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        CType(Me.dgvSucursalesGasto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents dgvSucursalesGasto As DataGridView
    Friend WithEvents btnGuardar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents DgvIdRegion As DataGridViewTextBoxColumn
    Friend WithEvents DgvRegion As DataGridViewTextBoxColumn
    Friend WithEvents DgvSucursal As DataGridViewTextBoxColumn
    Friend WithEvents DgvActivo As DataGridViewCheckBoxColumn
    Friend WithEvents DgvPctjeGastos As DataGridViewTextBoxColumn
    Friend WithEvents DgvCostoTotal As DataGridViewTextBoxColumn
    Friend WithEvents DgvPorcentajeCosto As DataGridViewTextBoxColumn
End Class
