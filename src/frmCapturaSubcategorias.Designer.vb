<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapturaSubcategorias
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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

    'NOTA: El Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapturaSubcategorias))
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbReembolsoCategoria = New System.Windows.Forms.RadioButton()
        Me.rbReembolsoPersonalizado = New System.Windows.Forms.RadioButton()
        Me.txtReembolsoPersonalizado = New System.Windows.Forms.TextBox()
        Me.btnGuardarSubcategoria = New System.Windows.Forms.Button()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.cbCategoria = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxRequiereAnexo = New System.Windows.Forms.CheckBox()
        Me.cbxRequiereJustificacion = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMaxJustificacion = New System.Windows.Forms.TextBox()
        Me.tlpCapturaBD.SuspendLayout()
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
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 1, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 1, 1)
        Me.tlpCapturaBD.Controls.Add(Me.Label3, 1, 2)
        Me.tlpCapturaBD.Controls.Add(Me.rbReembolsoCategoria, 1, 5)
        Me.tlpCapturaBD.Controls.Add(Me.rbReembolsoPersonalizado, 1, 6)
        Me.tlpCapturaBD.Controls.Add(Me.txtReembolsoPersonalizado, 4, 7)
        Me.tlpCapturaBD.Controls.Add(Me.btnGuardarSubcategoria, 2, 9)
        Me.tlpCapturaBD.Controls.Add(Me.txtNombre, 3, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtDescripcion, 3, 2)
        Me.tlpCapturaBD.Controls.Add(Me.cbCategoria, 3, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label4, 1, 7)
        Me.tlpCapturaBD.Controls.Add(Me.cbxRequiereAnexo, 2, 4)
        Me.tlpCapturaBD.Controls.Add(Me.cbxRequiereJustificacion, 1, 8)
        Me.tlpCapturaBD.Controls.Add(Me.Label5, 4, 8)
        Me.tlpCapturaBD.Controls.Add(Me.txtMaxJustificacion, 7, 8)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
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
        Me.tlpCapturaBD.Size = New System.Drawing.Size(388, 500)
        Me.tlpCapturaBD.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(41, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 50)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Categoría:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(41, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 50)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nombre:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(41, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 50)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Descripción:"
        '
        'rbReembolsoCategoria
        '
        Me.rbReembolsoCategoria.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.rbReembolsoCategoria, 7)
        Me.rbReembolsoCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbReembolsoCategoria.Location = New System.Drawing.Point(41, 253)
        Me.rbReembolsoCategoria.Name = "rbReembolsoCategoria"
        Me.rbReembolsoCategoria.Size = New System.Drawing.Size(260, 44)
        Me.rbReembolsoCategoria.TabIndex = 3
        Me.rbReembolsoCategoria.TabStop = True
        Me.rbReembolsoCategoria.Text = "Usa % reembolso de la categoría"
        Me.rbReembolsoCategoria.UseVisualStyleBackColor = True
        '
        'rbReembolsoPersonalizado
        '
        Me.rbReembolsoPersonalizado.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.rbReembolsoPersonalizado, 7)
        Me.rbReembolsoPersonalizado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbReembolsoPersonalizado.Location = New System.Drawing.Point(41, 303)
        Me.rbReembolsoPersonalizado.Name = "rbReembolsoPersonalizado"
        Me.rbReembolsoPersonalizado.Size = New System.Drawing.Size(260, 44)
        Me.rbReembolsoPersonalizado.TabIndex = 4
        Me.rbReembolsoPersonalizado.TabStop = True
        Me.rbReembolsoPersonalizado.Text = "Usa % reembolso personalizado"
        Me.rbReembolsoPersonalizado.UseVisualStyleBackColor = True
        '
        'txtReembolsoPersonalizado
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtReembolsoPersonalizado, 5)
        Me.txtReembolsoPersonalizado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReembolsoPersonalizado.Location = New System.Drawing.Point(155, 353)
        Me.txtReembolsoPersonalizado.Name = "txtReembolsoPersonalizado"
        Me.txtReembolsoPersonalizado.Size = New System.Drawing.Size(184, 20)
        Me.txtReembolsoPersonalizado.TabIndex = 5
        '
        'btnGuardarSubcategoria
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnGuardarSubcategoria, 6)
        Me.btnGuardarSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardarSubcategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardarSubcategoria.Image = CType(resources.GetObject("btnGuardarSubcategoria.Image"), System.Drawing.Image)
        Me.btnGuardarSubcategoria.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardarSubcategoria.Location = New System.Drawing.Point(79, 453)
        Me.btnGuardarSubcategoria.Name = "btnGuardarSubcategoria"
        Me.btnGuardarSubcategoria.Size = New System.Drawing.Size(222, 44)
        Me.btnGuardarSubcategoria.TabIndex = 6
        Me.btnGuardarSubcategoria.Text = "&Guardar subcategoría"
        Me.btnGuardarSubcategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardarSubcategoria.UseVisualStyleBackColor = True
        '
        'txtNombre
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtNombre, 6)
        Me.txtNombre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNombre.Location = New System.Drawing.Point(117, 53)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(222, 20)
        Me.txtNombre.TabIndex = 7
        '
        'txtDescripcion
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtDescripcion, 6)
        Me.txtDescripcion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcion.Location = New System.Drawing.Point(117, 103)
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.tlpCapturaBD.SetRowSpan(Me.txtDescripcion, 2)
        Me.txtDescripcion.Size = New System.Drawing.Size(222, 94)
        Me.txtDescripcion.TabIndex = 8
        '
        'cbCategoria
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbCategoria, 6)
        Me.cbCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategoria.FormattingEnabled = True
        Me.cbCategoria.Location = New System.Drawing.Point(117, 3)
        Me.cbCategoria.Name = "cbCategoria"
        Me.cbCategoria.Size = New System.Drawing.Size(222, 21)
        Me.cbCategoria.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label4, 3)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(41, 350)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 50)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "% reembolso:"
        '
        'cbxRequiereAnexo
        '
        Me.cbxRequiereAnexo.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.cbxRequiereAnexo, 6)
        Me.cbxRequiereAnexo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxRequiereAnexo.Location = New System.Drawing.Point(79, 203)
        Me.cbxRequiereAnexo.Name = "cbxRequiereAnexo"
        Me.cbxRequiereAnexo.Size = New System.Drawing.Size(222, 44)
        Me.cbxRequiereAnexo.TabIndex = 11
        Me.cbxRequiereAnexo.Text = "Requiere anexo"
        Me.cbxRequiereAnexo.UseVisualStyleBackColor = True
        '
        'cbxRequiereJustificacion
        '
        Me.cbxRequiereJustificacion.AutoSize = True
        Me.cbxRequiereJustificacion.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.tlpCapturaBD.SetColumnSpan(Me.cbxRequiereJustificacion, 3)
        Me.cbxRequiereJustificacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxRequiereJustificacion.Location = New System.Drawing.Point(41, 403)
        Me.cbxRequiereJustificacion.Name = "cbxRequiereJustificacion"
        Me.cbxRequiereJustificacion.Size = New System.Drawing.Size(108, 44)
        Me.cbxRequiereJustificacion.TabIndex = 12
        Me.cbxRequiereJustificacion.Text = "Requiere justificación ROI"
        Me.cbxRequiereJustificacion.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cbxRequiereJustificacion.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label5, 3)
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(155, 400)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 50)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "# Art. Máx. Justificación"
        '
        'txtMaxJustificacion
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMaxJustificacion, 2)
        Me.txtMaxJustificacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMaxJustificacion.Location = New System.Drawing.Point(269, 403)
        Me.txtMaxJustificacion.Name = "txtMaxJustificacion"
        Me.txtMaxJustificacion.Size = New System.Drawing.Size(70, 20)
        Me.txtMaxJustificacion.TabIndex = 14
        '
        'frmCapturaSubcategorias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 500)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.Name = "frmCapturaSubcategorias"
        Me.Text = "Captura subcategorías"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpCapturaBD As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents rbReembolsoCategoria As RadioButton
    Friend WithEvents rbReembolsoPersonalizado As RadioButton
    Friend WithEvents txtReembolsoPersonalizado As TextBox
    Friend WithEvents btnGuardarSubcategoria As Button
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents txtDescripcion As TextBox
    Friend WithEvents cbCategoria As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cbxRequiereAnexo As CheckBox
    Friend WithEvents cbxRequiereJustificacion As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtMaxJustificacion As TextBox
End Class
