Partial Class FrmRevProyVtas
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.Tab4 = New System.Windows.Forms.TabPage()
        Me.Tab3 = New System.Windows.Forms.TabPage()
        Me.Tab5 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_selEmpr = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_revisa = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmb_Ejercicio_Rev = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmb_Periodo_Rev = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmb_vend = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblMov = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_R_F = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_R_P = New System.Windows.Forms.Label()
        Me.lblMesAct = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgv_EditGrid = New System.Windows.Forms.DataGridView()
        Me.btn_Remplazar = New System.Windows.Forms.Button()
        Me.btn_Descargar = New System.Windows.Forms.Button()
        Me.btn_Aplicar = New System.Windows.Forms.Button()
        Me.btn_Aceptar = New System.Windows.Forms.Button()
        Me.btn_Rechazar = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DGV_Pendientes = New System.Windows.Forms.DataGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmb_Region = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chk_H_Empresa = New System.Windows.Forms.CheckBox()
        Me.lb_H_empresa = New System.Windows.Forms.ListBox()
        Me.chk_H_Region = New System.Windows.Forms.CheckBox()
        Me.lb_H_region = New System.Windows.Forms.ListBox()
        Me.chk_H_Zona = New System.Windows.Forms.CheckBox()
        Me.lb_H_zona = New System.Windows.Forms.ListBox()
        Me.chk_H_Sucursal = New System.Windows.Forms.CheckBox()
        Me.lb_H_sucursal = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_H_ejercicio = New System.Windows.Forms.ComboBox()
        Me.lbl_ejerH = New System.Windows.Forms.Label()
        Me.cmb_H_periodo = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmb_H_estatus = New System.Windows.Forms.ComboBox()
        Me.lbl_vendedor = New System.Windows.Forms.Label()
        Me.txt_idVendedor = New System.Windows.Forms.TextBox()
        Me.btn_H_Buscar = New System.Windows.Forms.Button()
        Me.txt_Vendedor = New System.Windows.Forms.TextBox()
        Me.chkFiltroSucursal = New System.Windows.Forms.CheckBox()
        Me.btn_H_consulta = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgv_h_main = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbl_TF1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_TP1 = New System.Windows.Forms.Label()
        Me.dgv_H_det = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbl_TF2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_TP2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_H_aplicar = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.col3_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3_4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3_6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_fc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3_7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3_8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3_9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_rev = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.N_Empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N_Id_Vendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N_Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N_Correo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N_Notificar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Col_H_Movimientos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_H_IdEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_H_IdVen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_H_Vendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_H_Facturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_H_Proyectado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_H_Estatus = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.SSTab.SuspendLayout()
        Me.Tab4.SuspendLayout()
        Me.Tab3.SuspendLayout()
        Me.Tab5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgv_EditGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Pendientes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_h_main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_H_det, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.Tab4)
        Me.SSTab.Controls.Add(Me.Tab3)
        Me.SSTab.Controls.Add(Me.Tab5)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Name = "SSTab"
        Me.SSTab.TabIndex = 0
        '
        'Tab4
        '
        Me.Tab4.Controls.Add(Me.Label5)
        Me.Tab4.Controls.Add(Me.cmb_selEmpr)
        Me.Tab4.Controls.Add(Me.Label6)
        Me.Tab4.Controls.Add(Me.cmb_revisa)
        Me.Tab4.Controls.Add(Me.Label24)
        Me.Tab4.Controls.Add(Me.cmb_Ejercicio_Rev)
        Me.Tab4.Controls.Add(Me.Label25)
        Me.Tab4.Controls.Add(Me.cmb_Periodo_Rev)
        Me.Tab4.Controls.Add(Me.Label7)
        Me.Tab4.Controls.Add(Me.cmb_vend)
        Me.Tab4.Controls.Add(Me.Label8)
        Me.Tab4.Controls.Add(Me.lblMov)
        Me.Tab4.Controls.Add(Me.Label9)
        Me.Tab4.Controls.Add(Me.lbl_R_F)
        Me.Tab4.Controls.Add(Me.Label2)
        Me.Tab4.Controls.Add(Me.lbl_R_P)
        Me.Tab4.Controls.Add(Me.lblMesAct)
        Me.Tab4.Controls.Add(Me.TableLayoutPanel2)
        Me.Tab4.Controls.Add(Me.btn_Remplazar)
        Me.Tab4.Controls.Add(Me.btn_Descargar)
        Me.Tab4.Controls.Add(Me.btn_Aplicar)
        Me.Tab4.Controls.Add(Me.btn_Aceptar)
        Me.Tab4.Controls.Add(Me.btn_Rechazar)
        Me.Tab4.Controls.Add(Me.Button1)
        Me.Tab4.Location = New System.Drawing.Point(4, 22)
        Me.Tab4.Name = "Tab4"
        Me.Tab4.Size = New System.Drawing.Size(1092, 614)
        Me.Tab4.TabIndex = 1
        Me.Tab4.Text = "Revisión"
        Me.Tab4.UseVisualStyleBackColor = True
        '
        'Tab3
        '
        Me.Tab3.Controls.Add(Me.TableLayoutPanel3)
        Me.Tab3.Location = New System.Drawing.Point(4, 22)
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Size = New System.Drawing.Size(1092, 614)
        Me.Tab3.TabIndex = 2
        Me.Tab3.Text = "Pendientes de captura"
        Me.Tab3.UseVisualStyleBackColor = True
        '
        'Tab5
        '
        Me.Tab5.Controls.Add(Me.TableLayoutPanel4)
        Me.Tab5.Location = New System.Drawing.Point(4, 22)
        Me.Tab5.Name = "Tab5"
        Me.Tab5.Size = New System.Drawing.Size(1092, 614)
        Me.Tab5.TabIndex = 3
        Me.Tab5.Text = "Historial"
        Me.Tab5.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 20)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Empresa"
        '
        'cmb_selEmpr
        '
        Me.cmb_selEmpr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_selEmpr.Items.AddRange(New Object() {"1", "2"})
        Me.cmb_selEmpr.FormattingEnabled = True
        Me.cmb_selEmpr.Location = New System.Drawing.Point(70, 9)
        Me.cmb_selEmpr.Name = "cmb_selEmpr"
        Me.cmb_selEmpr.Size = New System.Drawing.Size(60, 21)
        Me.cmb_selEmpr.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(145, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Revisa"
        '
        'cmb_revisa
        '
        Me.cmb_revisa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_revisa.Enabled = False
        Me.cmb_revisa.Items.AddRange(New Object() {"COORDINADOR", "GERENTE", "ADMINISTRADOR"})
        Me.cmb_revisa.FormattingEnabled = True
        Me.cmb_revisa.Location = New System.Drawing.Point(195, 9)
        Me.cmb_revisa.Name = "cmb_revisa"
        Me.cmb_revisa.Size = New System.Drawing.Size(130, 21)
        Me.cmb_revisa.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(340, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 20)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Ejercicio"
        '
        'cmb_Ejercicio_Rev
        '
        Me.cmb_Ejercicio_Rev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Ejercicio_Rev.FormattingEnabled = True
        Me.cmb_Ejercicio_Rev.Location = New System.Drawing.Point(400, 9)
        Me.cmb_Ejercicio_Rev.Name = "cmb_Ejercicio_Rev"
        Me.cmb_Ejercicio_Rev.Size = New System.Drawing.Size(70, 21)
        Me.cmb_Ejercicio_Rev.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(485, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 20)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Mes"
        '
        'cmb_Periodo_Rev
        '
        Me.cmb_Periodo_Rev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Periodo_Rev.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.cmb_Periodo_Rev.FormattingEnabled = True
        Me.cmb_Periodo_Rev.Location = New System.Drawing.Point(520, 9)
        Me.cmb_Periodo_Rev.Name = "cmb_Periodo_Rev"
        Me.cmb_Periodo_Rev.Size = New System.Drawing.Size(110, 21)
        Me.cmb_Periodo_Rev.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(645, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Vendedor"
        '
        'cmb_vend
        '
        Me.cmb_vend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_vend.FormattingEnabled = True
        Me.cmb_vend.Location = New System.Drawing.Point(710, 9)
        Me.cmb_vend.Name = "cmb_vend"
        Me.cmb_vend.Size = New System.Drawing.Size(300, 21)
        Me.cmb_vend.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Movimiento"
        '
        'lblMov
        '
        Me.lblMov.Location = New System.Drawing.Point(85, 42)
        Me.lblMov.Name = "lblMov"
        Me.lblMov.Size = New System.Drawing.Size(80, 20)
        Me.lblMov.TabIndex = 15
        Me.lblMov.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(180, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 20)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Facturado"
        '
        'lbl_R_F
        '
        Me.lbl_R_F.Location = New System.Drawing.Point(250, 42)
        Me.lbl_R_F.Name = "lbl_R_F"
        Me.lbl_R_F.Size = New System.Drawing.Size(140, 20)
        Me.lbl_R_F.TabIndex = 17
        Me.lbl_R_F.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(400, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Proyectado"
        '
        'lbl_R_P
        '
        Me.lbl_R_P.Location = New System.Drawing.Point(475, 42)
        Me.lbl_R_P.Name = "lbl_R_P"
        Me.lbl_R_P.Size = New System.Drawing.Size(140, 20)
        Me.lbl_R_P.TabIndex = 19
        Me.lbl_R_P.Text = ""
        '
        'lblMesAct
        '
        Me.lblMesAct.Location = New System.Drawing.Point(630, 42)
        Me.lblMesAct.Name = "lblMesAct"
        Me.lblMesAct.Size = New System.Drawing.Size(200, 20)
        Me.lblMesAct.TabIndex = 20
        Me.lblMesAct.Text = ""
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.dgv_EditGrid, 0, 0)
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 70)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1076, 490)
        Me.TableLayoutPanel2.TabIndex = 21
        '
        'dgv_EditGrid
        '
        Me.dgv_EditGrid.AllowUserToAddRows = False
        Me.dgv_EditGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_EditGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_EditGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col3_1, Me.col3_2, Me.col3_3, Me.col3_4, Me.col3_5, Me.col3_6, Me.col_fc, Me.col3_7, Me.col3_8, Me.col3_9, Me.col_rev})
        Me.dgv_EditGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_EditGrid.Name = "dgv_EditGrid"
        Me.dgv_EditGrid.TabIndex = 22
        '
        'btn_Remplazar
        '
        Me.btn_Remplazar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Remplazar.Location = New System.Drawing.Point(8, 570)
        Me.btn_Remplazar.Name = "btn_Remplazar"
        Me.btn_Remplazar.Size = New System.Drawing.Size(110, 34)
        Me.btn_Remplazar.TabIndex = 23
        Me.btn_Remplazar.Text = "Importar"
        '
        'btn_Descargar
        '
        Me.btn_Descargar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Descargar.Location = New System.Drawing.Point(124, 570)
        Me.btn_Descargar.Name = "btn_Descargar"
        Me.btn_Descargar.Size = New System.Drawing.Size(110, 34)
        Me.btn_Descargar.TabIndex = 24
        Me.btn_Descargar.Text = "Exportar"
        '
        'btn_Aplicar
        '
        Me.btn_Aplicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Aplicar.Location = New System.Drawing.Point(240, 570)
        Me.btn_Aplicar.Name = "btn_Aplicar"
        Me.btn_Aplicar.Size = New System.Drawing.Size(110, 34)
        Me.btn_Aplicar.TabIndex = 25
        Me.btn_Aplicar.Text = "Guardar"
        '
        'btn_Aceptar
        '
        Me.btn_Aceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Aceptar.Location = New System.Drawing.Point(356, 570)
        Me.btn_Aceptar.Name = "btn_Aceptar"
        Me.btn_Aceptar.Size = New System.Drawing.Size(110, 34)
        Me.btn_Aceptar.TabIndex = 26
        Me.btn_Aceptar.Text = "Aceptar"
        '
        'btn_Rechazar
        '
        Me.btn_Rechazar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Rechazar.Location = New System.Drawing.Point(472, 570)
        Me.btn_Rechazar.Name = "btn_Rechazar"
        Me.btn_Rechazar.Size = New System.Drawing.Size(110, 34)
        Me.btn_Rechazar.TabIndex = 27
        Me.btn_Rechazar.Text = "Rechazar"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(974, 570)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 34)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "Salir"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DGV_Pendientes, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.TabIndex = 29
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.cmb_Region)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 30
        '
        'DGV_Pendientes
        '
        Me.DGV_Pendientes.AllowUserToAddRows = False
        Me.DGV_Pendientes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_Pendientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Pendientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.N_Empresa, Me.N_Sucursal, Me.N_Id_Vendedor, Me.N_Nombre, Me.N_Correo, Me.N_Notificar})
        Me.DGV_Pendientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_Pendientes.Name = "DGV_Pendientes"
        Me.DGV_Pendientes.TabIndex = 31
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 20)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Región"
        '
        'cmb_Region
        '
        Me.cmb_Region.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Region.Items.AddRange(New Object() {"TODAS", "NORTE", "CENTRO", "SUR", "FRONTERA"})
        Me.cmb_Region.FormattingEnabled = True
        Me.cmb_Region.Location = New System.Drawing.Point(65, 12)
        Me.cmb_Region.Name = "cmb_Region"
        Me.cmb_Region.Size = New System.Drawing.Size(150, 21)
        Me.cmb_Region.TabIndex = 33
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(230, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 32)
        Me.Button3.TabIndex = 34
        Me.Button3.Text = "Consultar"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(346, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(140, 32)
        Me.Button4.TabIndex = 35
        Me.Button4.Text = "Recordar a todos"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(492, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(170, 32)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = "Recordar seleccionados"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.SplitContainer2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel5, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabIndex = 37
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 38
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.cmb_H_ejercicio)
        Me.Panel6.Controls.Add(Me.lbl_ejerH)
        Me.Panel6.Controls.Add(Me.cmb_H_periodo)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.cmb_H_estatus)
        Me.Panel6.Controls.Add(Me.lbl_vendedor)
        Me.Panel6.Controls.Add(Me.txt_idVendedor)
        Me.Panel6.Controls.Add(Me.btn_H_Buscar)
        Me.Panel6.Controls.Add(Me.txt_Vendedor)
        Me.Panel6.Controls.Add(Me.chkFiltroSucursal)
        Me.Panel6.Controls.Add(Me.btn_H_consulta)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabIndex = 39
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.chk_H_Empresa, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lb_H_empresa, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_H_Region, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lb_H_region, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_H_Zona, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lb_H_zona, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_H_Sucursal, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lb_H_sucursal, 3, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TableLayoutPanel1.Width = 600
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 40
        '
        'chk_H_Empresa
        '
        Me.chk_H_Empresa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_H_Empresa.Name = "chk_H_Empresa"
        Me.chk_H_Empresa.TabIndex = 41
        Me.chk_H_Empresa.Text = "Empresas"
        '
        'lb_H_empresa
        '
        Me.lb_H_empresa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_H_empresa.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lb_H_empresa.Items.AddRange(New Object() {"1", "2"})
        Me.lb_H_empresa.FormattingEnabled = True
        Me.lb_H_empresa.Name = "lb_H_empresa"
        Me.lb_H_empresa.TabIndex = 42
        '
        'chk_H_Region
        '
        Me.chk_H_Region.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_H_Region.Name = "chk_H_Region"
        Me.chk_H_Region.TabIndex = 43
        Me.chk_H_Region.Text = "Regiones"
        '
        'lb_H_region
        '
        Me.lb_H_region.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_H_region.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lb_H_region.FormattingEnabled = True
        Me.lb_H_region.Name = "lb_H_region"
        Me.lb_H_region.TabIndex = 44
        '
        'chk_H_Zona
        '
        Me.chk_H_Zona.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_H_Zona.Name = "chk_H_Zona"
        Me.chk_H_Zona.TabIndex = 45
        Me.chk_H_Zona.Text = "Zonas"
        '
        'lb_H_zona
        '
        Me.lb_H_zona.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_H_zona.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lb_H_zona.FormattingEnabled = True
        Me.lb_H_zona.Name = "lb_H_zona"
        Me.lb_H_zona.TabIndex = 46
        '
        'chk_H_Sucursal
        '
        Me.chk_H_Sucursal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_H_Sucursal.Name = "chk_H_Sucursal"
        Me.chk_H_Sucursal.TabIndex = 47
        Me.chk_H_Sucursal.Text = "Sucursales"
        '
        'lb_H_sucursal
        '
        Me.lb_H_sucursal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_H_sucursal.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lb_H_sucursal.FormattingEnabled = True
        Me.lb_H_sucursal.Name = "lb_H_sucursal"
        Me.lb_H_sucursal.TabIndex = 48
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Ejercicio"
        '
        'cmb_H_ejercicio
        '
        Me.cmb_H_ejercicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_H_ejercicio.FormattingEnabled = True
        Me.cmb_H_ejercicio.Location = New System.Drawing.Point(75, 7)
        Me.cmb_H_ejercicio.Name = "cmb_H_ejercicio"
        Me.cmb_H_ejercicio.Size = New System.Drawing.Size(80, 21)
        Me.cmb_H_ejercicio.TabIndex = 50
        '
        'lbl_ejerH
        '
        Me.lbl_ejerH.Location = New System.Drawing.Point(170, 10)
        Me.lbl_ejerH.Name = "lbl_ejerH"
        Me.lbl_ejerH.Size = New System.Drawing.Size(35, 20)
        Me.lbl_ejerH.TabIndex = 51
        Me.lbl_ejerH.Text = "Mes"
        '
        'cmb_H_periodo
        '
        Me.cmb_H_periodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_H_periodo.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.cmb_H_periodo.FormattingEnabled = True
        Me.cmb_H_periodo.Location = New System.Drawing.Point(210, 7)
        Me.cmb_H_periodo.Name = "cmb_H_periodo"
        Me.cmb_H_periodo.Size = New System.Drawing.Size(110, 21)
        Me.cmb_H_periodo.TabIndex = 52
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 20)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "Estatus"
        '
        'cmb_H_estatus
        '
        Me.cmb_H_estatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_H_estatus.Items.AddRange(New Object() {"TODOS", "SIN CAPTURA", "EN CAPTURA", "EN REVISIÓN", "APROBADA COORDINACIÓN ", "FINALIZADO"})
        Me.cmb_H_estatus.FormattingEnabled = True
        Me.cmb_H_estatus.Location = New System.Drawing.Point(75, 39)
        Me.cmb_H_estatus.Name = "cmb_H_estatus"
        Me.cmb_H_estatus.Size = New System.Drawing.Size(245, 21)
        Me.cmb_H_estatus.TabIndex = 54
        '
        'lbl_vendedor
        '
        Me.lbl_vendedor.Location = New System.Drawing.Point(10, 74)
        Me.lbl_vendedor.Name = "lbl_vendedor"
        Me.lbl_vendedor.Size = New System.Drawing.Size(60, 20)
        Me.lbl_vendedor.TabIndex = 55
        Me.lbl_vendedor.Text = "Vendedor"
        '
        'txt_idVendedor
        '
        Me.txt_idVendedor.Location = New System.Drawing.Point(75, 71)
        Me.txt_idVendedor.Name = "txt_idVendedor"
        Me.txt_idVendedor.Size = New System.Drawing.Size(80, 20)
        Me.txt_idVendedor.TabIndex = 56
        '
        'btn_H_Buscar
        '
        Me.btn_H_Buscar.Location = New System.Drawing.Point(158, 70)
        Me.btn_H_Buscar.Name = "btn_H_Buscar"
        Me.btn_H_Buscar.Size = New System.Drawing.Size(30, 23)
        Me.btn_H_Buscar.TabIndex = 57
        Me.btn_H_Buscar.Text = "..."
        '
        'txt_Vendedor
        '
        Me.txt_Vendedor.ReadOnly = True
        Me.txt_Vendedor.Location = New System.Drawing.Point(192, 71)
        Me.txt_Vendedor.Name = "txt_Vendedor"
        Me.txt_Vendedor.Size = New System.Drawing.Size(250, 20)
        Me.txt_Vendedor.TabIndex = 58
        '
        'chkFiltroSucursal
        '
        Me.chkFiltroSucursal.Location = New System.Drawing.Point(10, 104)
        Me.chkFiltroSucursal.Name = "chkFiltroSucursal"
        Me.chkFiltroSucursal.Size = New System.Drawing.Size(150, 24)
        Me.chkFiltroSucursal.TabIndex = 59
        Me.chkFiltroSucursal.Text = "Por sucursal"
        '
        'btn_H_consulta
        '
        Me.btn_H_consulta.Location = New System.Drawing.Point(340, 4)
        Me.btn_H_consulta.Name = "btn_H_consulta"
        Me.btn_H_consulta.Size = New System.Drawing.Size(120, 32)
        Me.btn_H_consulta.TabIndex = 60
        Me.btn_H_consulta.Text = "Consultar"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgv_h_main)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel7)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dgv_H_det)
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableLayoutPanel5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label14)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Panel2MinSize = 25
        Me.SplitContainer2.SplitterDistance = 690
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.TabIndex = 61
        '
        'dgv_h_main
        '
        Me.dgv_h_main.AllowUserToAddRows = False
        Me.dgv_h_main.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_h_main.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_H_Movimientos, Me.Col_H_IdEmpresa, Me.colSucursal, Me.Col_H_IdVen, Me.Col_H_Vendedor, Me.Col_H_Facturado, Me.Col_H_Proyectado, Me.Col_H_Estatus})
        Me.dgv_h_main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_h_main.Name = "dgv_h_main"
        Me.dgv_h_main.TabIndex = 62
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Panel7.Controls.Add(Me.lbl_TF1)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Controls.Add(Me.lbl_TP1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Height = 28
        Me.Panel7.Name = "Panel7"
        Me.Panel7.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Height = 20
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Proyecciones"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(4, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 20)
        Me.Label18.TabIndex = 65
        Me.Label18.Text = "Facturado"
        '
        'lbl_TF1
        '
        Me.lbl_TF1.Location = New System.Drawing.Point(72, 6)
        Me.lbl_TF1.Name = "lbl_TF1"
        Me.lbl_TF1.Size = New System.Drawing.Size(120, 20)
        Me.lbl_TF1.TabIndex = 66
        Me.lbl_TF1.Text = "0.00"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(200, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Proyectado"
        '
        'lbl_TP1
        '
        Me.lbl_TP1.Location = New System.Drawing.Point(275, 6)
        Me.lbl_TP1.Name = "lbl_TP1"
        Me.lbl_TP1.Size = New System.Drawing.Size(120, 20)
        Me.lbl_TP1.TabIndex = 68
        Me.lbl_TP1.Text = "0.00"
        '
        'dgv_H_det
        '
        Me.dgv_H_det.AllowUserToAddRows = False
        Me.dgv_H_det.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_H_det.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_H_det.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.dgv_H_det.ReadOnly = True
        Me.dgv_H_det.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_H_det.Name = "dgv_H_det"
        Me.dgv_H_det.TabIndex = 69
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbl_TF2, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label11, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbl_TP2, 3, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel5.Height = 28
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.TabIndex = 70
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Height = 20
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "Detalle"
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "Facturado"
        '
        'lbl_TF2
        '
        Me.lbl_TF2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_TF2.Name = "lbl_TF2"
        Me.lbl_TF2.TabIndex = 73
        Me.lbl_TF2.Text = "0.00"
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "Proyectado"
        '
        'lbl_TP2
        '
        Me.lbl_TP2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_TP2.Name = "lbl_TP2"
        Me.lbl_TP2.TabIndex = 75
        Me.lbl_TP2.Text = "0.00"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btn_H_aplicar)
        Me.Panel5.Controls.Add(Me.Button6)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.Button7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Name = "Panel5"
        Me.Panel5.TabIndex = 76
        '
        'btn_H_aplicar
        '
        Me.btn_H_aplicar.Location = New System.Drawing.Point(8, 8)
        Me.btn_H_aplicar.Name = "btn_H_aplicar"
        Me.btn_H_aplicar.Size = New System.Drawing.Size(130, 34)
        Me.btn_H_aplicar.TabIndex = 77
        Me.btn_H_aplicar.Text = "Aplicar estatus"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(144, 8)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(130, 34)
        Me.Button6.TabIndex = 78
        Me.Button6.Text = "Exportar detalle"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(280, 8)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(130, 34)
        Me.Button5.TabIndex = 79
        Me.Button5.Text = "Exportar todo"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(444, 8)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(110, 34)
        Me.Button7.TabIndex = 80
        Me.Button7.Text = "Salir"
        '
        'col3_1
        '
        Me.col3_1.HeaderText = "Sucursal"
        Me.col3_1.Name = "col3_1"
        Me.col3_1.ReadOnly = True
        '
        'col3_2
        '
        Me.col3_2.HeaderText = "Id Cliente"
        Me.col3_2.Name = "col3_2"
        Me.col3_2.ReadOnly = True
        '
        'col3_3
        '
        Me.col3_3.HeaderText = "Cliente"
        Me.col3_3.Name = "col3_3"
        Me.col3_3.ReadOnly = True
        '
        'col3_4
        '
        Me.col3_4.HeaderText = "Id Artículo"
        Me.col3_4.Name = "col3_4"
        Me.col3_4.ReadOnly = True
        '
        'col3_5
        '
        Me.col3_5.HeaderText = "Artículo"
        Me.col3_5.Name = "col3_5"
        Me.col3_5.ReadOnly = True
        '
        'col3_6
        '
        Me.col3_6.HeaderText = "Unidad Vta"
        Me.col3_6.Name = "col3_6"
        Me.col3_6.ReadOnly = True
        '
        'col_fc
        '
        Me.col_fc.HeaderText = "Factor Conversión"
        Me.col_fc.Name = "col_fc"
        Me.col_fc.ReadOnly = True
        '
        'col3_7
        '
        Me.col3_7.HeaderText = "Facturado Lts"
        Me.col3_7.Name = "col3_7"
        Me.col3_7.ReadOnly = True
        '
        'col3_8
        '
        Me.col3_8.HeaderText = "Proyectados x Unidad"
        Me.col3_8.Name = "col3_8"
        '
        'col3_9
        '
        Me.col3_9.HeaderText = "Proyectados x Lts"
        Me.col3_9.Name = "col3_9"
        Me.col3_9.ReadOnly = True
        '
        'col_rev
        '
        Me.col_rev.HeaderText = "Revisión"
        Me.col_rev.Name = "col_rev"
        '
        'N_Empresa
        '
        Me.N_Empresa.HeaderText = "Empresa"
        Me.N_Empresa.Name = "N_Empresa"
        Me.N_Empresa.ReadOnly = True
        '
        'N_Sucursal
        '
        Me.N_Sucursal.HeaderText = "Sucursal"
        Me.N_Sucursal.Name = "N_Sucursal"
        Me.N_Sucursal.ReadOnly = True
        '
        'N_Id_Vendedor
        '
        Me.N_Id_Vendedor.HeaderText = "Id Vendedor"
        Me.N_Id_Vendedor.Name = "N_Id_Vendedor"
        Me.N_Id_Vendedor.ReadOnly = True
        '
        'N_Nombre
        '
        Me.N_Nombre.HeaderText = "Vendedor"
        Me.N_Nombre.Name = "N_Nombre"
        Me.N_Nombre.ReadOnly = True
        '
        'N_Correo
        '
        Me.N_Correo.HeaderText = "Correo"
        Me.N_Correo.Name = "N_Correo"
        Me.N_Correo.ReadOnly = True
        '
        'N_Notificar
        '
        Me.N_Notificar.HeaderText = "Notificar"
        Me.N_Notificar.Name = "N_Notificar"
        '
        'Col_H_Movimientos
        '
        Me.Col_H_Movimientos.HeaderText = "Movimiento"
        Me.Col_H_Movimientos.Name = "Col_H_Movimientos"
        Me.Col_H_Movimientos.ReadOnly = True
        Me.Col_H_Movimientos.Width = 70
        '
        'Col_H_IdEmpresa
        '
        Me.Col_H_IdEmpresa.HeaderText = "Empresa"
        Me.Col_H_IdEmpresa.Name = "Col_H_IdEmpresa"
        Me.Col_H_IdEmpresa.ReadOnly = True
        Me.Col_H_IdEmpresa.Visible = False
        '
        'colSucursal
        '
        Me.colSucursal.HeaderText = "Sucursal"
        Me.colSucursal.Name = "colSucursal"
        Me.colSucursal.ReadOnly = True
        Me.colSucursal.Width = 60
        '
        'Col_H_IdVen
        '
        Me.Col_H_IdVen.HeaderText = "Id Vendedor"
        Me.Col_H_IdVen.Name = "Col_H_IdVen"
        Me.Col_H_IdVen.ReadOnly = True
        Me.Col_H_IdVen.Width = 70
        '
        'Col_H_Vendedor
        '
        Me.Col_H_Vendedor.HeaderText = "Vendedor"
        Me.Col_H_Vendedor.Name = "Col_H_Vendedor"
        Me.Col_H_Vendedor.ReadOnly = True
        Me.Col_H_Vendedor.Width = 160
        '
        'Col_H_Facturado
        '
        Me.Col_H_Facturado.HeaderText = "Facturado"
        Me.Col_H_Facturado.Name = "Col_H_Facturado"
        Me.Col_H_Facturado.ReadOnly = True
        Me.Col_H_Facturado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Col_H_Facturado.Width = 90
        '
        'Col_H_Proyectado
        '
        Me.Col_H_Proyectado.HeaderText = "Proyectado"
        Me.Col_H_Proyectado.Name = "Col_H_Proyectado"
        Me.Col_H_Proyectado.ReadOnly = True
        Me.Col_H_Proyectado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Col_H_Proyectado.Width = 90
        '
        'Col_H_Estatus
        '
        Me.Col_H_Estatus.HeaderText = "Estatus"
        Me.Col_H_Estatus.Items.AddRange(New Object() {"N/A", "En Captura", "Pendiente Revisión", "Aprobado Coordinación", "Finalizado"})
        Me.Col_H_Estatus.Name = "Col_H_Estatus"
        Me.Col_H_Estatus.Width = 140
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Sucursal"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Id Cliente"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cliente"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Id Artículo"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Artículo"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Unidad"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "FC"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Facturado"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Proyectado x Unidad"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Proyectado Lts"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'FrmRevProyVtas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 640)
        Me.Controls.Add(Me.SStab)
        Me.Name = "FrmRevProyVtas"
        Me.Text = "Revisión de proyecciones de ventas"
        CType(Me.dgv_EditGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Pendientes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_h_main, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_H_det, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Tab5.ResumeLayout(False)
        Me.Tab5.PerformLayout()
        Me.Tab3.ResumeLayout(False)
        Me.Tab3.PerformLayout()
        Me.Tab4.ResumeLayout(False)
        Me.Tab4.PerformLayout()
        Me.SSTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents Tab5 As System.Windows.Forms.TabPage
    Friend WithEvents dgv_h_main As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_H_det As System.Windows.Forms.DataGridView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbl_TP1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_TF1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents cmb_H_estatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents btn_H_Buscar As System.Windows.Forms.Button
    Friend WithEvents txt_idVendedor As System.Windows.Forms.TextBox
    Friend WithEvents txt_Vendedor As System.Windows.Forms.TextBox
    Friend WithEvents lbl_vendedor As System.Windows.Forms.Label
    Private WithEvents btn_H_consulta As System.Windows.Forms.Button
    Private WithEvents btn_H_aplicar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_H_ejercicio As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_H_periodo As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_TP2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_TF2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbl_ejerH As System.Windows.Forms.Label
    Friend WithEvents Tab4 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgv_EditGrid As System.Windows.Forms.DataGridView
    Friend WithEvents col3_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3_5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3_6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_fc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3_7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3_8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3_9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_rev As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblMov As System.Windows.Forms.Label
    Friend WithEvents cmb_selEmpr As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmb_vend As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_revisa As System.Windows.Forms.ComboBox
    Private WithEvents btn_Aplicar As System.Windows.Forms.Button
    Private WithEvents btn_Descargar As System.Windows.Forms.Button
    Private WithEvents btn_Remplazar As System.Windows.Forms.Button
    Private WithEvents btn_Rechazar As System.Windows.Forms.Button
    Private WithEvents btn_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblMesAct As System.Windows.Forms.Label
    Friend WithEvents Tab3 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DGV_Pendientes As System.Windows.Forms.DataGridView
    Friend WithEvents N_Empresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N_Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
