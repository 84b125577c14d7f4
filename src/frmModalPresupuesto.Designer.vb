<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModalPresupuesto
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
        Me.txtRegion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSubcategoria = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMontoActual = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMontoDisponible = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNuevoMonto = New System.Windows.Forms.TextBox()
        Me.btnGuardarPresupuesto = New System.Windows.Forms.Button()
        Me.tlpCapturaBD.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 2
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tlpCapturaBD.Controls.Add(Me.lblTitulo, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 0, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtRegion, 1, 1)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 0, 2)
        Me.tlpCapturaBD.Controls.Add(Me.txtCategoria, 1, 2)
        Me.tlpCapturaBD.Controls.Add(Me.Label3, 0, 3)
        Me.tlpCapturaBD.Controls.Add(Me.txtSubcategoria, 1, 3)
        Me.tlpCapturaBD.Controls.Add(Me.Label4, 0, 4)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoActual, 1, 4)
        Me.tlpCapturaBD.Controls.Add(Me.Label5, 0, 5)
        Me.tlpCapturaBD.Controls.Add(Me.txtMontoDisponible, 1, 5)
        Me.tlpCapturaBD.Controls.Add(Me.Label6, 0, 6)
        Me.tlpCapturaBD.Controls.Add(Me.txtNuevoMonto, 1, 6)
        Me.tlpCapturaBD.Controls.Add(Me.btnGuardarPresupuesto, 1, 7)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Name = "tlpCapturaBD"
        Me.tlpCapturaBD.Padding = New System.Windows.Forms.Padding(10)
        Me.tlpCapturaBD.RowCount = 8
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.TabIndex = 0
        '
        'lblTitulo
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.lblTitulo, 2)
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Modificación de presupuesto"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Región:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegion
        '
        Me.txtRegion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRegion.Name = "txtRegion"
        Me.txtRegion.ReadOnly = True
        Me.txtRegion.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Categoría:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCategoria
        '
        Me.txtCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.ReadOnly = True
        Me.txtCategoria.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Subcategoría:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubcategoria
        '
        Me.txtSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSubcategoria.Name = "txtSubcategoria"
        Me.txtSubcategoria.ReadOnly = True
        Me.txtSubcategoria.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Monto actual:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMontoActual
        '
        Me.txtMontoActual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMontoActual.Name = "txtMontoActual"
        Me.txtMontoActual.ReadOnly = True
        Me.txtMontoActual.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Monto disponible:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMontoDisponible
        '
        Me.txtMontoDisponible.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMontoDisponible.Name = "txtMontoDisponible"
        Me.txtMontoDisponible.ReadOnly = True
        Me.txtMontoDisponible.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Nuevo monto:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNuevoMonto
        '
        Me.txtNuevoMonto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNuevoMonto.Name = "txtNuevoMonto"
        Me.txtNuevoMonto.TabIndex = 6
        '
        'btnGuardarPresupuesto
        '
        Me.btnGuardarPresupuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardarPresupuesto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardarPresupuesto.Name = "btnGuardarPresupuesto"
        Me.btnGuardarPresupuesto.TabIndex = 7
        Me.btnGuardarPresupuesto.Text = "&Guardar presupuesto"
        '
        'frmModalPresupuesto
        '
        Me.ClientSize = New System.Drawing.Size(434, 320)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModalPresupuesto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Presupuesto"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRegion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSubcategoria As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMontoActual As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMontoDisponible As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNuevoMonto As System.Windows.Forms.TextBox
    Friend WithEvents btnGuardarPresupuesto As System.Windows.Forms.Button
End Class
