<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutorizacionChevron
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtArchivo = New System.Windows.Forms.TextBox()
        Me.pbAutorizacion = New System.Windows.Forms.PictureBox()
        Me.btnCapturar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.tlpCapturaBD.SuspendLayout()
        CType(Me.pbAutorizacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 4
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpCapturaBD.Controls.Add(Me.lblTitulo, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 0, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtArchivo, 1, 1)
        Me.tlpCapturaBD.Controls.Add(Me.pbAutorizacion, 0, 2)
        Me.tlpCapturaBD.Controls.Add(Me.btnCapturar, 0, 3)
        Me.tlpCapturaBD.Controls.Add(Me.btnEliminar, 1, 3)
        Me.tlpCapturaBD.Controls.Add(Me.btnCerrar, 3, 3)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
        Me.tlpCapturaBD.Name = "tlpCapturaBD"
        Me.tlpCapturaBD.RowCount = 4
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.Size = New System.Drawing.Size(700, 560)
        Me.tlpCapturaBD.TabIndex = 0
        '
        'lblTitulo
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.lblTitulo, 4)
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Autorización de la cotización"
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblTitulo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Archivo:"
        Me.Label1.TabIndex = 2
        '
        'txtArchivo
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtArchivo, 3)
        Me.txtArchivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.ReadOnly = True
        Me.txtArchivo.TabIndex = 3
        '
        'pbAutorizacion
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.pbAutorizacion, 4)
        Me.pbAutorizacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbAutorizacion.Name = "pbAutorizacion"
        Me.pbAutorizacion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbAutorizacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAutorizacion.TabIndex = 4
        '
        'btnCapturar
        '
        Me.btnCapturar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCapturar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCapturar.Name = "btnCapturar"
        Me.btnCapturar.Text = "&Capturar imagen"
        Me.btnCapturar.TabIndex = 5
        '
        'btnEliminar
        '
        Me.btnEliminar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Text = "&Eliminar imagen"
        Me.btnEliminar.TabIndex = 6
        '
        'btnCerrar
        '
        Me.btnCerrar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Text = "&Cerrar"
        Me.btnCerrar.TabIndex = 7
        '
        'frmAutorizacionChevron
        '
        Me.ClientSize = New System.Drawing.Size(700, 560)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Name = "frmAutorizacionChevron"
        Me.Text = "Autorización de la cotización"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        CType(Me.pbAutorizacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtArchivo As System.Windows.Forms.TextBox
    Friend WithEvents pbAutorizacion As System.Windows.Forms.PictureBox
    Friend WithEvents btnCapturar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
