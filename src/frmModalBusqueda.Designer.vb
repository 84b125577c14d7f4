<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModalBusqueda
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
        Me.lblPrincipal = New System.Windows.Forms.Label()
        Me.lblSugerenciaBusqueda = New System.Windows.Forms.Label()
        Me.txtSugerenciaBusqueda = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.dgvBusqueda = New System.Windows.Forms.DataGridView()
        Me.lblRegistro = New System.Windows.Forms.Label()
        Me.txtRegistro = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.tlpCapturaBD.SuspendLayout()
        CType(Me.dgvBusqueda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 5
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCapturaBD.Controls.Add(Me.lblPrincipal, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.lblSugerenciaBusqueda, 0, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtSugerenciaBusqueda, 1, 1)
        Me.tlpCapturaBD.Controls.Add(Me.btnBuscar, 4, 1)
        Me.tlpCapturaBD.Controls.Add(Me.dgvBusqueda, 0, 2)
        Me.tlpCapturaBD.Controls.Add(Me.lblRegistro, 0, 3)
        Me.tlpCapturaBD.Controls.Add(Me.txtRegistro, 1, 3)
        Me.tlpCapturaBD.Controls.Add(Me.btnAceptar, 3, 4)
        Me.tlpCapturaBD.Controls.Add(Me.btnCancelar, 4, 4)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
        Me.tlpCapturaBD.Name = "tlpCapturaBD"
        Me.tlpCapturaBD.RowCount = 5
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.Size = New System.Drawing.Size(700, 460)
        Me.tlpCapturaBD.TabIndex = 0
        '
        'lblPrincipal
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.lblPrincipal, 5)
        Me.lblPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPrincipal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPrincipal.Name = "lblPrincipal"
        Me.lblPrincipal.Text = "Búsqueda"
        Me.lblPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblPrincipal.TabIndex = 1
        '
        'lblSugerenciaBusqueda
        '
        Me.lblSugerenciaBusqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSugerenciaBusqueda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSugerenciaBusqueda.Name = "lblSugerenciaBusqueda"
        Me.lblSugerenciaBusqueda.Text = "Sugerencia:"
        Me.lblSugerenciaBusqueda.TabIndex = 2
        '
        'txtSugerenciaBusqueda
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtSugerenciaBusqueda, 3)
        Me.txtSugerenciaBusqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSugerenciaBusqueda.Name = "txtSugerenciaBusqueda"
        Me.txtSugerenciaBusqueda.TabIndex = 3
        '
        'btnBuscar
        '
        Me.btnBuscar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.TabIndex = 4
        '
        'dgvBusqueda
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.dgvBusqueda, 5)
        Me.dgvBusqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBusqueda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBusqueda.Name = "dgvBusqueda"
        Me.dgvBusqueda.AllowUserToAddRows = False
        Me.dgvBusqueda.ReadOnly = True
        Me.dgvBusqueda.MultiSelect = False
        Me.dgvBusqueda.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBusqueda.TabIndex = 5
        '
        'lblRegistro
        '
        Me.lblRegistro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRegistro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRegistro.Name = "lblRegistro"
        Me.lblRegistro.Text = "Registro seleccionado:"
        Me.lblRegistro.TabIndex = 6
        '
        'txtRegistro
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.txtRegistro, 4)
        Me.txtRegistro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRegistro.Name = "txtRegistro"
        Me.txtRegistro.ReadOnly = True
        Me.txtRegistro.TabIndex = 7
        '
        'btnAceptar
        '
        Me.btnAceptar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Text = "&Aceptar"
        Me.btnAceptar.TabIndex = 8
        '
        'btnCancelar
        '
        Me.btnCancelar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.TabIndex = 9
        '
        'frmModalBusqueda
        '
        Me.ClientSize = New System.Drawing.Size(700, 460)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Name = "frmModalBusqueda"
        Me.Text = "Búsqueda"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        CType(Me.dgvBusqueda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPrincipal As System.Windows.Forms.Label
    Friend WithEvents lblSugerenciaBusqueda As System.Windows.Forms.Label
    Friend WithEvents txtSugerenciaBusqueda As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents dgvBusqueda As System.Windows.Forms.DataGridView
    Friend WithEvents lblRegistro As System.Windows.Forms.Label
    Friend WithEvents txtRegistro As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
