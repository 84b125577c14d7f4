<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProyeccionVtas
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SStab = New System.Windows.Forms.TabControl()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.TabDetalle = New System.Windows.Forms.TabPage()
        Me.TabComentarios = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CboVendedorConsulta = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CboEjercicioConsulta = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CboMesConsulta = New System.Windows.Forms.ComboBox()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.GridGral = New System.Windows.Forms.DataGridView()
        Me.FrameAcciones = New System.Windows.Forms.GroupBox()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CboVendedor = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CboEjercicio = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.CboMes = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNumRegistro = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFacturadoA = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblProyectadoA = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmb_Suc = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmb_Cli = New System.Windows.Forms.ComboBox()
        Me.btn_AddCli = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GridDet = New System.Windows.Forms.DataGridView()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.cmdImportar = New System.Windows.Forms.Button()
        Me.cmdExportarXLS2 = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.FrmDatos = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtIdCliente = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSucursal = New System.Windows.Forms.TextBox()
        Me.FrameArticulos = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtCodigoArticulo = New System.Windows.Forms.TextBox()
        Me.BtnBuscarArticulo = New System.Windows.Forms.Button()
        Me.TxtNombreArticulo = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtUnidadVta = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtFC = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtPoyUVta = New System.Windows.Forms.TextBox()
        Me.cmdAgregaaArt = New System.Windows.Forms.Button()
        Me.cmdQuitarArt = New System.Windows.Forms.Button()
        Me.GridHistorial = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNumRegArticulos = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFacturadoTArt = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtProyectadoTArt = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CmdRegresar = New System.Windows.Forms.Button()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Vendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomVendedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEjercicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotalFacturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotalProyectado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_stat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Id_Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Facturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Proyectado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomArticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnidadVta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColArtFacturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColArtProyxUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColArtProyxLts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.txtInconformidad = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTipo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.BtnBuscaEmpleado = New System.Windows.Forms.Button()
        Me.TxtId_Empleado = New System.Windows.Forms.TextBox()
        Me.TxtNomEmpleado = New System.Windows.Forms.TextBox()
        Me.TxtFin = New System.Windows.Forms.MaskedTextBox()
        Me.TxtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboClasificacion = New System.Windows.Forms.ComboBox()
        Me.TxtId_Registro = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnBuscaServicioTaller = New System.Windows.Forms.Button()
        Me.TxtServicio = New System.Windows.Forms.TextBox()
        Me.TxtDescripcion = New System.Windows.Forms.TextBox()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.ColFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.lblEtiqueta = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SStab.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.TabDetalle.SuspendLayout()
        Me.TabComentarios.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        Me.FrameAcciones.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FrmDatos.SuspendLayout()
        Me.FrameArticulos.SuspendLayout()
        CType(Me.GridGral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridHistorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SStab
        '
        Me.SStab.Controls.Add(Me.TabGeneral)
        Me.SStab.Controls.Add(Me.TabDetalle)
        Me.SStab.Controls.Add(Me.TabComentarios)
        Me.SStab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SStab.Name = "SStab"
        Me.SStab.TabIndex = 0
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.FrameConsultas)
        Me.TabGeneral.Controls.Add(Me.GridGral)
        Me.TabGeneral.Controls.Add(Me.FrameAcciones)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Size = New System.Drawing.Size(992, 614)
        Me.TabGeneral.TabIndex = 1
        Me.TabGeneral.Text = "Proyecciones"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'TabDetalle
        '
        Me.TabDetalle.Controls.Add(Me.GroupBox1)
        Me.TabDetalle.Controls.Add(Me.Label11)
        Me.TabDetalle.Controls.Add(Me.cmb_Suc)
        Me.TabDetalle.Controls.Add(Me.Label13)
        Me.TabDetalle.Controls.Add(Me.cmb_Cli)
        Me.TabDetalle.Controls.Add(Me.btn_AddCli)
        Me.TabDetalle.Controls.Add(Me.Button2)
        Me.TabDetalle.Controls.Add(Me.Label21)
        Me.TabDetalle.Controls.Add(Me.GridDet)
        Me.TabDetalle.Controls.Add(Me.CmdAceptar)
        Me.TabDetalle.Controls.Add(Me.cmdImportar)
        Me.TabDetalle.Controls.Add(Me.cmdExportarXLS2)
        Me.TabDetalle.Controls.Add(Me.CmdCancela)
        Me.TabDetalle.Location = New System.Drawing.Point(4, 22)
        Me.TabDetalle.Name = "TabDetalle"
        Me.TabDetalle.Size = New System.Drawing.Size(992, 614)
        Me.TabDetalle.TabIndex = 2
        Me.TabDetalle.Text = "Clientes"
        Me.TabDetalle.UseVisualStyleBackColor = True
        '
        'TabComentarios
        '
        Me.TabComentarios.Controls.Add(Me.FrmDatos)
        Me.TabComentarios.Controls.Add(Me.FrameArticulos)
        Me.TabComentarios.Controls.Add(Me.GridHistorial)
        Me.TabComentarios.Controls.Add(Me.Label14)
        Me.TabComentarios.Controls.Add(Me.txtNumRegArticulos)
        Me.TabComentarios.Controls.Add(Me.Label20)
        Me.TabComentarios.Controls.Add(Me.txtFacturadoTArt)
        Me.TabComentarios.Controls.Add(Me.Label25)
        Me.TabComentarios.Controls.Add(Me.txtProyectadoTArt)
        Me.TabComentarios.Controls.Add(Me.Button1)
        Me.TabComentarios.Controls.Add(Me.CmdRegresar)
        Me.TabComentarios.Location = New System.Drawing.Point(4, 22)
        Me.TabComentarios.Name = "TabComentarios"
        Me.TabComentarios.Size = New System.Drawing.Size(992, 614)
        Me.TabComentarios.TabIndex = 3
        Me.TabComentarios.Text = "Artículos"
        Me.TabComentarios.UseVisualStyleBackColor = True
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.CboVendedorConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label15)
        Me.FrameConsultas.Controls.Add(Me.CboEjercicioConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.CboMesConsulta)
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Location = New System.Drawing.Point(8, 6)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(976, 64)
        Me.FrameConsultas.TabIndex = 4
        Me.FrameConsultas.TabStop = False
        Me.FrameConsultas.Text = "Consulta"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 20)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Vendedor"
        '
        'CboVendedorConsulta
        '
        Me.CboVendedorConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVendedorConsulta.FormattingEnabled = True
        Me.CboVendedorConsulta.Location = New System.Drawing.Point(75, 24)
        Me.CboVendedorConsulta.Name = "CboVendedorConsulta"
        Me.CboVendedorConsulta.Size = New System.Drawing.Size(300, 21)
        Me.CboVendedorConsulta.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(390, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 20)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Ejercicio"
        '
        'CboEjercicioConsulta
        '
        Me.CboEjercicioConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEjercicioConsulta.Enabled = False
        Me.CboEjercicioConsulta.FormattingEnabled = True
        Me.CboEjercicioConsulta.Location = New System.Drawing.Point(450, 24)
        Me.CboEjercicioConsulta.Name = "CboEjercicioConsulta"
        Me.CboEjercicioConsulta.Size = New System.Drawing.Size(90, 21)
        Me.CboEjercicioConsulta.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(555, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 20)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Mes"
        '
        'CboMesConsulta
        '
        Me.CboMesConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMesConsulta.Enabled = False
        Me.CboMesConsulta.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.CboMesConsulta.FormattingEnabled = True
        Me.CboMesConsulta.Location = New System.Drawing.Point(595, 24)
        Me.CboMesConsulta.Name = "CboMesConsulta"
        Me.CboMesConsulta.Size = New System.Drawing.Size(120, 21)
        Me.CboMesConsulta.TabIndex = 10
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.Location = New System.Drawing.Point(735, 20)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(110, 30)
        Me.cmdRefrescar.TabIndex = 11
        Me.cmdRefrescar.Text = "Consultar"
        '
        'GridGral
        '
        Me.GridGral.AllowUserToAddRows = False
        Me.GridGral.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridGral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridGral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovimiento, Me.ColId_Vendedor, Me.ColNomVendedor, Me.ColEjercicio, Me.ColPeriodo, Me.ColTotalFacturado, Me.ColTotalProyectado, Me.ColTipo, Me.Col_stat})
        Me.GridGral.MultiSelect = False
        Me.GridGral.ReadOnly = True
        Me.GridGral.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridGral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridGral.Location = New System.Drawing.Point(8, 76)
        Me.GridGral.Name = "GridGral"
        Me.GridGral.Size = New System.Drawing.Size(976, 460)
        Me.GridGral.TabIndex = 12
        '
        'FrameAcciones
        '
        Me.FrameAcciones.Controls.Add(Me.cmdNuevo)
        Me.FrameAcciones.Controls.Add(Me.cmdModificar)
        Me.FrameAcciones.Controls.Add(Me.cmdEliminar)
        Me.FrameAcciones.Controls.Add(Me.Button3)
        Me.FrameAcciones.Controls.Add(Me.cmd_Salir)
        Me.FrameAcciones.Location = New System.Drawing.Point(8, 540)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(976, 64)
        Me.FrameAcciones.TabIndex = 13
        Me.FrameAcciones.TabStop = False
        Me.FrameAcciones.Text = "Acciones"
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(12, 20)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(110, 32)
        Me.cmdNuevo.TabIndex = 14
        Me.cmdNuevo.Text = "Nuevo"
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(128, 20)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(110, 32)
        Me.cmdModificar.TabIndex = 15
        Me.cmdModificar.Text = "Modificar"
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Location = New System.Drawing.Point(244, 20)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(110, 32)
        Me.cmdEliminar.TabIndex = 16
        Me.cmdEliminar.Text = "Eliminar"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(360, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(140, 32)
        Me.Button3.TabIndex = 17
        Me.Button3.Text = "Exportar resumen"
        '
        'cmd_Salir
        '
        Me.cmd_Salir.Location = New System.Drawing.Point(854, 20)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(110, 32)
        Me.cmd_Salir.TabIndex = 18
        Me.cmd_Salir.Text = "Salir"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.CboVendedor)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.CboEjercicio)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.CboMes)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblNumRegistro)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblFacturadoA)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.lblProyectadoA)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(976, 84)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Proyección"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(12, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 20)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Vendedor"
        '
        'CboVendedor
        '
        Me.CboVendedor.Enabled = False
        Me.CboVendedor.FormattingEnabled = True
        Me.CboVendedor.Location = New System.Drawing.Point(75, 21)
        Me.CboVendedor.Name = "CboVendedor"
        Me.CboVendedor.Size = New System.Drawing.Size(300, 21)
        Me.CboVendedor.TabIndex = 21
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(390, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(55, 20)
        Me.Label45.TabIndex = 22
        Me.Label45.Text = "Ejercicio"
        '
        'CboEjercicio
        '
        Me.CboEjercicio.Enabled = False
        Me.CboEjercicio.FormattingEnabled = True
        Me.CboEjercicio.Location = New System.Drawing.Point(450, 21)
        Me.CboEjercicio.Name = "CboEjercicio"
        Me.CboEjercicio.Size = New System.Drawing.Size(90, 21)
        Me.CboEjercicio.TabIndex = 23
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(555, 24)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(35, 20)
        Me.Label47.TabIndex = 24
        Me.Label47.Text = "Mes"
        '
        'CboMes
        '
        Me.CboMes.Enabled = False
        Me.CboMes.FormattingEnabled = True
        Me.CboMes.Location = New System.Drawing.Point(595, 21)
        Me.CboMes.Name = "CboMes"
        Me.CboMes.Size = New System.Drawing.Size(120, 21)
        Me.CboMes.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Clientes"
        '
        'lblNumRegistro
        '
        Me.lblNumRegistro.Location = New System.Drawing.Point(75, 54)
        Me.lblNumRegistro.Name = "lblNumRegistro"
        Me.lblNumRegistro.Size = New System.Drawing.Size(100, 20)
        Me.lblNumRegistro.TabIndex = 27
        Me.lblNumRegistro.Text = "0"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(190, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 20)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Facturado Lts."
        '
        'lblFacturadoA
        '
        Me.lblFacturadoA.Location = New System.Drawing.Point(290, 54)
        Me.lblFacturadoA.Name = "lblFacturadoA"
        Me.lblFacturadoA.Size = New System.Drawing.Size(140, 20)
        Me.lblFacturadoA.TabIndex = 29
        Me.lblFacturadoA.Text = "0"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(450, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 20)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "Proyectado Lts."
        '
        'lblProyectadoA
        '
        Me.lblProyectadoA.Location = New System.Drawing.Point(555, 54)
        Me.lblProyectadoA.Name = "lblProyectadoA"
        Me.lblProyectadoA.Size = New System.Drawing.Size(140, 20)
        Me.lblProyectadoA.TabIndex = 31
        Me.lblProyectadoA.Text = "0"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 20)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Sucursal"
        '
        'cmb_Suc
        '
        Me.cmb_Suc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Suc.FormattingEnabled = True
        Me.cmb_Suc.Location = New System.Drawing.Point(75, 99)
        Me.cmb_Suc.Name = "cmb_Suc"
        Me.cmb_Suc.Size = New System.Drawing.Size(100, 21)
        Me.cmb_Suc.TabIndex = 33
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(190, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 20)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Cliente"
        '
        'cmb_Cli
        '
        Me.cmb_Cli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Cli.FormattingEnabled = True
        Me.cmb_Cli.Location = New System.Drawing.Point(245, 99)
        Me.cmb_Cli.Name = "cmb_Cli"
        Me.cmb_Cli.Size = New System.Drawing.Size(330, 21)
        Me.cmb_Cli.TabIndex = 35
        '
        'btn_AddCli
        '
        Me.btn_AddCli.Location = New System.Drawing.Point(585, 95)
        Me.btn_AddCli.Name = "btn_AddCli"
        Me.btn_AddCli.Size = New System.Drawing.Size(125, 28)
        Me.btn_AddCli.TabIndex = 36
        Me.btn_AddCli.Text = "Agregar cliente"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(716, 95)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(135, 28)
        Me.Button2.TabIndex = 37
        Me.Button2.Text = "Agregar prospecto"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 128)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(500, 18)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "Doble clic en un cliente para capturar sus artículos."
        '
        'GridDet
        '
        Me.GridDet.AllowUserToAddRows = False
        Me.GridDet.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId_Sucursal, Me.Id_Cliente, Me.Nombre, Me.Facturado, Me.Proyectado})
        Me.GridDet.MultiSelect = False
        Me.GridDet.ReadOnly = True
        Me.GridDet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridDet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridDet.Location = New System.Drawing.Point(8, 150)
        Me.GridDet.Name = "GridDet"
        Me.GridDet.Size = New System.Drawing.Size(976, 390)
        Me.GridDet.TabIndex = 39
        '
        'CmdAceptar
        '
        Me.CmdAceptar.Location = New System.Drawing.Point(8, 550)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(120, 34)
        Me.CmdAceptar.TabIndex = 40
        Me.CmdAceptar.Text = "Generar"
        '
        'cmdImportar
        '
        Me.cmdImportar.Location = New System.Drawing.Point(134, 550)
        Me.cmdImportar.Name = "cmdImportar"
        Me.cmdImportar.Size = New System.Drawing.Size(120, 34)
        Me.cmdImportar.TabIndex = 41
        Me.cmdImportar.Text = "Importar"
        '
        'cmdExportarXLS2
        '
        Me.cmdExportarXLS2.Location = New System.Drawing.Point(260, 550)
        Me.cmdExportarXLS2.Name = "cmdExportarXLS2"
        Me.cmdExportarXLS2.Size = New System.Drawing.Size(120, 34)
        Me.cmdExportarXLS2.TabIndex = 42
        Me.cmdExportarXLS2.Text = "Exportar"
        '
        'CmdCancela
        '
        Me.CmdCancela.Location = New System.Drawing.Point(834, 550)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(150, 34)
        Me.CmdCancela.TabIndex = 43
        Me.CmdCancela.Text = "Regresar / Enviar"
        '
        'FrmDatos
        '
        Me.FrmDatos.Controls.Add(Me.Label9)
        Me.FrmDatos.Controls.Add(Me.TxtIdCliente)
        Me.FrmDatos.Controls.Add(Me.Label18)
        Me.FrmDatos.Controls.Add(Me.txtSucursal)
        Me.FrmDatos.Location = New System.Drawing.Point(8, 6)
        Me.FrmDatos.Name = "FrmDatos"
        Me.FrmDatos.Size = New System.Drawing.Size(976, 54)
        Me.FrmDatos.TabIndex = 44
        Me.FrmDatos.TabStop = False
        Me.FrmDatos.Text = "Cliente"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Cliente"
        '
        'TxtIdCliente
        '
        Me.TxtIdCliente.ReadOnly = True
        Me.TxtIdCliente.Location = New System.Drawing.Point(75, 21)
        Me.TxtIdCliente.Name = "TxtIdCliente"
        Me.TxtIdCliente.Size = New System.Drawing.Size(120, 20)
        Me.TxtIdCliente.TabIndex = 46
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(210, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 20)
        Me.Label18.TabIndex = 47
        Me.Label18.Text = "Sucursal"
        '
        'txtSucursal
        '
        Me.txtSucursal.ReadOnly = True
        Me.txtSucursal.Location = New System.Drawing.Point(275, 21)
        Me.txtSucursal.Name = "txtSucursal"
        Me.txtSucursal.Size = New System.Drawing.Size(100, 20)
        Me.txtSucursal.TabIndex = 48
        '
        'FrameArticulos
        '
        Me.FrameArticulos.Controls.Add(Me.Label28)
        Me.FrameArticulos.Controls.Add(Me.TxtCodigoArticulo)
        Me.FrameArticulos.Controls.Add(Me.BtnBuscarArticulo)
        Me.FrameArticulos.Controls.Add(Me.TxtNombreArticulo)
        Me.FrameArticulos.Controls.Add(Me.Label49)
        Me.FrameArticulos.Controls.Add(Me.txtUnidadVta)
        Me.FrameArticulos.Controls.Add(Me.Label50)
        Me.FrameArticulos.Controls.Add(Me.txtFC)
        Me.FrameArticulos.Controls.Add(Me.Label51)
        Me.FrameArticulos.Controls.Add(Me.txtPoyUVta)
        Me.FrameArticulos.Controls.Add(Me.cmdAgregaaArt)
        Me.FrameArticulos.Controls.Add(Me.cmdQuitarArt)
        Me.FrameArticulos.Location = New System.Drawing.Point(8, 64)
        Me.FrameArticulos.Name = "FrameArticulos"
        Me.FrameArticulos.Size = New System.Drawing.Size(976, 84)
        Me.FrameArticulos.TabIndex = 49
        Me.FrameArticulos.TabStop = False
        Me.FrameArticulos.Text = "Artículo"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(12, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 20)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Artículo"
        '
        'TxtCodigoArticulo
        '
        Me.TxtCodigoArticulo.ReadOnly = True
        Me.TxtCodigoArticulo.Location = New System.Drawing.Point(75, 21)
        Me.TxtCodigoArticulo.Name = "TxtCodigoArticulo"
        Me.TxtCodigoArticulo.Size = New System.Drawing.Size(100, 20)
        Me.TxtCodigoArticulo.TabIndex = 51
        '
        'BtnBuscarArticulo
        '
        Me.BtnBuscarArticulo.Location = New System.Drawing.Point(178, 19)
        Me.BtnBuscarArticulo.Name = "BtnBuscarArticulo"
        Me.BtnBuscarArticulo.Size = New System.Drawing.Size(30, 24)
        Me.BtnBuscarArticulo.TabIndex = 52
        Me.BtnBuscarArticulo.Text = "..."
        '
        'TxtNombreArticulo
        '
        Me.TxtNombreArticulo.ReadOnly = True
        Me.TxtNombreArticulo.Location = New System.Drawing.Point(214, 21)
        Me.TxtNombreArticulo.Name = "TxtNombreArticulo"
        Me.TxtNombreArticulo.Size = New System.Drawing.Size(330, 20)
        Me.TxtNombreArticulo.TabIndex = 53
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(555, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 20)
        Me.Label49.TabIndex = 54
        Me.Label49.Text = "Unidad"
        '
        'txtUnidadVta
        '
        Me.txtUnidadVta.ReadOnly = True
        Me.txtUnidadVta.Location = New System.Drawing.Point(610, 21)
        Me.txtUnidadVta.Name = "txtUnidadVta"
        Me.txtUnidadVta.Size = New System.Drawing.Size(90, 20)
        Me.txtUnidadVta.TabIndex = 55
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(710, 24)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(25, 20)
        Me.Label50.TabIndex = 56
        Me.Label50.Text = "FC"
        '
        'txtFC
        '
        Me.txtFC.ReadOnly = True
        Me.txtFC.Location = New System.Drawing.Point(735, 21)
        Me.txtFC.Name = "txtFC"
        Me.txtFC.Size = New System.Drawing.Size(70, 20)
        Me.txtFC.TabIndex = 57
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(12, 54)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(120, 20)
        Me.Label51.TabIndex = 58
        Me.Label51.Text = "Proyectado x unidad"
        '
        'txtPoyUVta
        '
        Me.txtPoyUVta.Location = New System.Drawing.Point(135, 51)
        Me.txtPoyUVta.Name = "txtPoyUVta"
        Me.txtPoyUVta.Size = New System.Drawing.Size(100, 20)
        Me.txtPoyUVta.TabIndex = 59
        '
        'cmdAgregaaArt
        '
        Me.cmdAgregaaArt.Location = New System.Drawing.Point(250, 48)
        Me.cmdAgregaaArt.Name = "cmdAgregaaArt"
        Me.cmdAgregaaArt.Size = New System.Drawing.Size(100, 27)
        Me.cmdAgregaaArt.TabIndex = 60
        Me.cmdAgregaaArt.Text = "Agregar"
        '
        'cmdQuitarArt
        '
        Me.cmdQuitarArt.Location = New System.Drawing.Point(356, 48)
        Me.cmdQuitarArt.Name = "cmdQuitarArt"
        Me.cmdQuitarArt.Size = New System.Drawing.Size(100, 27)
        Me.cmdQuitarArt.TabIndex = 61
        Me.cmdQuitarArt.Text = "Quitar"
        '
        'GridHistorial
        '
        Me.GridHistorial.AllowUserToAddRows = False
        Me.GridHistorial.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridHistorial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridHistorial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColArticulo, Me.ColNomArticulo, Me.ColUnidadVta, Me.colFC, Me.ColArtFacturado, Me.ColArtProyxUnidad, Me.ColArtProyxLts})
        Me.GridHistorial.ReadOnly = False
        Me.GridHistorial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridHistorial.Location = New System.Drawing.Point(8, 154)
        Me.GridHistorial.Name = "GridHistorial"
        Me.GridHistorial.Size = New System.Drawing.Size(976, 380)
        Me.GridHistorial.TabIndex = 62
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 542)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 20)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "Artículos"
        '
        'txtNumRegArticulos
        '
        Me.txtNumRegArticulos.Location = New System.Drawing.Point(75, 542)
        Me.txtNumRegArticulos.Name = "txtNumRegArticulos"
        Me.txtNumRegArticulos.Size = New System.Drawing.Size(80, 20)
        Me.txtNumRegArticulos.TabIndex = 64
        Me.txtNumRegArticulos.Text = "0"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(160, 542)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 20)
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "Facturado Lts."
        '
        'txtFacturadoTArt
        '
        Me.txtFacturadoTArt.Location = New System.Drawing.Point(260, 542)
        Me.txtFacturadoTArt.Name = "txtFacturadoTArt"
        Me.txtFacturadoTArt.Size = New System.Drawing.Size(130, 20)
        Me.txtFacturadoTArt.TabIndex = 66
        Me.txtFacturadoTArt.Text = "0"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(400, 542)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 20)
        Me.Label25.TabIndex = 67
        Me.Label25.Text = "Proyectado Lts."
        '
        'txtProyectadoTArt
        '
        Me.txtProyectadoTArt.Location = New System.Drawing.Point(505, 542)
        Me.txtProyectadoTArt.Name = "txtProyectadoTArt"
        Me.txtProyectadoTArt.Size = New System.Drawing.Size(130, 20)
        Me.txtProyectadoTArt.TabIndex = 68
        Me.txtProyectadoTArt.Text = "0"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 568)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 34)
        Me.Button1.TabIndex = 69
        Me.Button1.Text = "Guardar"
        '
        'CmdRegresar
        '
        Me.CmdRegresar.Location = New System.Drawing.Point(864, 568)
        Me.CmdRegresar.Name = "CmdRegresar"
        Me.CmdRegresar.Size = New System.Drawing.Size(120, 34)
        Me.CmdRegresar.TabIndex = 70
        Me.CmdRegresar.Text = "Regresar"
        '
        'ColMovimiento
        '
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        '
        'ColId_Vendedor
        '
        Me.ColId_Vendedor.HeaderText = "Id Vendedor"
        Me.ColId_Vendedor.Name = "ColId_Vendedor"
        '
        'ColNomVendedor
        '
        Me.ColNomVendedor.HeaderText = "Vendedor"
        Me.ColNomVendedor.Name = "ColNomVendedor"
        '
        'ColEjercicio
        '
        Me.ColEjercicio.HeaderText = "Ejercicio"
        Me.ColEjercicio.Name = "ColEjercicio"
        '
        'ColPeriodo
        '
        Me.ColPeriodo.HeaderText = "Periodo"
        Me.ColPeriodo.Name = "ColPeriodo"
        '
        'ColTotalFacturado
        '
        Me.ColTotalFacturado.HeaderText = "Facturado Lts."
        Me.ColTotalFacturado.Name = "ColTotalFacturado"
        '
        'ColTotalProyectado
        '
        Me.ColTotalProyectado.HeaderText = "Proyectado Lts."
        Me.ColTotalProyectado.Name = "ColTotalProyectado"
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "Tipo"
        Me.ColTipo.Name = "ColTipo"
        '
        'Col_stat
        '
        Me.Col_stat.HeaderText = "Estatus"
        Me.Col_stat.Name = "Col_stat"
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.HeaderText = "Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        '
        'Id_Cliente
        '
        Me.Id_Cliente.HeaderText = "Id Cliente"
        Me.Id_Cliente.Name = "Id_Cliente"
        '
        'Nombre
        '
        Me.Nombre.HeaderText = "Cliente"
        Me.Nombre.Name = "Nombre"
        '
        'Facturado
        '
        Me.Facturado.HeaderText = "Facturado Lts."
        Me.Facturado.Name = "Facturado"
        '
        'Proyectado
        '
        Me.Proyectado.HeaderText = "Proyectado Lts."
        Me.Proyectado.Name = "Proyectado"
        '
        'ColArticulo
        '
        Me.ColArticulo.HeaderText = "Artículo"
        Me.ColArticulo.Name = "ColArticulo"
        Me.ColArticulo.ReadOnly = True
        '
        'ColNomArticulo
        '
        Me.ColNomArticulo.HeaderText = "Nombre"
        Me.ColNomArticulo.Name = "ColNomArticulo"
        Me.ColNomArticulo.ReadOnly = True
        '
        'ColUnidadVta
        '
        Me.ColUnidadVta.HeaderText = "Unidad Vta"
        Me.ColUnidadVta.Name = "ColUnidadVta"
        Me.ColUnidadVta.ReadOnly = True
        '
        'colFC
        '
        Me.colFC.HeaderText = "FC"
        Me.colFC.Name = "colFC"
        Me.colFC.ReadOnly = True
        '
        'ColArtFacturado
        '
        Me.ColArtFacturado.HeaderText = "Facturado Lts."
        Me.ColArtFacturado.Name = "ColArtFacturado"
        Me.ColArtFacturado.ReadOnly = True
        '
        'ColArtProyxUnidad
        '
        Me.ColArtProyxUnidad.HeaderText = "Proyectado x Unidad"
        Me.ColArtProyxUnidad.Name = "ColArtProyxUnidad"
        '
        'ColArtProyxLts
        '
        Me.ColArtProyxLts.HeaderText = "Proyectado Lts."
        Me.ColArtProyxLts.Name = "ColArtProyxLts"
        Me.ColArtProyxLts.ReadOnly = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        ' Fields of the earlier layout that no code of the form reads; they stay off the screen.
        '
        Me.txtInconformidad.Name = "txtInconformidad"
        Me.Label17.Name = "Label17"
        Me.txtTipo.Name = "txtTipo"
        Me.Label1.Name = "Label1"
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.Label34.Name = "Label34"
        Me.BtnBuscaEmpleado.Name = "BtnBuscaEmpleado"
        Me.TxtId_Empleado.Name = "TxtId_Empleado"
        Me.TxtNomEmpleado.Name = "TxtNomEmpleado"
        Me.TxtFin.Name = "TxtFin"
        Me.TxtInicio.Name = "TxtInicio"
        Me.Label2.Name = "Label2"
        Me.CboClasificacion.Name = "CboClasificacion"
        Me.TxtId_Registro.Name = "TxtId_Registro"
        Me.Label3.Name = "Label3"
        Me.Label5.Name = "Label5"
        Me.Label4.Name = "Label4"
        Me.BtnBuscaServicioTaller.Name = "BtnBuscaServicioTaller"
        Me.TxtServicio.Name = "TxtServicio"
        Me.TxtDescripcion.Name = "TxtDescripcion"
        Me.DpFecha.Name = "DpFecha"
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.Label22.Name = "Label22"
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.ColFactor.Name = "ColFactor"
        Me.Label16.Name = "Label16"
        Me.Label27.Name = "Label27"
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.Label12.Name = "Label12"
        '
        'frmProyeccionVtas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.SStab)
        Me.Name = "frmProyeccionVtas"
        Me.Text = "Proyección de ventas"
        CType(Me.GridGral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridHistorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameArticulos.ResumeLayout(False)
        Me.FrameArticulos.PerformLayout()
        Me.FrmDatos.ResumeLayout(False)
        Me.FrmDatos.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FrameAcciones.ResumeLayout(False)
        Me.FrameAcciones.PerformLayout()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.TabComentarios.ResumeLayout(False)
        Me.TabComentarios.PerformLayout()
        Me.TabDetalle.ResumeLayout(False)
        Me.TabDetalle.PerformLayout()
        Me.TabGeneral.ResumeLayout(False)
        Me.TabGeneral.PerformLayout()
        Me.SStab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents ListaImagenes As System.Windows.Forms.ImageList
    Friend WithEvents txtInconformidad As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TabDetalle As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents GridDet As System.Windows.Forms.DataGridView
    Friend WithEvents SStab As System.Windows.Forms.TabControl
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscaEmpleado As System.Windows.Forms.Button
    Friend WithEvents TxtId_Empleado As System.Windows.Forms.TextBox
    Friend WithEvents TxtNomEmpleado As System.Windows.Forms.TextBox
    Friend WithEvents TxtFin As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboClasificacion As System.Windows.Forms.ComboBox
    Friend WithEvents TxtId_Registro As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscaServicioTaller As System.Windows.Forms.Button
    Friend WithEvents TxtServicio As System.Windows.Forms.TextBox
    Friend WithEvents TxtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents DpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CboVendedor As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents lblFacturadoA As System.Windows.Forms.Label
    Friend WithEvents lblNumRegistro As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents FrameAcciones As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CboMesConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents CboEjercicioConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents CboVendedorConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CboMes As System.Windows.Forms.ComboBox
    Friend WithEvents CboEjercicio As System.Windows.Forms.ComboBox
    Friend WithEvents lblProyectadoA As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents TabComentarios As System.Windows.Forms.TabPage
    Friend WithEvents FrmDatos As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents TxtIdCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GridHistorial As System.Windows.Forms.DataGridView
    Friend WithEvents txtProyectadoTArt As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtFacturadoTArt As System.Windows.Forms.Label
    Friend WithEvents txtNumRegArticulos As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GridGral As System.Windows.Forms.DataGridView
    Friend WithEvents FrameArticulos As System.Windows.Forms.GroupBox
    Friend WithEvents txtFC As System.Windows.Forms.TextBox
    Friend WithEvents txtUnidadVta As System.Windows.Forms.TextBox
    Friend WithEvents TxtNombreArticulo As System.Windows.Forms.TextBox
    Friend WithEvents TxtCodigoArticulo As System.Windows.Forms.TextBox
    Friend WithEvents ColFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdImportar As System.Windows.Forms.Button
    Friend WithEvents CmdCancela As System.Windows.Forms.Button
    Friend WithEvents CmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdExportarXLS2 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents cmd_Salir As System.Windows.Forms.Button
    Friend WithEvents CmdRegresar As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSucursal As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmb_Cli As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Suc As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btn_AddCli As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ColId_Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Id_Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Facturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Proyectado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColArticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNomArticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnidadVta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColArtFacturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColArtProyxUnidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColArtProyxLts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Vendedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNomVendedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEjercicio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPeriodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotalFacturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotalProyectado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_stat As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
