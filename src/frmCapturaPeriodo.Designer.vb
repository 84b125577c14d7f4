<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCapturaPeriodo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCapturaPeriodo))
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnRegistrarPeriodo = New System.Windows.Forms.Button()
        Me.dtFechaInicio = New System.Windows.Forms.DateTimePicker()
        Me.dtFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.dtFechaMaximaReclamo = New System.Windows.Forms.DateTimePicker()
        Me.cbSeleccionarBDP = New System.Windows.Forms.ComboBox()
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
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 1, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label3, 1, 3)
        Me.tlpCapturaBD.Controls.Add(Me.Label4, 1, 4)
        Me.tlpCapturaBD.Controls.Add(Me.Label5, 1, 5)
        Me.tlpCapturaBD.Controls.Add(Me.btnRegistrarPeriodo, 3, 7)
        Me.tlpCapturaBD.Controls.Add(Me.dtFechaInicio, 4, 3)
        Me.tlpCapturaBD.Controls.Add(Me.dtFechaFin, 4, 4)
        Me.tlpCapturaBD.Controls.Add(Me.dtFechaMaximaReclamo, 4, 5)
        Me.tlpCapturaBD.Controls.Add(Me.cbSeleccionarBDP, 4, 2)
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
        Me.tlpCapturaBD.Size = New System.Drawing.Size(645, 743)
        Me.tlpCapturaBD.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label1, 10)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(637, 74)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Captura de períodos"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label2, 3)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(68, 148)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 74)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "BDP:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label3, 3)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(68, 222)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 74)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Fecha inicio:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label4, 3)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(68, 296)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 74)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Fecha fin:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.Label5, 3)
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(68, 370)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 74)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Fecha máxima reclamo:"
        '
        'btnRegistrarPeriodo
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnRegistrarPeriodo, 3)
        Me.btnRegistrarPeriodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRegistrarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegistrarPeriodo.Image = CType(resources.GetObject("btnRegistrarPeriodo.Image"), System.Drawing.Image)
        Me.btnRegistrarPeriodo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRegistrarPeriodo.Location = New System.Drawing.Point(196, 523)
        Me.btnRegistrarPeriodo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRegistrarPeriodo.Name = "btnRegistrarPeriodo"
        Me.btnRegistrarPeriodo.Size = New System.Drawing.Size(184, 64)
        Me.btnRegistrarPeriodo.TabIndex = 5
        Me.btnRegistrarPeriodo.Text = "&Registrar período"
        Me.btnRegistrarPeriodo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegistrarPeriodo.UseVisualStyleBackColor = True
        '
        'dtFechaInicio
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.dtFechaInicio, 4)
        Me.dtFechaInicio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtFechaInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaInicio.Location = New System.Drawing.Point(260, 227)
        Me.dtFechaInicio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dtFechaInicio.Name = "dtFechaInicio"
        Me.dtFechaInicio.Size = New System.Drawing.Size(248, 26)
        Me.dtFechaInicio.TabIndex = 6
        '
        'dtFechaFin
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.dtFechaFin, 4)
        Me.dtFechaFin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaFin.Location = New System.Drawing.Point(260, 301)
        Me.dtFechaFin.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dtFechaFin.Name = "dtFechaFin"
        Me.dtFechaFin.Size = New System.Drawing.Size(248, 26)
        Me.dtFechaFin.TabIndex = 7
        '
        'dtFechaMaximaReclamo
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.dtFechaMaximaReclamo, 4)
        Me.dtFechaMaximaReclamo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtFechaMaximaReclamo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaMaximaReclamo.Location = New System.Drawing.Point(260, 375)
        Me.dtFechaMaximaReclamo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dtFechaMaximaReclamo.Name = "dtFechaMaximaReclamo"
        Me.dtFechaMaximaReclamo.Size = New System.Drawing.Size(248, 26)
        Me.dtFechaMaximaReclamo.TabIndex = 8
        '
        'cbSeleccionarBDP
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.cbSeleccionarBDP, 4)
        Me.cbSeleccionarBDP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSeleccionarBDP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSeleccionarBDP.FormattingEnabled = True
        Me.cbSeleccionarBDP.Location = New System.Drawing.Point(260, 153)
        Me.cbSeleccionarBDP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbSeleccionarBDP.Name = "cbSeleccionarBDP"
        Me.cbSeleccionarBDP.Size = New System.Drawing.Size(248, 28)
        Me.cbSeleccionarBDP.TabIndex = 9
        '
        'frmCapturaPeriodo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 743)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmCapturaPeriodo"
        Me.Text = "Captura de período"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpCapturaBD As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnRegistrarPeriodo As Button
    Friend WithEvents dtFechaInicio As DateTimePicker
    Friend WithEvents dtFechaFin As DateTimePicker
    Friend WithEvents dtFechaMaximaReclamo As DateTimePicker
    Friend WithEvents cbSeleccionarBDP As ComboBox
End Class
