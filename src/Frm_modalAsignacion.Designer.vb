<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_modalAsignacion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_modalAsignacion))
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CboVendedor = New System.Windows.Forms.ComboBox()
        Me.cboSucursal = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtNombreCliente = New System.Windows.Forms.TextBox()
        Me.TxtCliente = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CboTipo = New System.Windows.Forms.ComboBox()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.BtnBuscarCliente = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Green
        Me.Label39.Location = New System.Drawing.Point(13, 141)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(61, 13)
        Me.Label39.TabIndex = 548
        Me.Label39.Text = "Vendedor"
        '
        'CboVendedor
        '
        Me.CboVendedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboVendedor.FormattingEnabled = True
        Me.CboVendedor.Location = New System.Drawing.Point(90, 137)
        Me.CboVendedor.MaxLength = 4
        Me.CboVendedor.Name = "CboVendedor"
        Me.CboVendedor.Size = New System.Drawing.Size(325, 21)
        Me.CboVendedor.TabIndex = 547
        '
        'cboSucursal
        '
        Me.cboSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSucursal.FormattingEnabled = True
        Me.cboSucursal.Location = New System.Drawing.Point(90, 13)
        Me.cboSucursal.MaxLength = 4
        Me.cboSucursal.Name = "cboSucursal"
        Me.cboSucursal.Size = New System.Drawing.Size(144, 21)
        Me.cboSucursal.TabIndex = 549
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(13, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(61, 13)
        Me.Label27.TabIndex = 550
        Me.Label27.Text = "Sucursal  "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(13, 93)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 554
        Me.Label20.Text = "Nombre "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Green
        Me.Label19.Location = New System.Drawing.Point(14, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 553
        Me.Label19.Text = "Cliente "
        '
        'TxtNombreCliente
        '
        Me.TxtNombreCliente.BackColor = System.Drawing.Color.White
        Me.TxtNombreCliente.Enabled = False
        Me.TxtNombreCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreCliente.Location = New System.Drawing.Point(90, 88)
        Me.TxtNombreCliente.Name = "TxtNombreCliente"
        Me.TxtNombreCliente.ReadOnly = True
        Me.TxtNombreCliente.Size = New System.Drawing.Size(325, 21)
        Me.TxtNombreCliente.TabIndex = 552
        Me.TxtNombreCliente.TabStop = False
        '
        'TxtCliente
        '
        Me.TxtCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCliente.Location = New System.Drawing.Point(90, 63)
        Me.TxtCliente.MaxLength = 6
        Me.TxtCliente.Name = "TxtCliente"
        Me.TxtCliente.Size = New System.Drawing.Size(55, 21)
        Me.TxtCliente.TabIndex = 551
        Me.TxtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label33.Location = New System.Drawing.Point(181, 68)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(91, 13)
        Me.Label33.TabIndex = 556
        Me.Label33.Text = "♦Tipo Asignacion:"
        '
        'CboTipo
        '
        Me.CboTipo.BackColor = System.Drawing.Color.LightCyan
        Me.CboTipo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboTipo.FormattingEnabled = True
        Me.CboTipo.Items.AddRange(New Object() {"ASIGNADA", "CAPTADA", "PROPIA"})
        Me.CboTipo.Location = New System.Drawing.Point(271, 63)
        Me.CboTipo.Name = "CboTipo"
        Me.CboTipo.Size = New System.Drawing.Size(144, 21)
        Me.CboTipo.TabIndex = 555
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(219, 183)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(94, 45)
        Me.CmdCancela.TabIndex = 558
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(126, 183)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(90, 45)
        Me.CmdAceptar.TabIndex = 557
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'BtnBuscarCliente
        '
        Me.BtnBuscarCliente.BackColor = System.Drawing.Color.White
        Me.BtnBuscarCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBuscarCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnBuscarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarCliente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarCliente.ForeColor = System.Drawing.Color.Black
        Me.BtnBuscarCliente.Image = CType(resources.GetObject("BtnBuscarCliente.Image"), System.Drawing.Image)
        Me.BtnBuscarCliente.Location = New System.Drawing.Point(151, 63)
        Me.BtnBuscarCliente.Name = "BtnBuscarCliente"
        Me.BtnBuscarCliente.Size = New System.Drawing.Size(26, 23)
        Me.BtnBuscarCliente.TabIndex = 559
        Me.BtnBuscarCliente.Text = " Articulo (Enter)"
        Me.BtnBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscarCliente.UseVisualStyleBackColor = False
        '
        'Frm_modalAsignacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(431, 240)
        Me.Controls.Add(Me.CboTipo)
        Me.Controls.Add(Me.BtnBuscarCliente)
        Me.Controls.Add(Me.CmdCancela)
        Me.Controls.Add(Me.CmdAceptar)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtNombreCliente)
        Me.Controls.Add(Me.TxtCliente)
        Me.Controls.Add(Me.cboSucursal)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.CboVendedor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Frm_modalAsignacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tipo Relacion Cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents Label39 As Label
    Friend WithEvents CboVendedor As ComboBox
    Friend WithEvents cboSucursal As ComboBox
    Public WithEvents Label27 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label19 As Label
    Friend WithEvents TxtNombreCliente As TextBox
    Friend WithEvents TxtCliente As TextBox
    Public WithEvents Label33 As Label
    Friend WithEvents CboTipo As ComboBox
    Private WithEvents CmdCancela As Button
    Private WithEvents CmdAceptar As Button
    Private WithEvents BtnBuscarCliente As Button
End Class
