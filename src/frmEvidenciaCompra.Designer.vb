<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvidenciaCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvidenciaCompra))
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNoFactura = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.imgContainer = New System.Windows.Forms.PictureBox()
        Me.dgvArticulos = New System.Windows.Forms.DataGridView()
        Me.DgvFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvTipoEvidencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvNoFactura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvArchivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbArticulo = New System.Windows.Forms.ComboBox()
        Me.btnExaminar = New System.Windows.Forms.Button()
        Me.lblArticuloSeleccionado = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.txtNoFactura = New System.Windows.Forms.TextBox()
        Me.lblFechaFactura = New System.Windows.Forms.Label()
        Me.dtFechaFactura = New System.Windows.Forms.DateTimePicker()
        Me.tlpPrincipal.SuspendLayout()
        CType(Me.imgContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlpPrincipal.Controls.Add(Me.lblNoFactura, 12, 14)
        Me.tlpPrincipal.Controls.Add(Me.Label1, 1, 1)
        Me.tlpPrincipal.Controls.Add(Me.imgContainer, 12, 1)
        Me.tlpPrincipal.Controls.Add(Me.dgvArticulos, 1, 4)
        Me.tlpPrincipal.Controls.Add(Me.Label2, 12, 12)
        Me.tlpPrincipal.Controls.Add(Me.cbArticulo, 12, 13)
        Me.tlpPrincipal.Controls.Add(Me.btnExaminar, 17, 13)
        Me.tlpPrincipal.Controls.Add(Me.lblArticuloSeleccionado, 12, 18)
        Me.tlpPrincipal.Controls.Add(Me.btnGuardar, 17, 16)
        Me.tlpPrincipal.Controls.Add(Me.btnConsultar, 6, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnEliminar, 9, 17)
        Me.tlpPrincipal.Controls.Add(Me.txtNoFactura, 12, 15)
        Me.tlpPrincipal.Controls.Add(Me.lblFechaFactura, 12, 16)
        Me.tlpPrincipal.Controls.Add(Me.dtFechaFactura, 12, 17)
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
        Me.tlpPrincipal.Size = New System.Drawing.Size(1031, 407)
        Me.tlpPrincipal.TabIndex = 2
        '
        'lblNoFactura
        '
        Me.lblNoFactura.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.lblNoFactura, 4)
        Me.lblNoFactura.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNoFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoFactura.Location = New System.Drawing.Point(615, 280)
        Me.lblNoFactura.Name = "lblNoFactura"
        Me.lblNoFactura.Size = New System.Drawing.Size(198, 20)
        Me.lblNoFactura.TabIndex = 12
        Me.lblNoFactura.Text = "No factura:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label1, 10)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(54, 20)
        Me.Label1.Name = "Label1"
        Me.tlpPrincipal.SetRowSpan(Me.Label1, 2)
        Me.Label1.Size = New System.Drawing.Size(504, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Captura/Consulta de evidencia"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgContainer
        '
        Me.tlpPrincipal.SetColumnSpan(Me.imgContainer, 7)
        Me.imgContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgContainer.Location = New System.Drawing.Point(615, 23)
        Me.imgContainer.Name = "imgContainer"
        Me.tlpPrincipal.SetRowSpan(Me.imgContainer, 11)
        Me.imgContainer.Size = New System.Drawing.Size(351, 214)
        Me.imgContainer.TabIndex = 3
        Me.imgContainer.TabStop = False
        '
        'dgvArticulos
        '
        Me.dgvArticulos.AllowUserToAddRows = False
        Me.dgvArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvFolio, Me.DgvTipoEvidencia, Me.DgvDescripcion, Me.DgvNoFactura, Me.DgvCantidad, Me.DgvArchivo})
        Me.tlpPrincipal.SetColumnSpan(Me.dgvArticulos, 10)
        Me.dgvArticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvArticulos.Location = New System.Drawing.Point(54, 83)
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.RowHeadersVisible = False
        Me.dgvArticulos.RowHeadersWidth = 62
        Me.tlpPrincipal.SetRowSpan(Me.dgvArticulos, 12)
        Me.dgvArticulos.Size = New System.Drawing.Size(504, 234)
        Me.dgvArticulos.TabIndex = 4
        '
        'DgvFolio
        '
        Me.DgvFolio.HeaderText = "Folio"
        Me.DgvFolio.MinimumWidth = 8
        Me.DgvFolio.Name = "DgvFolio"
        Me.DgvFolio.ReadOnly = True
        Me.DgvFolio.Width = 150
        '
        'DgvTipoEvidencia
        '
        Me.DgvTipoEvidencia.HeaderText = "TipoEvidencia"
        Me.DgvTipoEvidencia.MinimumWidth = 8
        Me.DgvTipoEvidencia.Name = "DgvTipoEvidencia"
        Me.DgvTipoEvidencia.ReadOnly = True
        Me.DgvTipoEvidencia.Width = 150
        '
        'DgvDescripcion
        '
        Me.DgvDescripcion.HeaderText = "Descripcion"
        Me.DgvDescripcion.MinimumWidth = 8
        Me.DgvDescripcion.Name = "DgvDescripcion"
        Me.DgvDescripcion.ReadOnly = True
        Me.DgvDescripcion.Width = 150
        '
        'DgvNoFactura
        '
        Me.DgvNoFactura.HeaderText = "No. Factura"
        Me.DgvNoFactura.MinimumWidth = 8
        Me.DgvNoFactura.Name = "DgvNoFactura"
        Me.DgvNoFactura.ReadOnly = True
        Me.DgvNoFactura.Width = 150
        '
        'DgvCantidad
        '
        Me.DgvCantidad.HeaderText = "Cantidad"
        Me.DgvCantidad.MinimumWidth = 8
        Me.DgvCantidad.Name = "DgvCantidad"
        Me.DgvCantidad.ReadOnly = True
        Me.DgvCantidad.Width = 150
        '
        'DgvArchivo
        '
        Me.DgvArchivo.HeaderText = "Archivo"
        Me.DgvArchivo.MinimumWidth = 8
        Me.DgvArchivo.Name = "DgvArchivo"
        Me.DgvArchivo.ReadOnly = True
        Me.DgvArchivo.Width = 150
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label2, 4)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(615, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(198, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Artículo"
        '
        'cbArticulo
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbArticulo, 4)
        Me.cbArticulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbArticulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbArticulo.FormattingEnabled = True
        Me.cbArticulo.Location = New System.Drawing.Point(615, 263)
        Me.cbArticulo.Name = "cbArticulo"
        Me.cbArticulo.Size = New System.Drawing.Size(198, 21)
        Me.cbArticulo.TabIndex = 6
        '
        'btnExaminar
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnExaminar, 2)
        Me.btnExaminar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExaminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExaminar.Image = CType(resources.GetObject("btnExaminar.Image"), System.Drawing.Image)
        Me.btnExaminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExaminar.Location = New System.Drawing.Point(870, 263)
        Me.btnExaminar.Name = "btnExaminar"
        Me.tlpPrincipal.SetRowSpan(Me.btnExaminar, 2)
        Me.btnExaminar.Size = New System.Drawing.Size(96, 34)
        Me.btnExaminar.TabIndex = 7
        Me.btnExaminar.Text = "&Examinar"
        Me.btnExaminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExaminar.UseVisualStyleBackColor = True
        '
        'lblArticuloSeleccionado
        '
        Me.lblArticuloSeleccionado.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.lblArticuloSeleccionado, 4)
        Me.lblArticuloSeleccionado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblArticuloSeleccionado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticuloSeleccionado.Location = New System.Drawing.Point(615, 360)
        Me.lblArticuloSeleccionado.Name = "lblArticuloSeleccionado"
        Me.tlpPrincipal.SetRowSpan(Me.lblArticuloSeleccionado, 2)
        Me.lblArticuloSeleccionado.Size = New System.Drawing.Size(198, 47)
        Me.lblArticuloSeleccionado.TabIndex = 8
        Me.lblArticuloSeleccionado.Text = "Artículo seleccionado:"
        '
        'btnGuardar
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnGuardar, 2)
        Me.btnGuardar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(870, 323)
        Me.btnGuardar.Name = "btnGuardar"
        Me.tlpPrincipal.SetRowSpan(Me.btnGuardar, 2)
        Me.btnGuardar.Size = New System.Drawing.Size(96, 34)
        Me.btnGuardar.TabIndex = 9
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnConsultar, 2)
        Me.btnConsultar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsultar.Location = New System.Drawing.Point(309, 343)
        Me.btnConsultar.Name = "btnConsultar"
        Me.tlpPrincipal.SetRowSpan(Me.btnConsultar, 2)
        Me.btnConsultar.Size = New System.Drawing.Size(96, 34)
        Me.btnConsultar.TabIndex = 10
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnEliminar, 2)
        Me.btnEliminar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.Location = New System.Drawing.Point(462, 343)
        Me.btnEliminar.Name = "btnEliminar"
        Me.tlpPrincipal.SetRowSpan(Me.btnEliminar, 2)
        Me.btnEliminar.Size = New System.Drawing.Size(96, 34)
        Me.btnEliminar.TabIndex = 11
        Me.btnEliminar.Text = "&Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'txtNoFactura
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtNoFactura, 4)
        Me.txtNoFactura.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNoFactura.Location = New System.Drawing.Point(615, 303)
        Me.txtNoFactura.Name = "txtNoFactura"
        Me.txtNoFactura.Size = New System.Drawing.Size(198, 20)
        Me.txtNoFactura.TabIndex = 13
        '
        'lblFechaFactura
        '
        Me.lblFechaFactura.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.lblFechaFactura, 4)
        Me.lblFechaFactura.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFechaFactura.Location = New System.Drawing.Point(615, 320)
        Me.lblFechaFactura.Name = "lblFechaFactura"
        Me.lblFechaFactura.Size = New System.Drawing.Size(198, 20)
        Me.lblFechaFactura.TabIndex = 14
        Me.lblFechaFactura.Text = "Fecha de factura:"
        Me.lblFechaFactura.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'dtFechaFactura
        '
        Me.tlpPrincipal.SetColumnSpan(Me.dtFechaFactura, 4)
        Me.dtFechaFactura.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaFactura.Location = New System.Drawing.Point(615, 343)
        Me.dtFechaFactura.Name = "dtFechaFactura"
        Me.dtFechaFactura.Size = New System.Drawing.Size(198, 20)
        Me.dtFechaFactura.TabIndex = 15
        '
        'frmEvidenciaCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1031, 407)
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Name = "frmEvidenciaCompra"
        Me.Text = "Captura de evidencia:"
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        CType(Me.imgContainer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents imgContainer As PictureBox
    Friend WithEvents dgvArticulos As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents cbArticulo As ComboBox
    Friend WithEvents btnExaminar As Button
    Friend WithEvents lblArticuloSeleccionado As Label
    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnConsultar As Button
    Friend WithEvents btnEliminar As Button
    Friend WithEvents lblNoFactura As Label
    Friend WithEvents txtNoFactura As TextBox
    Friend WithEvents DgvFolio As DataGridViewTextBoxColumn
    Friend WithEvents DgvTipoEvidencia As DataGridViewTextBoxColumn
    Friend WithEvents DgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents DgvNoFactura As DataGridViewTextBoxColumn
    Friend WithEvents DgvCantidad As DataGridViewTextBoxColumn
    Friend WithEvents DgvArchivo As DataGridViewTextBoxColumn
    Friend WithEvents lblFechaFactura As Label
    Friend WithEvents dtFechaFactura As DateTimePicker
End Class
