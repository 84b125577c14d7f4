<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSolicitarCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSolicitarCompra))
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpInformacionGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbCategoria = New System.Windows.Forms.ComboBox()
        Me.txtDescSolicitud = New System.Windows.Forms.TextBox()
        Me.lblVendedor = New System.Windows.Forms.Label()
        Me.txtIdVendedor = New System.Windows.Forms.TextBox()
        Me.btnBuscarVendedor = New System.Windows.Forms.Button()
        Me.txtVendedor = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbSubcategoria = New System.Windows.Forms.ComboBox()
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.txtDescripcionConcepto = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.cbBeneficiario = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnAgregarArticulo = New System.Windows.Forms.Button()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.txtRfcCliente = New System.Windows.Forms.TextBox()
        Me.btnBuscarConcepto = New System.Windows.Forms.Button()
        Me.btnBuscarBeneficiario = New System.Windows.Forms.Button()
        Me.btnAnexos = New System.Windows.Forms.Button()
        Me.btnCotizaciones = New System.Windows.Forms.Button()
        Me.btnJustificacionROI = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtFechaSolicitud = New System.Windows.Forms.DateTimePicker()
        Me.lblNoSolicitud = New System.Windows.Forms.Label()
        Me.dgvOrdenCompra = New System.Windows.Forms.DataGridView()
        Me.DgvIdSolicitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvEliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblMensajeEspecial = New System.Windows.Forms.Label()
        Me.cbxNoSolicitaVendedor = New System.Windows.Forms.CheckBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.tlpCapturaBD.SuspendLayout()
        Me.tlpInformacionGeneral.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvOrdenCompra, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlpCapturaBD.Controls.Add(Me.tlpInformacionGeneral, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.tlpCapturaBD.Controls.Add(Me.TableLayoutPanel2, 6, 0)
        Me.tlpCapturaBD.Controls.Add(Me.dgvOrdenCompra, 0, 5)
        Me.tlpCapturaBD.Controls.Add(Me.lblMensajeEspecial, 6, 1)
        Me.tlpCapturaBD.Controls.Add(Me.cbxNoSolicitaVendedor, 4, 1)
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
        Me.tlpCapturaBD.Size = New System.Drawing.Size(1472, 1025)
        Me.tlpCapturaBD.TabIndex = 2
        '
        'tlpInformacionGeneral
        '
        Me.tlpInformacionGeneral.ColumnCount = 4
        Me.tlpCapturaBD.SetColumnSpan(Me.tlpInformacionGeneral, 4)
        Me.tlpInformacionGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpInformacionGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpInformacionGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpInformacionGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpInformacionGeneral.Controls.Add(Me.Label4, 0, 1)
        Me.tlpInformacionGeneral.Controls.Add(Me.Label5, 0, 2)
        Me.tlpInformacionGeneral.Controls.Add(Me.cbCategoria, 1, 1)
        Me.tlpInformacionGeneral.Controls.Add(Me.txtDescSolicitud, 1, 2)
        Me.tlpInformacionGeneral.Controls.Add(Me.lblVendedor, 0, 3)
        Me.tlpInformacionGeneral.Controls.Add(Me.txtIdVendedor, 1, 3)
        Me.tlpInformacionGeneral.Controls.Add(Me.btnBuscarVendedor, 2, 3)
        Me.tlpInformacionGeneral.Controls.Add(Me.txtVendedor, 3, 3)
        Me.tlpInformacionGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpInformacionGeneral.Location = New System.Drawing.Point(4, 5)
        Me.tlpInformacionGeneral.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tlpInformacionGeneral.Name = "tlpInformacionGeneral"
        Me.tlpInformacionGeneral.RowCount = 4
        Me.tlpCapturaBD.SetRowSpan(Me.tlpInformacionGeneral, 2)
        Me.tlpInformacionGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpInformacionGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpInformacionGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpInformacionGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpInformacionGeneral.Size = New System.Drawing.Size(580, 194)
        Me.tlpInformacionGeneral.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 48)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 20)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Categoría:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(4, 96)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(166, 48)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Descripción de la solicitud:"
        '
        'cbCategoria
        '
        Me.tlpInformacionGeneral.SetColumnSpan(Me.cbCategoria, 3)
        Me.cbCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategoria.FormattingEnabled = True
        Me.cbCategoria.Location = New System.Drawing.Point(178, 53)
        Me.cbCategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbCategoria.Name = "cbCategoria"
        Me.cbCategoria.Size = New System.Drawing.Size(398, 28)
        Me.cbCategoria.TabIndex = 4
        '
        'txtDescSolicitud
        '
        Me.tlpInformacionGeneral.SetColumnSpan(Me.txtDescSolicitud, 3)
        Me.txtDescSolicitud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescSolicitud.Location = New System.Drawing.Point(178, 101)
        Me.txtDescSolicitud.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDescSolicitud.Name = "txtDescSolicitud"
        Me.txtDescSolicitud.Size = New System.Drawing.Size(398, 26)
        Me.txtDescSolicitud.TabIndex = 5
        '
        'lblVendedor
        '
        Me.lblVendedor.AutoSize = True
        Me.lblVendedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVendedor.Location = New System.Drawing.Point(4, 144)
        Me.lblVendedor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVendedor.Name = "lblVendedor"
        Me.lblVendedor.Size = New System.Drawing.Size(166, 50)
        Me.lblVendedor.TabIndex = 6
        Me.lblVendedor.Text = "Vendedor que solicita:"
        '
        'txtIdVendedor
        '
        Me.txtIdVendedor.Location = New System.Drawing.Point(178, 149)
        Me.txtIdVendedor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtIdVendedor.Name = "txtIdVendedor"
        Me.txtIdVendedor.Size = New System.Drawing.Size(46, 26)
        Me.txtIdVendedor.TabIndex = 7
        '
        'btnBuscarVendedor
        '
        Me.btnBuscarVendedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarVendedor.Image = CType(resources.GetObject("btnBuscarVendedor.Image"), System.Drawing.Image)
        Me.btnBuscarVendedor.Location = New System.Drawing.Point(236, 149)
        Me.btnBuscarVendedor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBuscarVendedor.Name = "btnBuscarVendedor"
        Me.btnBuscarVendedor.Text = "..."
        Me.btnBuscarVendedor.Size = New System.Drawing.Size(48, 35)
        Me.btnBuscarVendedor.TabIndex = 8
        Me.btnBuscarVendedor.UseVisualStyleBackColor = True
        '
        'txtVendedor
        '
        Me.txtVendedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVendedor.Location = New System.Drawing.Point(294, 149)
        Me.txtVendedor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtVendedor.Multiline = True
        Me.txtVendedor.Name = "txtVendedor"
        Me.txtVendedor.Size = New System.Drawing.Size(282, 40)
        Me.txtVendedor.TabIndex = 9
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 10
        Me.tlpCapturaBD.SetColumnSpan(Me.TableLayoutPanel1, 10)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cbSubcategoria, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtConcepto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDescripcionConcepto, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCantidad, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDescripcion, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cbBeneficiario, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAgregarArticulo, 7, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNombreCliente, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRfcCliente, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnBuscarConcepto, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnBuscarBeneficiario, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAnexos, 9, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCotizaciones, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnJustificacionROI, 8, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 209)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.tlpCapturaBD.SetRowSpan(Me.TableLayoutPanel1, 3)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1464, 296)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(4, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 59)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Subcategoría:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(4, 59)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 59)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Concepto:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(4, 177)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 59)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Beneficiario:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(4, 236)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 60)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Nombre:"
        '
        'cbSubcategoria
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cbSubcategoria, 2)
        Me.cbSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSubcategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubcategoria.FormattingEnabled = True
        Me.cbSubcategoria.Location = New System.Drawing.Point(150, 5)
        Me.cbSubcategoria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbSubcategoria.Name = "cbSubcategoria"
        Me.cbSubcategoria.Size = New System.Drawing.Size(284, 28)
        Me.cbSubcategoria.TabIndex = 4
        '
        'txtConcepto
        '
        Me.txtConcepto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtConcepto.Location = New System.Drawing.Point(150, 64)
        Me.txtConcepto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(138, 26)
        Me.txtConcepto.TabIndex = 5
        '
        'txtDescripcionConcepto
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDescripcionConcepto, 2)
        Me.txtDescripcionConcepto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcionConcepto.Location = New System.Drawing.Point(442, 64)
        Me.txtDescripcionConcepto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDescripcionConcepto.Name = "txtDescripcionConcepto"
        Me.txtDescripcionConcepto.Size = New System.Drawing.Size(284, 26)
        Me.txtDescripcionConcepto.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(734, 59)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 59)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Cantidad:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(1026, 59)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(138, 59)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Descripción:"
        '
        'txtCantidad
        '
        Me.txtCantidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCantidad.Location = New System.Drawing.Point(880, 64)
        Me.txtCantidad.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(138, 26)
        Me.txtCantidad.TabIndex = 9
        '
        'txtDescripcion
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDescripcion, 2)
        Me.txtDescripcion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcion.Location = New System.Drawing.Point(1172, 64)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(288, 26)
        Me.txtDescripcion.TabIndex = 10
        '
        'cbBeneficiario
        '
        Me.cbBeneficiario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbBeneficiario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBeneficiario.FormattingEnabled = True
        Me.cbBeneficiario.Location = New System.Drawing.Point(150, 182)
        Me.cbBeneficiario.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbBeneficiario.Name = "cbBeneficiario"
        Me.cbBeneficiario.Size = New System.Drawing.Size(138, 28)
        Me.cbBeneficiario.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(442, 177)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 59)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "RFC:"
        '
        'btnAgregarArticulo
        '
        Me.btnAgregarArticulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAgregarArticulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAgregarArticulo.Image = CType(resources.GetObject("btnAgregarArticulo.Image"), System.Drawing.Image)
        Me.btnAgregarArticulo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAgregarArticulo.Location = New System.Drawing.Point(1026, 182)
        Me.btnAgregarArticulo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAgregarArticulo.Name = "btnAgregarArticulo"
        Me.TableLayoutPanel1.SetRowSpan(Me.btnAgregarArticulo, 2)
        Me.btnAgregarArticulo.Size = New System.Drawing.Size(138, 109)
        Me.btnAgregarArticulo.TabIndex = 14
        Me.btnAgregarArticulo.Text = "&Agregar"
        Me.btnAgregarArticulo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregarArticulo.UseVisualStyleBackColor = True
        '
        'txtNombreCliente
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtNombreCliente, 6)
        Me.txtNombreCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNombreCliente.Location = New System.Drawing.Point(150, 241)
        Me.txtNombreCliente.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(868, 26)
        Me.txtNombreCliente.TabIndex = 15
        '
        'txtRfcCliente
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtRfcCliente, 3)
        Me.txtRfcCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRfcCliente.Location = New System.Drawing.Point(588, 182)
        Me.txtRfcCliente.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRfcCliente.Name = "txtRfcCliente"
        Me.txtRfcCliente.Size = New System.Drawing.Size(430, 26)
        Me.txtRfcCliente.TabIndex = 16
        '
        'btnBuscarConcepto
        '
        Me.btnBuscarConcepto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarConcepto.Image = CType(resources.GetObject("btnBuscarConcepto.Image"), System.Drawing.Image)
        Me.btnBuscarConcepto.Location = New System.Drawing.Point(296, 64)
        Me.btnBuscarConcepto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBuscarConcepto.Name = "btnBuscarConcepto"
        Me.btnBuscarConcepto.Text = "..."
        Me.btnBuscarConcepto.Size = New System.Drawing.Size(138, 49)
        Me.btnBuscarConcepto.TabIndex = 17
        Me.btnBuscarConcepto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscarConcepto.UseVisualStyleBackColor = True
        '
        'btnBuscarBeneficiario
        '
        Me.btnBuscarBeneficiario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscarBeneficiario.Image = CType(resources.GetObject("btnBuscarBeneficiario.Image"), System.Drawing.Image)
        Me.btnBuscarBeneficiario.Location = New System.Drawing.Point(296, 182)
        Me.btnBuscarBeneficiario.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBuscarBeneficiario.Name = "btnBuscarBeneficiario"
        Me.btnBuscarBeneficiario.Text = "..."
        Me.btnBuscarBeneficiario.Size = New System.Drawing.Size(112, 28)
        Me.btnBuscarBeneficiario.TabIndex = 18
        Me.btnBuscarBeneficiario.UseVisualStyleBackColor = True
        '
        'btnAnexos
        '
        Me.btnAnexos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAnexos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnexos.Image = CType(resources.GetObject("btnAnexos.Image"), System.Drawing.Image)
        Me.btnAnexos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAnexos.Location = New System.Drawing.Point(1317, 180)
        Me.btnAnexos.Name = "btnAnexos"
        Me.TableLayoutPanel1.SetRowSpan(Me.btnAnexos, 2)
        Me.btnAnexos.Size = New System.Drawing.Size(144, 113)
        Me.btnAnexos.TabIndex = 19
        Me.btnAnexos.Text = "&Ver anexos"
        Me.btnAnexos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAnexos.UseVisualStyleBackColor = True
        '
        'btnCotizaciones
        '
        Me.btnCotizaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCotizaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCotizaciones.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCotizaciones.Name = "btnCotizaciones"
        Me.btnCotizaciones.TabIndex = 22
        Me.btnCotizaciones.Text = "C&otizaciones"
        Me.btnCotizaciones.UseVisualStyleBackColor = True
        '
        'btnJustificacionROI
        '
        Me.btnJustificacionROI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnJustificacionROI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnJustificacionROI.Image = CType(resources.GetObject("btnJustificacionROI.Image"), System.Drawing.Image)
        Me.btnJustificacionROI.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnJustificacionROI.Location = New System.Drawing.Point(1172, 182)
        Me.btnJustificacionROI.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnJustificacionROI.Name = "btnJustificacionROI"
        Me.TableLayoutPanel1.SetRowSpan(Me.btnJustificacionROI, 2)
        Me.btnJustificacionROI.Size = New System.Drawing.Size(138, 109)
        Me.btnJustificacionROI.TabIndex = 20
        Me.btnJustificacionROI.Text = "&Justificación ROI"
        Me.btnJustificacionROI.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnJustificacionROI.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.tlpCapturaBD.SetColumnSpan(Me.TableLayoutPanel2, 3)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.dtFechaSolicitud, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNoSolicitud, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(886, 5)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(433, 92)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(4, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 46)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Fecha solicitud:"
        '
        'dtFechaSolicitud
        '
        Me.dtFechaSolicitud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtFechaSolicitud.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaSolicitud.Location = New System.Drawing.Point(177, 51)
        Me.dtFechaSolicitud.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dtFechaSolicitud.Name = "dtFechaSolicitud"
        Me.dtFechaSolicitud.Size = New System.Drawing.Size(252, 26)
        Me.dtFechaSolicitud.TabIndex = 3
        '
        'lblNoSolicitud
        '
        Me.lblNoSolicitud.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblNoSolicitud, 2)
        Me.lblNoSolicitud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNoSolicitud.Location = New System.Drawing.Point(4, 0)
        Me.lblNoSolicitud.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoSolicitud.Name = "lblNoSolicitud"
        Me.lblNoSolicitud.Size = New System.Drawing.Size(425, 46)
        Me.lblNoSolicitud.TabIndex = 5
        Me.lblNoSolicitud.Text = "lblNoSolicitud"
        Me.lblNoSolicitud.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'dgvOrdenCompra
        '
        Me.dgvOrdenCompra.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvOrdenCompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOrdenCompra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvIdSolicitud, Me.DgvRenglon, Me.DgvCantidad, Me.DgvDescripcion, Me.DgvConcepto, Me.DgvCliente, Me.DgvEliminar})
        Me.tlpCapturaBD.SetColumnSpan(Me.dgvOrdenCompra, 10)
        Me.dgvOrdenCompra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOrdenCompra.Location = New System.Drawing.Point(3, 513)
        Me.dgvOrdenCompra.Name = "dgvOrdenCompra"
        Me.dgvOrdenCompra.RowHeadersVisible = False
        Me.dgvOrdenCompra.RowHeadersWidth = 62
        Me.tlpCapturaBD.SetRowSpan(Me.dgvOrdenCompra, 5)
        Me.dgvOrdenCompra.RowTemplate.Height = 28
        Me.dgvOrdenCompra.Size = New System.Drawing.Size(1466, 509)
        Me.dgvOrdenCompra.TabIndex = 6
        '
        'DgvIdSolicitud
        '
        Me.DgvIdSolicitud.HeaderText = "IdSolicitud"
        Me.DgvIdSolicitud.MinimumWidth = 8
        Me.DgvIdSolicitud.Name = "DgvIdSolicitud"
        Me.DgvIdSolicitud.ReadOnly = True
        Me.DgvIdSolicitud.Visible = False
        '
        'DgvRenglon
        '
        Me.DgvRenglon.HeaderText = "Renglon"
        Me.DgvRenglon.MinimumWidth = 8
        Me.DgvRenglon.Name = "DgvRenglon"
        Me.DgvRenglon.ReadOnly = True
        '
        'DgvCantidad
        '
        Me.DgvCantidad.HeaderText = "Cantidad"
        Me.DgvCantidad.MinimumWidth = 8
        Me.DgvCantidad.Name = "DgvCantidad"
        Me.DgvCantidad.ReadOnly = True
        '
        'DgvDescripcion
        '
        Me.DgvDescripcion.HeaderText = "Descripcion"
        Me.DgvDescripcion.MinimumWidth = 8
        Me.DgvDescripcion.Name = "DgvDescripcion"
        Me.DgvDescripcion.ReadOnly = True
        '
        'DgvConcepto
        '
        Me.DgvConcepto.HeaderText = "Concepto"
        Me.DgvConcepto.MinimumWidth = 8
        Me.DgvConcepto.Name = "DgvConcepto"
        Me.DgvConcepto.ReadOnly = True
        '
        'DgvCliente
        '
        Me.DgvCliente.HeaderText = "Cliente"
        Me.DgvCliente.MinimumWidth = 8
        Me.DgvCliente.Name = "DgvCliente"
        Me.DgvCliente.ReadOnly = True
        '
        'DgvEliminar
        '
        Me.DgvEliminar.HeaderText = "Eliminar"
        Me.DgvEliminar.MinimumWidth = 8
        Me.DgvEliminar.Name = "DgvEliminar"
        Me.DgvEliminar.ReadOnly = True
        Me.DgvEliminar.Text = "Eliminar"
        Me.DgvEliminar.ToolTipText = "Eliminar artículo de listado"
        Me.DgvEliminar.UseColumnTextForButtonValue = True
        '
        'lblMensajeEspecial
        '
        Me.lblMensajeEspecial.AutoSize = True
        Me.tlpCapturaBD.SetColumnSpan(Me.lblMensajeEspecial, 3)
        Me.lblMensajeEspecial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMensajeEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensajeEspecial.Location = New System.Drawing.Point(886, 102)
        Me.lblMensajeEspecial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMensajeEspecial.Name = "lblMensajeEspecial"
        Me.lblMensajeEspecial.Size = New System.Drawing.Size(433, 102)
        Me.lblMensajeEspecial.TabIndex = 7
        Me.lblMensajeEspecial.Text = "lblMensajeEspecial"
        '
        'cbxNoSolicitaVendedor
        '
        Me.cbxNoSolicitaVendedor.AutoSize = True
        Me.cbxNoSolicitaVendedor.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cbxNoSolicitaVendedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxNoSolicitaVendedor.Location = New System.Drawing.Point(592, 107)
        Me.cbxNoSolicitaVendedor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbxNoSolicitaVendedor.Name = "cbxNoSolicitaVendedor"
        Me.cbxNoSolicitaVendedor.Size = New System.Drawing.Size(139, 92)
        Me.cbxNoSolicitaVendedor.TabIndex = 8
        Me.cbxNoSolicitaVendedor.Text = "No aplica"
        Me.cbxNoSolicitaVendedor.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cbxNoSolicitaVendedor.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmSolicitarCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1472, 1025)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmSolicitarCompra"
        Me.Text = "d"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.tlpInformacionGeneral.ResumeLayout(False)
        Me.tlpInformacionGeneral.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dgvOrdenCompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents cbSubcategoria As ComboBox
    Friend WithEvents txtConcepto As TextBox
    Friend WithEvents txtDescripcionConcepto As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtCantidad As TextBox
    Friend WithEvents txtDescripcion As TextBox
    Friend WithEvents cbBeneficiario As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents btnAgregarArticulo As Button
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents txtNombreCliente As TextBox
    Friend WithEvents txtRfcCliente As TextBox
    Friend WithEvents btnBuscarConcepto As Button
    Friend WithEvents btnBuscarBeneficiario As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents dtFechaSolicitud As DateTimePicker
    Friend WithEvents lblNoSolicitud As Label
    Friend WithEvents tlpInformacionGeneral As TableLayoutPanel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cbCategoria As ComboBox
    Friend WithEvents txtDescSolicitud As TextBox
    Friend WithEvents dgvOrdenCompra As DataGridView
    Friend WithEvents DgvIdSolicitud As DataGridViewTextBoxColumn
    Friend WithEvents DgvRenglon As DataGridViewTextBoxColumn
    Friend WithEvents DgvCantidad As DataGridViewTextBoxColumn
    Friend WithEvents DgvDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents DgvConcepto As DataGridViewTextBoxColumn
    Friend WithEvents DgvCliente As DataGridViewTextBoxColumn
    Friend WithEvents DgvEliminar As DataGridViewButtonColumn
    Friend WithEvents lblMensajeEspecial As Label
    Friend WithEvents btnAnexos As Button
    Friend WithEvents btnCotizaciones As Button
    Friend WithEvents lblVendedor As Label
    Friend WithEvents txtIdVendedor As TextBox
    Friend WithEvents btnBuscarVendedor As Button
    Friend WithEvents txtVendedor As TextBox
    Friend WithEvents btnJustificacionROI As Button
    Friend WithEvents cbxNoSolicitaVendedor As CheckBox
End Class
