<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaProyeccionVta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportaProyeccionVta))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtMovimiento = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblEjercicio = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblVendedor = New System.Windows.Forms.Label()
        Me.lblMes = New System.Windows.Forms.Label()
        Me.FrameOpciones = New System.Windows.Forms.GroupBox()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.cmdImportar = New System.Windows.Forms.Button()
        Me.CmdRevisar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnidadVta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_fc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProyxUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProyxLts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dialogo = New System.Windows.Forms.OpenFileDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox6.SuspendLayout()
        Me.FrameOpciones.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(428, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(46, 13)
        Me.Label27.TabIndex = 313
        Me.Label27.Text = "Ejercicio"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(576, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(26, 13)
        Me.Label22.TabIndex = 312
        Me.Label22.Text = "Mes"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(4, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 311
        Me.Label21.Text = "Vendedor"
        '
        'TxtMovimiento
        '
        Me.TxtMovimiento.BackColor = System.Drawing.Color.White
        Me.TxtMovimiento.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtMovimiento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMovimiento.Enabled = False
        Me.TxtMovimiento.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TxtMovimiento.Location = New System.Drawing.Point(759, 13)
        Me.TxtMovimiento.Multiline = True
        Me.TxtMovimiento.Name = "TxtMovimiento"
        Me.TxtMovimiento.Size = New System.Drawing.Size(157, 21)
        Me.TxtMovimiento.TabIndex = 314
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(694, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 315
        Me.Label1.Text = "Movimiento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.Label4.Location = New System.Drawing.Point(252, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(418, 17)
        Me.Label4.TabIndex = 318
        Me.Label4.Text = "El Formato del archivo debe tener el siguiente formato de columnas"
        '
        'lblEjercicio
        '
        Me.lblEjercicio.AutoSize = True
        Me.lblEjercicio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEjercicio.Location = New System.Drawing.Point(477, 12)
        Me.lblEjercicio.Name = "lblEjercicio"
        Me.lblEjercicio.Size = New System.Drawing.Size(55, 16)
        Me.lblEjercicio.TabIndex = 319
        Me.lblEjercicio.Text = "000000"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.lblVendedor)
        Me.GroupBox6.Controls.Add(Me.lblMes)
        Me.GroupBox6.Controls.Add(Me.lblEjercicio)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.TxtMovimiento)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox6.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(921, 96)
        Me.GroupBox6.TabIndex = 374
        Me.GroupBox6.TabStop = False
        '
        'lblVendedor
        '
        Me.lblVendedor.AutoSize = True
        Me.lblVendedor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendedor.Location = New System.Drawing.Point(68, 11)
        Me.lblVendedor.Name = "lblVendedor"
        Me.lblVendedor.Size = New System.Drawing.Size(55, 16)
        Me.lblVendedor.TabIndex = 393
        Me.lblVendedor.Text = "000000"
        '
        'lblMes
        '
        Me.lblMes.AutoSize = True
        Me.lblMes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMes.Location = New System.Drawing.Point(620, 13)
        Me.lblMes.Name = "lblMes"
        Me.lblMes.Size = New System.Drawing.Size(55, 16)
        Me.lblMes.TabIndex = 392
        Me.lblMes.Text = "000000"
        '
        'FrameOpciones
        '
        Me.FrameOpciones.Controls.Add(Me.CmdCancela)
        Me.FrameOpciones.Controls.Add(Me.cmdImportar)
        Me.FrameOpciones.Controls.Add(Me.CmdRevisar)
        Me.FrameOpciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameOpciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameOpciones.Location = New System.Drawing.Point(0, 418)
        Me.FrameOpciones.Name = "FrameOpciones"
        Me.FrameOpciones.Size = New System.Drawing.Size(921, 97)
        Me.FrameOpciones.TabIndex = 376
        Me.FrameOpciones.TabStop = False
        '
        'CmdCancela
        '
        Me.CmdCancela.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CmdCancela.ForeColor = System.Drawing.Color.MediumBlue
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdCancela.Location = New System.Drawing.Point(536, 32)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(101, 53)
        Me.CmdCancela.TabIndex = 595
        Me.CmdCancela.Text = "      Regresar"
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'cmdImportar
        '
        Me.cmdImportar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdImportar.BackColor = System.Drawing.Color.White
        Me.cmdImportar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdImportar.Enabled = False
        Me.cmdImportar.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cmdImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.cmdImportar.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmdImportar.Image = CType(resources.GetObject("cmdImportar.Image"), System.Drawing.Image)
        Me.cmdImportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportar.Location = New System.Drawing.Point(431, 33)
        Me.cmdImportar.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdImportar.Name = "cmdImportar"
        Me.cmdImportar.Size = New System.Drawing.Size(101, 52)
        Me.cmdImportar.TabIndex = 594
        Me.cmdImportar.Text = "      Importar"
        Me.cmdImportar.UseVisualStyleBackColor = False
        '
        'CmdRevisar
        '
        Me.CmdRevisar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CmdRevisar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdRevisar.BackColor = System.Drawing.Color.White
        Me.CmdRevisar.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CmdRevisar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRevisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRevisar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRevisar.ForeColor = System.Drawing.Color.MediumBlue
        Me.CmdRevisar.Image = CType(resources.GetObject("CmdRevisar.Image"), System.Drawing.Image)
        Me.CmdRevisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdRevisar.Location = New System.Drawing.Point(323, 34)
        Me.CmdRevisar.Name = "CmdRevisar"
        Me.CmdRevisar.Size = New System.Drawing.Size(103, 52)
        Me.CmdRevisar.TabIndex = 593
        Me.CmdRevisar.Text = "      Cargar"
        Me.CmdRevisar.UseVisualStyleBackColor = False
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(85, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MediumBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.ColumnHeadersHeight = 29
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId_Sucursal, Me.ColId_Cliente, Me.ColNomCliente, Me.col_id_art, Me.ColArticulo, Me.ColUnidadVta, Me.col_fc, Me.ColFactor, Me.ColProyxUnidad, Me.ColProyxLts})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.EnableHeadersVisualStyles = False
        Me.Grid.GridColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Grid.Location = New System.Drawing.Point(0, 96)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersVisible = False
        Me.Grid.RowHeadersWidth = 51
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(921, 322)
        Me.Grid.TabIndex = 377
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.DataPropertyName = "Id_Sucursal"
        Me.ColId_Sucursal.HeaderText = "Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.ReadOnly = True
        Me.ColId_Sucursal.Width = 86
        '
        'ColId_Cliente
        '
        Me.ColId_Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Cliente.DataPropertyName = "Id_Cliente"
        Me.ColId_Cliente.HeaderText = "Id_Cliente"
        Me.ColId_Cliente.MinimumWidth = 6
        Me.ColId_Cliente.Name = "ColId_Cliente"
        Me.ColId_Cliente.ReadOnly = True
        Me.ColId_Cliente.Width = 93
        '
        'ColNomCliente
        '
        Me.ColNomCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNomCliente.DataPropertyName = "NomCliente"
        Me.ColNomCliente.HeaderText = "Cliente"
        Me.ColNomCliente.Name = "ColNomCliente"
        Me.ColNomCliente.ReadOnly = True
        Me.ColNomCliente.Width = 74
        '
        'col_id_art
        '
        Me.col_id_art.HeaderText = "Id Articulo"
        Me.col_id_art.Name = "col_id_art"
        Me.col_id_art.ReadOnly = True
        '
        'ColArticulo
        '
        Me.ColArticulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColArticulo.DataPropertyName = "Articulo"
        Me.ColArticulo.HeaderText = "Articulo"
        Me.ColArticulo.Name = "ColArticulo"
        Me.ColArticulo.ReadOnly = True
        Me.ColArticulo.Width = 78
        '
        'ColUnidadVta
        '
        Me.ColUnidadVta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColUnidadVta.DataPropertyName = "UnidadVta"
        Me.ColUnidadVta.HeaderText = "Unidad Vta"
        Me.ColUnidadVta.Name = "ColUnidadVta"
        Me.ColUnidadVta.ReadOnly = True
        Me.ColUnidadVta.Width = 101
        '
        'col_fc
        '
        Me.col_fc.HeaderText = "FC"
        Me.col_fc.Name = "col_fc"
        Me.col_fc.ReadOnly = True
        '
        'ColFactor
        '
        Me.ColFactor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFactor.DataPropertyName = "Factor"
        Me.ColFactor.HeaderText = "Facturado Lts"
        Me.ColFactor.Name = "ColFactor"
        Me.ColFactor.ReadOnly = True
        Me.ColFactor.Width = 118
        '
        'ColProyxUnidad
        '
        Me.ColProyxUnidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColProyxUnidad.DataPropertyName = "ProyxUnidad"
        Me.ColProyxUnidad.HeaderText = "Proyectados x Unidad"
        Me.ColProyxUnidad.Name = "ColProyxUnidad"
        Me.ColProyxUnidad.ReadOnly = True
        Me.ColProyxUnidad.Width = 169
        '
        'ColProyxLts
        '
        Me.ColProyxLts.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColProyxLts.DataPropertyName = "ProyxLts"
        Me.ColProyxLts.HeaderText = "Proyectados x Lts"
        Me.ColProyxLts.MinimumWidth = 6
        Me.ColProyxLts.Name = "ColProyxLts"
        Me.ColProyxLts.ReadOnly = True
        Me.ColProyxLts.Width = 143
        '
        'Dialogo
        '
        Me.Dialogo.FileName = "OpenFileDialog1"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'frmImportaProyeccionVta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(921, 515)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.FrameOpciones)
        Me.Controls.Add(Me.GroupBox6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportaProyeccionVta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importar Proyeccion Venta"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.FrameOpciones.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label27 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents TxtMovimiento As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblEjercicio As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents FrameOpciones As GroupBox
    Private WithEvents CmdRegresar As Button
    Friend WithEvents lblVendedor As Label
    Friend WithEvents lblMes As Label
    Friend WithEvents Grid As DataGridView
    Friend WithEvents Dialogo As OpenFileDialog
    Private WithEvents CmdRevisar As Button
    Friend WithEvents cmdImportar As Button
    Friend WithEvents CmdCancela As Button
    Friend WithEvents ColId_Sucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Cliente As DataGridViewTextBoxColumn
    Friend WithEvents ColNomCliente As DataGridViewTextBoxColumn
    Friend WithEvents col_id_art As DataGridViewTextBoxColumn
    Friend WithEvents ColArticulo As DataGridViewTextBoxColumn
    Friend WithEvents ColUnidadVta As DataGridViewTextBoxColumn
    Friend WithEvents col_fc As DataGridViewTextBoxColumn
    Friend WithEvents ColFactor As DataGridViewTextBoxColumn
    Friend WithEvents ColProyxUnidad As DataGridViewTextBoxColumn
    Friend WithEvents ColProyxLts As DataGridViewTextBoxColumn
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
