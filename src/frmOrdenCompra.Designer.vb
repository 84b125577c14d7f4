<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenCompra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdenCompra))
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbSucursal = New System.Windows.Forms.ComboBox()
        Me.cbCategoria = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtSolicitud = New System.Windows.Forms.TextBox()
        Me.txtIdImpuesto = New System.Windows.Forms.TextBox()
        Me.txtRenglones = New System.Windows.Forms.TextBox()
        Me.txtSubtotal = New System.Windows.Forms.TextBox()
        Me.txtImpuestos = New System.Windows.Forms.TextBox()
        Me.txtRetenciones = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtMonto = New System.Windows.Forms.TextBox()
        Me.txtDescripcionImpuesto = New System.Windows.Forms.TextBox()
        Me.txtPorcentaje = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dgvImpuestos = New System.Windows.Forms.DataGridView()
        Me.DgvImpuestosId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvImpuestosTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvImpuestosDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvImpuestosPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAgregarImpuesto = New System.Windows.Forms.Button()
        Me.btnEliminarImpuesto = New System.Windows.Forms.Button()
        Me.lblSubcategoria = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbxAplicaImpuestos = New System.Windows.Forms.CheckBox()
        Me.cbxAplicaRetenciones = New System.Windows.Forms.CheckBox()
        Me.dgvArticulos = New System.Windows.Forms.DataGridView()
        Me.DgvArtRen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvArtDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvArtCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvArtImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvArtAplicaImp = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvArtAplicaRet = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DgvArtImpuestos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvArtRetenciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvArtSubtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvArtDetalle = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DgvBtnModificarArticulos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DgvBtnEliminarArticulo = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtRfcProveedor = New System.Windows.Forms.TextBox()
        Me.btnBuscarProveedor = New System.Windows.Forms.Button()
        Me.txtNombreProveedor = New System.Windows.Forms.TextBox()
        Me.btnBuscarSucursales = New System.Windows.Forms.Button()
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.txtDescripcionProducto = New System.Windows.Forms.TextBox()
        Me.txtNombreBeneficiario = New System.Windows.Forms.TextBox()
        Me.cbSubcategoria = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtDescripcionConcepto = New System.Windows.Forms.TextBox()
        Me.cbBeneficiario = New System.Windows.Forms.ComboBox()
        Me.txtRfcBeneficiario = New System.Windows.Forms.TextBox()
        Me.txtImporteArticulo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rbImpuesto = New System.Windows.Forms.RadioButton()
        Me.rbRetencion = New System.Windows.Forms.RadioButton()
        Me.btnBuscarImpuesto = New System.Windows.Forms.Button()
        Me.btnAgregarArticulo = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtComentarios = New System.Windows.Forms.TextBox()
        Me.lblOrdenCompra = New System.Windows.Forms.Label()
        Me.cbxFacturaDolares = New System.Windows.Forms.CheckBox()
        Me.txtTipoCambio = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTipoCambioIxrario = New System.Windows.Forms.TextBox()
        Me.tlpPrincipal.SuspendLayout()
        CType(Me.dgvImpuestos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlpPrincipal.Controls.Add(Me.Label1, 0, 1)
        Me.tlpPrincipal.Controls.Add(Me.Label2, 0, 2)
        Me.tlpPrincipal.Controls.Add(Me.Label3, 0, 3)
        Me.tlpPrincipal.Controls.Add(Me.cbSucursal, 2, 1)
        Me.tlpPrincipal.Controls.Add(Me.cbCategoria, 2, 2)
        Me.tlpPrincipal.Controls.Add(Me.Label4, 8, 3)
        Me.tlpPrincipal.Controls.Add(Me.Label5, 10, 3)
        Me.tlpPrincipal.Controls.Add(Me.Label6, 12, 3)
        Me.tlpPrincipal.Controls.Add(Me.Label7, 14, 3)
        Me.tlpPrincipal.Controls.Add(Me.Label8, 16, 3)
        Me.tlpPrincipal.Controls.Add(Me.Label9, 18, 3)
        Me.tlpPrincipal.Controls.Add(Me.dtFecha, 15, 2)
        Me.tlpPrincipal.Controls.Add(Me.txtSolicitud, 2, 3)
        Me.tlpPrincipal.Controls.Add(Me.txtIdImpuesto, 0, 8)
        Me.tlpPrincipal.Controls.Add(Me.txtRenglones, 8, 4)
        Me.tlpPrincipal.Controls.Add(Me.txtSubtotal, 10, 4)
        Me.tlpPrincipal.Controls.Add(Me.txtImpuestos, 12, 4)
        Me.tlpPrincipal.Controls.Add(Me.txtRetenciones, 14, 4)
        Me.tlpPrincipal.Controls.Add(Me.txtTotal, 16, 4)
        Me.tlpPrincipal.Controls.Add(Me.txtMonto, 18, 4)
        Me.tlpPrincipal.Controls.Add(Me.txtDescripcionImpuesto, 3, 8)
        Me.tlpPrincipal.Controls.Add(Me.txtPorcentaje, 7, 8)
        Me.tlpPrincipal.Controls.Add(Me.Label12, 6, 8)
        Me.tlpPrincipal.Controls.Add(Me.dgvImpuestos, 0, 9)
        Me.tlpPrincipal.Controls.Add(Me.btnAgregarImpuesto, 6, 9)
        Me.tlpPrincipal.Controls.Add(Me.btnEliminarImpuesto, 6, 11)
        Me.tlpPrincipal.Controls.Add(Me.lblSubcategoria, 9, 6)
        Me.tlpPrincipal.Controls.Add(Me.Label14, 9, 7)
        Me.tlpPrincipal.Controls.Add(Me.Label15, 9, 8)
        Me.tlpPrincipal.Controls.Add(Me.Label16, 13, 8)
        Me.tlpPrincipal.Controls.Add(Me.Label17, 9, 9)
        Me.tlpPrincipal.Controls.Add(Me.Label18, 9, 10)
        Me.tlpPrincipal.Controls.Add(Me.Label19, 13, 10)
        Me.tlpPrincipal.Controls.Add(Me.Label20, 9, 11)
        Me.tlpPrincipal.Controls.Add(Me.cbxAplicaImpuestos, 13, 11)
        Me.tlpPrincipal.Controls.Add(Me.cbxAplicaRetenciones, 16, 11)
        Me.tlpPrincipal.Controls.Add(Me.dgvArticulos, 0, 14)
        Me.tlpPrincipal.Controls.Add(Me.Label22, 11, 1)
        Me.tlpPrincipal.Controls.Add(Me.txtRfcProveedor, 13, 1)
        Me.tlpPrincipal.Controls.Add(Me.btnBuscarProveedor, 15, 1)
        Me.tlpPrincipal.Controls.Add(Me.txtNombreProveedor, 16, 1)
        Me.tlpPrincipal.Controls.Add(Me.btnBuscarSucursales, 6, 1)
        Me.tlpPrincipal.Controls.Add(Me.txtConcepto, 11, 7)
        Me.tlpPrincipal.Controls.Add(Me.txtCantidad, 11, 10)
        Me.tlpPrincipal.Controls.Add(Me.txtDescripcionProducto, 15, 10)
        Me.tlpPrincipal.Controls.Add(Me.txtNombreBeneficiario, 11, 9)
        Me.tlpPrincipal.Controls.Add(Me.cbSubcategoria, 11, 6)
        Me.tlpPrincipal.Controls.Add(Me.Button4, 13, 7)
        Me.tlpPrincipal.Controls.Add(Me.txtDescripcionConcepto, 14, 7)
        Me.tlpPrincipal.Controls.Add(Me.cbBeneficiario, 11, 8)
        Me.tlpPrincipal.Controls.Add(Me.txtRfcBeneficiario, 14, 8)
        Me.tlpPrincipal.Controls.Add(Me.txtImporteArticulo, 11, 11)
        Me.tlpPrincipal.Controls.Add(Me.Label10, 0, 7)
        Me.tlpPrincipal.Controls.Add(Me.rbImpuesto, 2, 7)
        Me.tlpPrincipal.Controls.Add(Me.rbRetencion, 4, 7)
        Me.tlpPrincipal.Controls.Add(Me.btnBuscarImpuesto, 2, 8)
        Me.tlpPrincipal.Controls.Add(Me.btnAgregarArticulo, 16, 12)
        Me.tlpPrincipal.Controls.Add(Me.Label11, 0, 4)
        Me.tlpPrincipal.Controls.Add(Me.txtComentarios, 2, 4)
        Me.tlpPrincipal.Controls.Add(Me.lblOrdenCompra, 0, 0)
        Me.tlpPrincipal.Controls.Add(Me.cbxFacturaDolares, 0, 5)
        Me.tlpPrincipal.Controls.Add(Me.txtTipoCambio, 4, 5)
        Me.tlpPrincipal.Controls.Add(Me.Label13, 3, 5)
        Me.tlpPrincipal.Controls.Add(Me.Label21, 0, 6)
        Me.tlpPrincipal.Controls.Add(Me.txtTipoCambioIxrario, 2, 6)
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
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(873, 502)
        Me.tlpPrincipal.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sucursal:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Categoría:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Solicitud:"
        '
        'cbSucursal
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbSucursal, 4)
        Me.cbSucursal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSucursal.FormattingEnabled = True
        Me.cbSucursal.Location = New System.Drawing.Point(89, 28)
        Me.cbSucursal.Name = "cbSucursal"
        Me.cbSucursal.Size = New System.Drawing.Size(166, 21)
        Me.cbSucursal.TabIndex = 3
        '
        'cbCategoria
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbCategoria, 4)
        Me.cbCategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategoria.FormattingEnabled = True
        Me.cbCategoria.Location = New System.Drawing.Point(89, 53)
        Me.cbCategoria.Name = "cbCategoria"
        Me.cbCategoria.Size = New System.Drawing.Size(166, 21)
        Me.cbCategoria.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label4, 2)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(347, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 25)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Renglones:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label5, 2)
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(433, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 25)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Subtotal:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label6, 2)
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(519, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 25)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Impuestos:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label7, 2)
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(605, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 25)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Retenciones:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label8, 2)
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(691, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 25)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Total:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label9, 2)
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(777, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 25)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Monto:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'dtFecha
        '
        Me.tlpPrincipal.SetColumnSpan(Me.dtFecha, 4)
        Me.dtFecha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtFecha.Location = New System.Drawing.Point(648, 53)
        Me.dtFecha.Name = "dtFecha"
        Me.dtFecha.Size = New System.Drawing.Size(166, 20)
        Me.dtFecha.TabIndex = 12
        '
        'txtSolicitud
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtSolicitud, 5)
        Me.txtSolicitud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSolicitud.Location = New System.Drawing.Point(89, 78)
        Me.txtSolicitud.Name = "txtSolicitud"
        Me.txtSolicitud.Size = New System.Drawing.Size(209, 20)
        Me.txtSolicitud.TabIndex = 13
        '
        'txtIdImpuesto
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtIdImpuesto, 2)
        Me.txtIdImpuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIdImpuesto.Location = New System.Drawing.Point(3, 203)
        Me.txtIdImpuesto.Name = "txtIdImpuesto"
        Me.txtIdImpuesto.Size = New System.Drawing.Size(80, 20)
        Me.txtIdImpuesto.TabIndex = 15
        '
        'txtRenglones
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtRenglones, 2)
        Me.txtRenglones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRenglones.Location = New System.Drawing.Point(347, 103)
        Me.txtRenglones.Name = "txtRenglones"
        Me.txtRenglones.Size = New System.Drawing.Size(80, 20)
        Me.txtRenglones.TabIndex = 16
        Me.txtRenglones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSubtotal
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtSubtotal, 2)
        Me.txtSubtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSubtotal.Location = New System.Drawing.Point(433, 103)
        Me.txtSubtotal.Name = "txtSubtotal"
        Me.txtSubtotal.Size = New System.Drawing.Size(80, 20)
        Me.txtSubtotal.TabIndex = 17
        Me.txtSubtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtImpuestos
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtImpuestos, 2)
        Me.txtImpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtImpuestos.Location = New System.Drawing.Point(519, 103)
        Me.txtImpuestos.Name = "txtImpuestos"
        Me.txtImpuestos.Size = New System.Drawing.Size(80, 20)
        Me.txtImpuestos.TabIndex = 18
        Me.txtImpuestos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRetenciones
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtRetenciones, 2)
        Me.txtRetenciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRetenciones.Location = New System.Drawing.Point(605, 103)
        Me.txtRetenciones.Name = "txtRetenciones"
        Me.txtRetenciones.Size = New System.Drawing.Size(80, 20)
        Me.txtRetenciones.TabIndex = 19
        Me.txtRetenciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotal
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtTotal, 2)
        Me.txtTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTotal.Location = New System.Drawing.Point(691, 103)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(80, 20)
        Me.txtTotal.TabIndex = 20
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMonto
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtMonto, 2)
        Me.txtMonto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMonto.Location = New System.Drawing.Point(777, 103)
        Me.txtMonto.Name = "txtMonto"
        Me.txtMonto.Size = New System.Drawing.Size(93, 20)
        Me.txtMonto.TabIndex = 21
        Me.txtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDescripcionImpuesto
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtDescripcionImpuesto, 3)
        Me.txtDescripcionImpuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcionImpuesto.Location = New System.Drawing.Point(132, 203)
        Me.txtDescripcionImpuesto.Name = "txtDescripcionImpuesto"
        Me.txtDescripcionImpuesto.Size = New System.Drawing.Size(123, 20)
        Me.txtDescripcionImpuesto.TabIndex = 24
        '
        'txtPorcentaje
        '
        Me.txtPorcentaje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPorcentaje.Location = New System.Drawing.Point(304, 203)
        Me.txtPorcentaje.Name = "txtPorcentaje"
        Me.txtPorcentaje.Size = New System.Drawing.Size(37, 20)
        Me.txtPorcentaje.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(261, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 25)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "%"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvImpuestos
        '
        Me.dgvImpuestos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvImpuestos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvImpuestos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvImpuestosId, Me.DgvImpuestosTipo, Me.DgvImpuestosDescripcion, Me.DgvImpuestosPorcentaje})
        Me.tlpPrincipal.SetColumnSpan(Me.dgvImpuestos, 6)
        Me.dgvImpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvImpuestos.Location = New System.Drawing.Point(3, 228)
        Me.dgvImpuestos.Name = "dgvImpuestos"
        Me.dgvImpuestos.RowHeadersVisible = False
        Me.dgvImpuestos.RowHeadersWidth = 62
        Me.tlpPrincipal.SetRowSpan(Me.dgvImpuestos, 5)
        Me.dgvImpuestos.Size = New System.Drawing.Size(252, 119)
        Me.dgvImpuestos.TabIndex = 27
        '
        'DgvImpuestosId
        '
        Me.DgvImpuestosId.HeaderText = "Id"
        Me.DgvImpuestosId.MinimumWidth = 8
        Me.DgvImpuestosId.Name = "DgvImpuestosId"
        Me.DgvImpuestosId.ReadOnly = True
        '
        'DgvImpuestosTipo
        '
        Me.DgvImpuestosTipo.HeaderText = "Tipo"
        Me.DgvImpuestosTipo.MinimumWidth = 8
        Me.DgvImpuestosTipo.Name = "DgvImpuestosTipo"
        Me.DgvImpuestosTipo.ReadOnly = True
        '
        'DgvImpuestosDescripcion
        '
        Me.DgvImpuestosDescripcion.HeaderText = "Impuesto"
        Me.DgvImpuestosDescripcion.MinimumWidth = 8
        Me.DgvImpuestosDescripcion.Name = "DgvImpuestosDescripcion"
        Me.DgvImpuestosDescripcion.ReadOnly = True
        '
        'DgvImpuestosPorcentaje
        '
        Me.DgvImpuestosPorcentaje.HeaderText = "%"
        Me.DgvImpuestosPorcentaje.MinimumWidth = 8
        Me.DgvImpuestosPorcentaje.Name = "DgvImpuestosPorcentaje"
        Me.DgvImpuestosPorcentaje.ReadOnly = True
        '
        'btnAgregarImpuesto
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnAgregarImpuesto, 2)
        Me.btnAgregarImpuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAgregarImpuesto.FlatAppearance.BorderColor = System.Drawing.Color.DarkGreen
        Me.btnAgregarImpuesto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAgregarImpuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregarImpuesto.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnAgregarImpuesto.Location = New System.Drawing.Point(261, 228)
        Me.btnAgregarImpuesto.Name = "btnAgregarImpuesto"
        Me.tlpPrincipal.SetRowSpan(Me.btnAgregarImpuesto, 2)
        Me.btnAgregarImpuesto.Size = New System.Drawing.Size(80, 44)
        Me.btnAgregarImpuesto.TabIndex = 28
        Me.btnAgregarImpuesto.Text = "Agregar"
        Me.btnAgregarImpuesto.UseVisualStyleBackColor = True
        Me.btnAgregarImpuesto.Visible = False
        '
        'btnEliminarImpuesto
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnEliminarImpuesto, 2)
        Me.btnEliminarImpuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarImpuesto.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminarImpuesto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarImpuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarImpuesto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminarImpuesto.Location = New System.Drawing.Point(261, 278)
        Me.btnEliminarImpuesto.Name = "btnEliminarImpuesto"
        Me.tlpPrincipal.SetRowSpan(Me.btnEliminarImpuesto, 2)
        Me.btnEliminarImpuesto.Size = New System.Drawing.Size(80, 44)
        Me.btnEliminarImpuesto.TabIndex = 29
        Me.btnEliminarImpuesto.Text = "Eliminar"
        Me.btnEliminarImpuesto.UseVisualStyleBackColor = True
        Me.btnEliminarImpuesto.Visible = False
        '
        'lblSubcategoria
        '
        Me.lblSubcategoria.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.lblSubcategoria, 2)
        Me.lblSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSubcategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubcategoria.Location = New System.Drawing.Point(390, 150)
        Me.lblSubcategoria.Name = "lblSubcategoria"
        Me.lblSubcategoria.Size = New System.Drawing.Size(80, 25)
        Me.lblSubcategoria.TabIndex = 30
        Me.lblSubcategoria.Text = "Subcategoría:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label14, 2)
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(390, 175)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 25)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Concepto:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label15, 2)
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(390, 200)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 25)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Beneficiario:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(562, 200)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 25)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "RFC:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label17, 2)
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(390, 225)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 25)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Nombre:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label18, 2)
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(390, 250)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 25)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Cantidad:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label19, 2)
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(562, 250)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 25)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Descripción:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label20, 2)
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(390, 275)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 25)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "Importe:"
        '
        'cbxAplicaImpuestos
        '
        Me.cbxAplicaImpuestos.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.cbxAplicaImpuestos, 3)
        Me.cbxAplicaImpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxAplicaImpuestos.Location = New System.Drawing.Point(562, 278)
        Me.cbxAplicaImpuestos.Name = "cbxAplicaImpuestos"
        Me.cbxAplicaImpuestos.Size = New System.Drawing.Size(123, 19)
        Me.cbxAplicaImpuestos.TabIndex = 38
        Me.cbxAplicaImpuestos.Text = "Aplica Impuestos"
        Me.cbxAplicaImpuestos.UseVisualStyleBackColor = True
        '
        'cbxAplicaRetenciones
        '
        Me.cbxAplicaRetenciones.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.cbxAplicaRetenciones, 3)
        Me.cbxAplicaRetenciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxAplicaRetenciones.Location = New System.Drawing.Point(691, 278)
        Me.cbxAplicaRetenciones.Name = "cbxAplicaRetenciones"
        Me.cbxAplicaRetenciones.Size = New System.Drawing.Size(123, 19)
        Me.cbxAplicaRetenciones.TabIndex = 39
        Me.cbxAplicaRetenciones.Text = "Aplica Retenciones"
        Me.cbxAplicaRetenciones.UseVisualStyleBackColor = True
        '
        'dgvArticulos
        '
        Me.dgvArticulos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvArtRen, Me.DgvArtDescripcion, Me.DgvArtCantidad, Me.DgvArtImporte, Me.DgvArtAplicaImp, Me.DgvArtAplicaRet, Me.DgvArtImpuestos, Me.DgvArtRetenciones, Me.DgvArtSubtotal, Me.DgvArtDetalle, Me.DgvBtnModificarArticulos, Me.DgvBtnEliminarArticulo})
        Me.tlpPrincipal.SetColumnSpan(Me.dgvArticulos, 20)
        Me.dgvArticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvArticulos.Location = New System.Drawing.Point(3, 353)
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.RowHeadersVisible = False
        Me.dgvArticulos.RowHeadersWidth = 62
        Me.tlpPrincipal.SetRowSpan(Me.dgvArticulos, 6)
        Me.dgvArticulos.Size = New System.Drawing.Size(867, 146)
        Me.dgvArticulos.TabIndex = 40
        '
        'DgvArtRen
        '
        Me.DgvArtRen.HeaderText = "Ren"
        Me.DgvArtRen.MinimumWidth = 8
        Me.DgvArtRen.Name = "DgvArtRen"
        Me.DgvArtRen.ReadOnly = True
        '
        'DgvArtDescripcion
        '
        Me.DgvArtDescripcion.HeaderText = "Descripcion"
        Me.DgvArtDescripcion.MinimumWidth = 8
        Me.DgvArtDescripcion.Name = "DgvArtDescripcion"
        Me.DgvArtDescripcion.ReadOnly = True
        '
        'DgvArtCantidad
        '
        Me.DgvArtCantidad.HeaderText = "Cantidad"
        Me.DgvArtCantidad.MinimumWidth = 8
        Me.DgvArtCantidad.Name = "DgvArtCantidad"
        Me.DgvArtCantidad.ReadOnly = True
        '
        'DgvArtImporte
        '
        Me.DgvArtImporte.HeaderText = "Importe"
        Me.DgvArtImporte.MinimumWidth = 8
        Me.DgvArtImporte.Name = "DgvArtImporte"
        Me.DgvArtImporte.ReadOnly = True
        '
        'DgvArtAplicaImp
        '
        Me.DgvArtAplicaImp.HeaderText = "AplicaImp"
        Me.DgvArtAplicaImp.MinimumWidth = 8
        Me.DgvArtAplicaImp.Name = "DgvArtAplicaImp"
        Me.DgvArtAplicaImp.ReadOnly = True
        '
        'DgvArtAplicaRet
        '
        Me.DgvArtAplicaRet.HeaderText = "AplicaRet"
        Me.DgvArtAplicaRet.MinimumWidth = 8
        Me.DgvArtAplicaRet.Name = "DgvArtAplicaRet"
        Me.DgvArtAplicaRet.ReadOnly = True
        '
        'DgvArtImpuestos
        '
        Me.DgvArtImpuestos.HeaderText = "Impuestos"
        Me.DgvArtImpuestos.MinimumWidth = 8
        Me.DgvArtImpuestos.Name = "DgvArtImpuestos"
        Me.DgvArtImpuestos.ReadOnly = True
        Me.DgvArtImpuestos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvArtImpuestos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DgvArtRetenciones
        '
        Me.DgvArtRetenciones.HeaderText = "Retenciones"
        Me.DgvArtRetenciones.MinimumWidth = 8
        Me.DgvArtRetenciones.Name = "DgvArtRetenciones"
        Me.DgvArtRetenciones.ReadOnly = True
        Me.DgvArtRetenciones.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvArtRetenciones.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DgvArtSubtotal
        '
        Me.DgvArtSubtotal.HeaderText = "Subtotal"
        Me.DgvArtSubtotal.MinimumWidth = 8
        Me.DgvArtSubtotal.Name = "DgvArtSubtotal"
        Me.DgvArtSubtotal.ReadOnly = True
        Me.DgvArtSubtotal.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvArtSubtotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DgvArtDetalle
        '
        Me.DgvArtDetalle.HeaderText = "Detalle"
        Me.DgvArtDetalle.MinimumWidth = 8
        Me.DgvArtDetalle.Name = "DgvArtDetalle"
        Me.DgvArtDetalle.Text = "Detalle"
        Me.DgvArtDetalle.ToolTipText = "Ver detalle de artículo"
        Me.DgvArtDetalle.UseColumnTextForButtonValue = True
        '
        'DgvBtnModificarArticulos
        '
        Me.DgvBtnModificarArticulos.HeaderText = "Modificar"
        Me.DgvBtnModificarArticulos.MinimumWidth = 8
        Me.DgvBtnModificarArticulos.Name = "DgvBtnModificarArticulos"
        Me.DgvBtnModificarArticulos.ReadOnly = True
        Me.DgvBtnModificarArticulos.Text = "Modificar"
        Me.DgvBtnModificarArticulos.ToolTipText = "Consultar y modificar detalle de artículo"
        Me.DgvBtnModificarArticulos.UseColumnTextForButtonValue = True
        Me.DgvBtnModificarArticulos.Visible = False
        '
        'DgvBtnEliminarArticulo
        '
        Me.DgvBtnEliminarArticulo.HeaderText = "Eliminar"
        Me.DgvBtnEliminarArticulo.MinimumWidth = 8
        Me.DgvBtnEliminarArticulo.Name = "DgvBtnEliminarArticulo"
        Me.DgvBtnEliminarArticulo.Text = "Eliminar"
        Me.DgvBtnEliminarArticulo.ToolTipText = "Eliminar artículo"
        Me.DgvBtnEliminarArticulo.UseColumnTextForButtonValue = True
        Me.DgvBtnEliminarArticulo.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label22, 2)
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Location = New System.Drawing.Point(476, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 25)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Proveedor:"
        '
        'txtRfcProveedor
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtRfcProveedor, 2)
        Me.txtRfcProveedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRfcProveedor.Location = New System.Drawing.Point(562, 28)
        Me.txtRfcProveedor.Name = "txtRfcProveedor"
        Me.txtRfcProveedor.Size = New System.Drawing.Size(80, 20)
        Me.txtRfcProveedor.TabIndex = 45
        '
        'btnBuscarProveedor
        '
        Me.btnBuscarProveedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBuscarProveedor.Image = CType(resources.GetObject("btnBuscarProveedor.Image"), System.Drawing.Image)
        Me.btnBuscarProveedor.Location = New System.Drawing.Point(648, 28)
        Me.btnBuscarProveedor.Name = "btnBuscarProveedor"
        Me.btnBuscarProveedor.Text = "..."
        Me.btnBuscarProveedor.Size = New System.Drawing.Size(37, 19)
        Me.btnBuscarProveedor.TabIndex = 46
        Me.btnBuscarProveedor.UseVisualStyleBackColor = True
        Me.btnBuscarProveedor.Visible = False
        '
        'txtNombreProveedor
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtNombreProveedor, 4)
        Me.txtNombreProveedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNombreProveedor.Location = New System.Drawing.Point(691, 28)
        Me.txtNombreProveedor.Name = "txtNombreProveedor"
        Me.txtNombreProveedor.Size = New System.Drawing.Size(179, 20)
        Me.txtNombreProveedor.TabIndex = 47
        '
        'btnBuscarSucursales
        '
        Me.btnBuscarSucursales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBuscarSucursales.Image = CType(resources.GetObject("btnBuscarSucursales.Image"), System.Drawing.Image)
        Me.btnBuscarSucursales.Location = New System.Drawing.Point(261, 28)
        Me.btnBuscarSucursales.Name = "btnBuscarSucursales"
        Me.btnBuscarSucursales.Text = "..."
        Me.btnBuscarSucursales.Size = New System.Drawing.Size(37, 19)
        Me.btnBuscarSucursales.TabIndex = 51
        Me.btnBuscarSucursales.UseVisualStyleBackColor = True
        '
        'txtConcepto
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtConcepto, 2)
        Me.txtConcepto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtConcepto.Location = New System.Drawing.Point(476, 178)
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.Size = New System.Drawing.Size(80, 20)
        Me.txtConcepto.TabIndex = 52
        '
        'txtCantidad
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtCantidad, 2)
        Me.txtCantidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCantidad.Location = New System.Drawing.Point(476, 253)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(80, 20)
        Me.txtCantidad.TabIndex = 53
        '
        'txtDescripcionProducto
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtDescripcionProducto, 4)
        Me.txtDescripcionProducto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcionProducto.Location = New System.Drawing.Point(648, 253)
        Me.txtDescripcionProducto.Name = "txtDescripcionProducto"
        Me.txtDescripcionProducto.Size = New System.Drawing.Size(166, 20)
        Me.txtDescripcionProducto.TabIndex = 54
        '
        'txtNombreBeneficiario
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtNombreBeneficiario, 8)
        Me.txtNombreBeneficiario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNombreBeneficiario.Location = New System.Drawing.Point(476, 228)
        Me.txtNombreBeneficiario.Name = "txtNombreBeneficiario"
        Me.txtNombreBeneficiario.Size = New System.Drawing.Size(338, 20)
        Me.txtNombreBeneficiario.TabIndex = 55
        '
        'cbSubcategoria
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbSubcategoria, 8)
        Me.cbSubcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbSubcategoria.FormattingEnabled = True
        Me.cbSubcategoria.Location = New System.Drawing.Point(476, 153)
        Me.cbSubcategoria.Name = "cbSubcategoria"
        Me.cbSubcategoria.Size = New System.Drawing.Size(338, 21)
        Me.cbSubcategoria.TabIndex = 56
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(562, 178)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "..."
        Me.Button4.Size = New System.Drawing.Size(34, 16)
        Me.Button4.TabIndex = 57
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtDescripcionConcepto
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtDescripcionConcepto, 5)
        Me.txtDescripcionConcepto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescripcionConcepto.Location = New System.Drawing.Point(605, 178)
        Me.txtDescripcionConcepto.Name = "txtDescripcionConcepto"
        Me.txtDescripcionConcepto.Size = New System.Drawing.Size(209, 20)
        Me.txtDescripcionConcepto.TabIndex = 58
        '
        'cbBeneficiario
        '
        Me.tlpPrincipal.SetColumnSpan(Me.cbBeneficiario, 2)
        Me.cbBeneficiario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbBeneficiario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBeneficiario.FormattingEnabled = True
        Me.cbBeneficiario.Location = New System.Drawing.Point(476, 203)
        Me.cbBeneficiario.Name = "cbBeneficiario"
        Me.cbBeneficiario.Size = New System.Drawing.Size(80, 21)
        Me.cbBeneficiario.TabIndex = 59
        '
        'txtRfcBeneficiario
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtRfcBeneficiario, 5)
        Me.txtRfcBeneficiario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRfcBeneficiario.Location = New System.Drawing.Point(605, 203)
        Me.txtRfcBeneficiario.Name = "txtRfcBeneficiario"
        Me.txtRfcBeneficiario.Size = New System.Drawing.Size(209, 20)
        Me.txtRfcBeneficiario.TabIndex = 60
        '
        'txtImporteArticulo
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtImporteArticulo, 2)
        Me.txtImporteArticulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtImporteArticulo.Location = New System.Drawing.Point(476, 278)
        Me.txtImporteArticulo.Name = "txtImporteArticulo"
        Me.txtImporteArticulo.Size = New System.Drawing.Size(80, 20)
        Me.txtImporteArticulo.TabIndex = 61
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label10, 2)
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(3, 175)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 25)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "Impuesto/Retencion"
        '
        'rbImpuesto
        '
        Me.rbImpuesto.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.rbImpuesto, 2)
        Me.rbImpuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbImpuesto.Location = New System.Drawing.Point(89, 178)
        Me.rbImpuesto.Name = "rbImpuesto"
        Me.rbImpuesto.Size = New System.Drawing.Size(80, 19)
        Me.rbImpuesto.TabIndex = 63
        Me.rbImpuesto.TabStop = True
        Me.rbImpuesto.Text = "Es impuesto"
        Me.rbImpuesto.UseVisualStyleBackColor = True
        '
        'rbRetencion
        '
        Me.rbRetencion.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.rbRetencion, 2)
        Me.rbRetencion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbRetencion.Location = New System.Drawing.Point(175, 178)
        Me.rbRetencion.Name = "rbRetencion"
        Me.rbRetencion.Size = New System.Drawing.Size(80, 19)
        Me.rbRetencion.TabIndex = 64
        Me.rbRetencion.TabStop = True
        Me.rbRetencion.Text = "Es retención"
        Me.rbRetencion.UseVisualStyleBackColor = True
        '
        'btnBuscarImpuesto
        '
        Me.btnBuscarImpuesto.Image = CType(resources.GetObject("btnBuscarImpuesto.Image"), System.Drawing.Image)
        Me.btnBuscarImpuesto.Location = New System.Drawing.Point(89, 203)
        Me.btnBuscarImpuesto.Name = "btnBuscarImpuesto"
        Me.btnBuscarImpuesto.Text = "..."
        Me.btnBuscarImpuesto.Size = New System.Drawing.Size(34, 16)
        Me.btnBuscarImpuesto.TabIndex = 65
        Me.btnBuscarImpuesto.UseVisualStyleBackColor = True
        Me.btnBuscarImpuesto.Visible = False
        '
        'btnAgregarArticulo
        '
        Me.tlpPrincipal.SetColumnSpan(Me.btnAgregarArticulo, 3)
        Me.btnAgregarArticulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAgregarArticulo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnAgregarArticulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAgregarArticulo.ForeColor = System.Drawing.Color.Black
        Me.btnAgregarArticulo.Location = New System.Drawing.Point(691, 303)
        Me.btnAgregarArticulo.Name = "btnAgregarArticulo"
        Me.tlpPrincipal.SetRowSpan(Me.btnAgregarArticulo, 2)
        Me.btnAgregarArticulo.Size = New System.Drawing.Size(123, 44)
        Me.btnAgregarArticulo.TabIndex = 66
        Me.btnAgregarArticulo.Text = "&Guardar cambios"
        Me.btnAgregarArticulo.UseVisualStyleBackColor = True
        Me.btnAgregarArticulo.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label11, 2)
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(3, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 25)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = "Comentarios:"
        '
        'txtComentarios
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtComentarios, 5)
        Me.txtComentarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComentarios.Location = New System.Drawing.Point(89, 103)
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(209, 20)
        Me.txtComentarios.TabIndex = 68
        '
        'lblOrdenCompra
        '
        Me.lblOrdenCompra.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.lblOrdenCompra, 10)
        Me.lblOrdenCompra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrdenCompra.Location = New System.Drawing.Point(3, 0)
        Me.lblOrdenCompra.Name = "lblOrdenCompra"
        Me.lblOrdenCompra.Size = New System.Drawing.Size(424, 25)
        Me.lblOrdenCompra.TabIndex = 69
        Me.lblOrdenCompra.Text = "lblOrdenCompra"
        '
        'cbxFacturaDolares
        '
        Me.cbxFacturaDolares.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.cbxFacturaDolares, 3)
        Me.cbxFacturaDolares.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxFacturaDolares.Location = New System.Drawing.Point(3, 128)
        Me.cbxFacturaDolares.Name = "cbxFacturaDolares"
        Me.cbxFacturaDolares.Size = New System.Drawing.Size(123, 19)
        Me.cbxFacturaDolares.TabIndex = 71
        Me.cbxFacturaDolares.Text = "Factura en dólares"
        Me.cbxFacturaDolares.UseVisualStyleBackColor = True
        '
        'txtTipoCambio
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtTipoCambio, 2)
        Me.txtTipoCambio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTipoCambio.Location = New System.Drawing.Point(175, 128)
        Me.txtTipoCambio.Name = "txtTipoCambio"
        Me.txtTipoCambio.Size = New System.Drawing.Size(80, 20)
        Me.txtTipoCambio.TabIndex = 72
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(132, 125)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 25)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "T.C:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.tlpPrincipal.SetColumnSpan(Me.Label21, 2)
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(3, 150)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 25)
        Me.Label21.TabIndex = 74
        Me.Label21.Text = "T.C Ixrario:"
        '
        'txtTipoCambioIxrario
        '
        Me.tlpPrincipal.SetColumnSpan(Me.txtTipoCambioIxrario, 2)
        Me.txtTipoCambioIxrario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTipoCambioIxrario.Location = New System.Drawing.Point(89, 153)
        Me.txtTipoCambioIxrario.Name = "txtTipoCambioIxrario"
        Me.txtTipoCambioIxrario.Size = New System.Drawing.Size(80, 20)
        Me.txtTipoCambioIxrario.TabIndex = 75
        '
        'frmOrdenCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 502)
        Me.Controls.Add(Me.tlpPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOrdenCompra"
        Me.Text = "frmOrdenCompra"
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        CType(Me.dgvImpuestos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cbSucursal As ComboBox
    Friend WithEvents cbCategoria As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents dtFecha As DateTimePicker
    Friend WithEvents txtSolicitud As TextBox
    Friend WithEvents txtIdImpuesto As TextBox
    Friend WithEvents txtRenglones As TextBox
    Friend WithEvents txtSubtotal As TextBox
    Friend WithEvents txtImpuestos As TextBox
    Friend WithEvents txtRetenciones As TextBox
    Friend WithEvents txtTotal As TextBox
    Friend WithEvents txtMonto As TextBox
    Friend WithEvents txtDescripcionImpuesto As TextBox
    Friend WithEvents txtPorcentaje As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents dgvImpuestos As DataGridView
    Friend WithEvents DgvImpuestosId As DataGridViewTextBoxColumn
    Friend WithEvents DgvImpuestosTipo As DataGridViewTextBoxColumn
    Friend WithEvents DgvImpuestosDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents DgvImpuestosPorcentaje As DataGridViewTextBoxColumn
    Friend WithEvents btnAgregarImpuesto As Button
    Friend WithEvents btnEliminarImpuesto As Button
    Friend WithEvents lblSubcategoria As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents cbxAplicaImpuestos As CheckBox
    Friend WithEvents cbxAplicaRetenciones As CheckBox
    Friend WithEvents dgvArticulos As DataGridView
    Friend WithEvents Label22 As Label
    Friend WithEvents txtRfcProveedor As TextBox
    Friend WithEvents btnBuscarProveedor As Button
    Friend WithEvents txtNombreProveedor As TextBox
    Friend WithEvents btnBuscarSucursales As Button
    Friend WithEvents txtConcepto As TextBox
    Friend WithEvents txtCantidad As TextBox
    Friend WithEvents txtDescripcionProducto As TextBox
    Friend WithEvents txtNombreBeneficiario As TextBox
    Friend WithEvents cbSubcategoria As ComboBox
    Friend WithEvents Button4 As Button
    Friend WithEvents txtDescripcionConcepto As TextBox
    Friend WithEvents cbBeneficiario As ComboBox
    Friend WithEvents txtRfcBeneficiario As TextBox
    Friend WithEvents txtImporteArticulo As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents rbImpuesto As RadioButton
    Friend WithEvents rbRetencion As RadioButton
    Friend WithEvents btnBuscarImpuesto As Button
    Friend WithEvents btnAgregarArticulo As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents txtComentarios As TextBox
    Friend WithEvents lblOrdenCompra As Label
    Friend WithEvents DgvArtRen As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtCantidad As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtImporte As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtAplicaImp As DataGridViewCheckBoxColumn
    Friend WithEvents DgvArtAplicaRet As DataGridViewCheckBoxColumn
    Friend WithEvents DgvArtImpuestos As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtRetenciones As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents DgvArtDetalle As DataGridViewButtonColumn
    Friend WithEvents DgvBtnModificarArticulos As DataGridViewButtonColumn
    Friend WithEvents DgvBtnEliminarArticulo As DataGridViewButtonColumn
    Friend WithEvents cbxFacturaDolares As CheckBox
    Friend WithEvents txtTipoCambio As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents txtTipoCambioIxrario As TextBox
End Class
