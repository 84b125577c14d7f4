<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCapturaBDP
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapturaBDP))
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnRegistrarBdp = New System.Windows.Forms.Button()
        Me.cbAnio = New System.Windows.Forms.ComboBox()
        Me.cbTipoBdp = New System.Windows.Forms.ComboBox()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.txtDiasReclamo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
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
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 1, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 1, 3)
        Me.tlpCapturaBD.Controls.Add(Me.Label3, 1, 4)
        Me.tlpCapturaBD.Controls.Add(Me.Label4, 1, 5)
        Me.tlpCapturaBD.Controls.Add(Me.btnRegistrarBdp, 3, 7)
        Me.tlpCapturaBD.Controls.Add(Me.cbAnio, 4, 2)
        Me.tlpCapturaBD.Controls.Add(Me.cbTipoBdp, 4, 5)
        Me.tlpCapturaBD.Controls.Add(Me.txtMonto, 4, 3)
        Me.tlpCapturaBD.Controls.Add(Me.txtDiasReclamo, 4, 4)
        Me.tlpCapturaBD.Controls.Add(Me.Label5, 0, 0)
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
        Me.tlpCapturaBD.Size = New System.Drawing.Size(519, 649)
        Me.tlpCapturaBD.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label1, 3)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(55, 128)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 64)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Año"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label2, 3)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(55, 192)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 64)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Monto:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label3, 3)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(55, 256)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 64)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Días posteriores a reclamo:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label4, 3)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(55, 320)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 64)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Tipo:"
        '
        'btnRegistrarBdp
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnRegistrarBdp, 4)
        Me.btnRegistrarBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRegistrarBdp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegistrarBdp.Image = CType(resources.GetObject("btnRegistrarBdp.Image"), System.Drawing.Image)
        Me.btnRegistrarBdp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRegistrarBdp.Location = New System.Drawing.Point(157, 453)
        Me.btnRegistrarBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRegistrarBdp.Name = "btnRegistrarBdp"
        Me.btnRegistrarBdp.Size = New System.Drawing.Size(196, 54)
        Me.btnRegistrarBdp.TabIndex = 4
        Me.btnRegistrarBdp.Text = "&Registrar BDP"
        Me.btnRegistrarBdp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrarBdp.UseVisualStyleBackColor = True
        '
        'cbAnio
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbAnio, 5)
        Me.cbAnio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbAnio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAnio.FormattingEnabled = True
        Me.cbAnio.Location = New System.Drawing.Point(208, 133)
        Me.cbAnio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbAnio.Name = "cbAnio"
        Me.cbAnio.Size = New System.Drawing.Size(247, 28)
        Me.cbAnio.TabIndex = 5
        '
        'cbTipoBdp
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbTipoBdp, 5)
        Me.cbTipoBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbTipoBdp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoBdp.FormattingEnabled = True
        Me.cbTipoBdp.Location = New System.Drawing.Point(208, 325)
        Me.cbTipoBdp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbTipoBdp.Name = "cbTipoBdp"
        Me.cbTipoBdp.Size = New System.Drawing.Size(247, 28)
        Me.cbTipoBdp.TabIndex = 6
        '
        'txtMonto
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtMonto, 5)
        Me.txtMonto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMonto.Location = New System.Drawing.Point(208, 197)
        Me.txtMonto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Size = New System.Drawing.Size(247, 26)
        Me.txtMonto.TabIndex = 7
        '
        'txtDiasReclamo
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtDiasReclamo, 5)
        Me.txtDiasReclamo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDiasReclamo.Location = New System.Drawing.Point(208, 261)
        Me.txtDiasReclamo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDiasReclamo.Name = "txtDiasReclamo"
        Me.txtDiasReclamo.Size = New System.Drawing.Size(247, 26)
        Me.txtDiasReclamo.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label5, 10)
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(511, 64)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Captura de saldo de BDP:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCapturaBDP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 649)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmCapturaBDP"
        Me.Text = "Captura BDP"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpCapturaBD As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnRegistrarBdp As Button
    Friend WithEvents cbAnio As ComboBox
    Friend WithEvents cbTipoBdp As ComboBox
    Friend WithEvents txtMonto As TextBox
    Friend WithEvents txtDiasReclamo As TextBox
    Friend WithEvents Label5 As Label
End Class
