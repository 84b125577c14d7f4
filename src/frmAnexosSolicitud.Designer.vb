<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnexosSolicitud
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnexosSolicitud))
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvListadoAnexos = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnDescargarMuestra = New System.Windows.Forms.Button()
        Me.btnDescargarAnexo = New System.Windows.Forms.Button()
        Me.btnEliminarAnexo = New System.Windows.Forms.Button()
        Me.btnSubirAneo = New System.Windows.Forms.Button()
        Me.ClmIdBdp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmIdSubcategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmIdSolicitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmAnexoMuestra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmAnexoCapturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlpPrincipal.SuspendLayout()
        CType(Me.dgvListadoAnexos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlpPrincipal.Controls.Add(Me.Label1, 1, 1)
        Me.tlpPrincipal.Controls.Add(Me.dgvListadoAnexos, 1, 4)
        Me.tlpPrincipal.Controls.Add(Me.Label2, 1, 2)
        Me.tlpPrincipal.Controls.Add(Me.btnSalir, 1, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnDescargarMuestra, 7, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnDescargarAnexo, 13, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnEliminarAnexo, 16, 17)
        Me.tlpPrincipal.Controls.Add(Me.btnSubirAneo, 10, 17)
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
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(800, 450)
        Me.tlpPrincipal.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label1, 10)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(43, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(394, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Anexos de solicitud {0}:"
        '
        'dgvListadoAnexos
        '
        Me.dgvListadoAnexos.AllowUserToAddRows = False
        Me.dgvListadoAnexos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvListadoAnexos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListadoAnexos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ClmIdBdp, Me.ClmIdSubcategoria, Me.ClmIdSolicitud, Me.ClmRenglon, Me.ClmDescripcion, Me.ClmAnexoMuestra, Me.ClmAnexoCapturado})
        Me.tlpPrincipal.SetColumnSpan(Me.dgvListadoAnexos, 18)
        Me.dgvListadoAnexos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvListadoAnexos.Location = New System.Drawing.Point(43, 91)
        Me.dgvListadoAnexos.Name = "dgvListadoAnexos"
        Me.dgvListadoAnexos.RowHeadersVisible = False
        Me.tlpPrincipal.SetRowSpan(Me.dgvListadoAnexos, 12)
        Me.dgvListadoAnexos.Size = New System.Drawing.Size(714, 258)
        Me.dgvListadoAnexos.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label2, 18)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(43, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(714, 22)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Este cuadro muestra solamente aquellos articulos que requieren anexos, no todos l" & _
    "os artículos de la solicitud"
        '
        'btnSalir
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnSalir, 3)
        Me.btnSalir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(43, 377)
        Me.btnSalir.Name = "btnSalir"
        Me.tlpPrincipal.SetRowSpan(Me.btnSalir, 2)
        Me.btnSalir.Size = New System.Drawing.Size(114, 38)
        Me.btnSalir.TabIndex = 3
        Me.btnSalir.Text = "&Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnDescargarMuestra
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnDescargarMuestra, 3)
        Me.btnDescargarMuestra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDescargarMuestra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDescargarMuestra.Image = CType(resources.GetObject("btnDescargarMuestra.Image"), System.Drawing.Image)
        Me.btnDescargarMuestra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDescargarMuestra.Location = New System.Drawing.Point(283, 377)
        Me.btnDescargarMuestra.Name = "btnDescargarMuestra"
        Me.tlpPrincipal.SetRowSpan(Me.btnDescargarMuestra, 2)
        Me.btnDescargarMuestra.Size = New System.Drawing.Size(114, 38)
        Me.btnDescargarMuestra.TabIndex = 4
        Me.btnDescargarMuestra.Text = "&Descargar plantilla"
        Me.btnDescargarMuestra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDescargarMuestra.UseVisualStyleBackColor = True
        '
        'btnDescargarAnexo
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnDescargarAnexo, 3)
        Me.btnDescargarAnexo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDescargarAnexo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDescargarAnexo.Image = CType(resources.GetObject("btnDescargarAnexo.Image"), System.Drawing.Image)
        Me.btnDescargarAnexo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDescargarAnexo.Location = New System.Drawing.Point(523, 377)
        Me.btnDescargarAnexo.Name = "btnDescargarAnexo"
        Me.tlpPrincipal.SetRowSpan(Me.btnDescargarAnexo, 2)
        Me.btnDescargarAnexo.Size = New System.Drawing.Size(114, 38)
        Me.btnDescargarAnexo.TabIndex = 5
        Me.btnDescargarAnexo.Text = "&Descargar anexo"
        Me.btnDescargarAnexo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDescargarAnexo.UseVisualStyleBackColor = True
        '
        'btnEliminarAnexo
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnEliminarAnexo, 3)
        Me.btnEliminarAnexo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarAnexo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarAnexo.Image = CType(resources.GetObject("btnEliminarAnexo.Image"), System.Drawing.Image)
        Me.btnEliminarAnexo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminarAnexo.Location = New System.Drawing.Point(643, 377)
        Me.btnEliminarAnexo.Name = "btnEliminarAnexo"
        Me.tlpPrincipal.SetRowSpan(Me.btnEliminarAnexo, 2)
        Me.btnEliminarAnexo.Size = New System.Drawing.Size(114, 38)
        Me.btnEliminarAnexo.TabIndex = 6
        Me.btnEliminarAnexo.Text = "&Eliminar anexo"
        Me.btnEliminarAnexo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminarAnexo.UseVisualStyleBackColor = True
        '
        'btnSubirAneo
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnSubirAneo, 3)
        Me.btnSubirAneo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSubirAneo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubirAneo.Image = CType(resources.GetObject("btnSubirAneo.Image"), System.Drawing.Image)
        Me.btnSubirAneo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSubirAneo.Location = New System.Drawing.Point(403, 377)
        Me.btnSubirAneo.Name = "btnSubirAneo"
        Me.tlpPrincipal.SetRowSpan(Me.btnSubirAneo, 2)
        Me.btnSubirAneo.Size = New System.Drawing.Size(114, 38)
        Me.btnSubirAneo.TabIndex = 7
        Me.btnSubirAneo.Text = "&Subir anexo"
        Me.btnSubirAneo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSubirAneo.UseVisualStyleBackColor = True
        '
        'ClmIdBdp
        '
        Me.ClmIdBdp.HeaderText = "IdBdp"
        Me.ClmIdBdp.Name = "ClmIdBdp"
        Me.ClmIdBdp.Visible = False
        '
        'ClmIdSubcategoria
        '
        Me.ClmIdSubcategoria.HeaderText = "IdSubcategoria"
        Me.ClmIdSubcategoria.Name = "ClmIdSubcategoria"
        Me.ClmIdSubcategoria.Visible = False
        '
        'ClmIdSolicitud
        '
        Me.ClmIdSolicitud.HeaderText = "IdSolicitud"
        Me.ClmIdSolicitud.Name = "ClmIdSolicitud"
        '
        'ClmRenglon
        '
        Me.ClmRenglon.HeaderText = "Ren"
        Me.ClmRenglon.Name = "ClmRenglon"
        '
        'ClmDescripcion
        '
        Me.ClmDescripcion.HeaderText = "Descripcion"
        Me.ClmDescripcion.Name = "ClmDescripcion"
        '
        'ClmAnexoMuestra
        '
        Me.ClmAnexoMuestra.HeaderText = "Anexo requerido"
        Me.ClmAnexoMuestra.Name = "ClmAnexoMuestra"
        '
        'ClmAnexoCapturado
        '
        Me.ClmAnexoCapturado.HeaderText = "Archivo incluido"
        Me.ClmAnexoCapturado.Name = "ClmAnexoCapturado"
        '
        'frmAnexosSolicitud
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Name = "frmAnexosSolicitud"
        Me.Text = "Anexos de solicitud"
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        CType(Me.dgvListadoAnexos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvListadoAnexos As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents btnSalir As Button
    Friend WithEvents btnDescargarMuestra As Button
    Friend WithEvents btnDescargarAnexo As Button
    Friend WithEvents btnEliminarAnexo As Button
    Friend WithEvents btnSubirAneo As Button
    Friend WithEvents ClmIdBdp As DataGridViewTextBoxColumn
    Friend WithEvents ClmIdSubcategoria As DataGridViewTextBoxColumn
    Friend WithEvents ClmIdSolicitud As DataGridViewTextBoxColumn
    Friend WithEvents ClmRenglon As DataGridViewTextBoxColumn
    Friend WithEvents ClmDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ClmAnexoMuestra As DataGridViewTextBoxColumn
    Friend WithEvents ClmAnexoCapturado As DataGridViewTextBoxColumn
End Class
