<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapturaCategoria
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapturaCategoria))
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtPorcentajeReembolso = New System.Windows.Forms.TextBox()
        Me.cbBDP = New System.Windows.Forms.ComboBox()
        Me.btnGuardarCategoria = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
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
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 2, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 2, 3)
        Me.tlpCapturaBD.Controls.Add(Me.Label3, 2, 4)
        Me.tlpCapturaBD.Controls.Add(Me.txtNombre, 4, 3)
        Me.tlpCapturaBD.Controls.Add(Me.txtPorcentajeReembolso, 4, 4)
        Me.tlpCapturaBD.Controls.Add(Me.cbBDP, 4, 2)
        Me.tlpCapturaBD.Controls.Add(Me.btnGuardarCategoria, 3, 5)
        Me.tlpCapturaBD.Controls.Add(Me.Label4, 0, 0)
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
        Me.tlpCapturaBD.Size = New System.Drawing.Size(434, 487)
        Me.tlpCapturaBD.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(89, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 48)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "BDP:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(89, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 48)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nombre:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(89, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 48)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "%tje reembolso:"
        '
        'txtNombre
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtNombre, 4)
        Me.txtNombre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNombre.Location = New System.Drawing.Point(175, 147)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(166, 20)
        Me.txtNombre.TabIndex = 3
        '
        'txtPorcentajeReembolso
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtPorcentajeReembolso, 4)
        Me.txtPorcentajeReembolso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPorcentajeReembolso.Location = New System.Drawing.Point(175, 195)
        Me.txtPorcentajeReembolso.Name = "txtPorcentajeReembolso"
        Me.txtPorcentajeReembolso.Size = New System.Drawing.Size(166, 20)
        Me.txtPorcentajeReembolso.TabIndex = 4
        '
        'cbBDP
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbBDP, 4)
        Me.cbBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbBDP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBDP.FormattingEnabled = True
        Me.cbBDP.Location = New System.Drawing.Point(175, 99)
        Me.cbBDP.Name = "cbBDP"
        Me.cbBDP.Size = New System.Drawing.Size(166, 21)
        Me.cbBDP.TabIndex = 5
        '
        'btnGuardarCategoria
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnGuardarCategoria, 4)
        Me.btnGuardarCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardarCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardarCategoria.Image = CType(resources.GetObject("btnGuardarCategoria.Image"), System.Drawing.Image)
        Me.btnGuardarCategoria.Location = New System.Drawing.Point(132, 243)
        Me.btnGuardarCategoria.Name = "btnGuardarCategoria"
        Me.tlpCapturaBD.SetRowSpan(Me.btnGuardarCategoria, 2)
        Me.btnGuardarCategoria.Size = New System.Drawing.Size(166, 90)
        Me.btnGuardarCategoria.TabIndex = 6
        Me.btnGuardarCategoria.Text = "&Guardar categoría"
        Me.btnGuardarCategoria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardarCategoria.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label4, 10)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(428, 48)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Captura/Modificación de categorías"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCapturaCategoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 487)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.Name = "frmCapturaCategoria"
        Me.Text = "Captura de categoría:"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpCapturaBD As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents txtPorcentajeReembolso As TextBox
    Friend WithEvents cbBDP As ComboBox
    Friend WithEvents btnGuardarCategoria As Button
    Friend WithEvents Label4 As Label
End Class
