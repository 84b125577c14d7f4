<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipalSolicitudes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipalSolicitudes))
        Me.tlpCapturaBD = New System.Windows.Forms.TableLayoutPanel
        Me.tabPrincipal = New System.Windows.Forms.TabControl
        Me.tabIndice = New System.Windows.Forms.TabPage
        Me.tabDetalle = New System.Windows.Forms.TabPage
        Me.btnNuevaSolicitud = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.btnVerDetalle = New System.Windows.Forms.Button
        Me.btnRegresar = New System.Windows.Forms.Button
        Me.btnCancelarSolicitud = New System.Windows.Forms.Button
        Me.btnEnviarCotizacion = New System.Windows.Forms.Button
        Me.btnGuardar = New System.Windows.Forms.Button
        Me.btnAutorizar = New System.Windows.Forms.Button
        Me.btnRechazar = New System.Windows.Forms.Button
        Me.btnEliminarDireccion = New System.Windows.Forms.Button
        Me.btnRetirarBdp = New System.Windows.Forms.Button
        Me.tlpCapturaBD.SuspendLayout()
        Me.tabPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 20
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpCapturaBD.Controls.Add(Me.tabPrincipal, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.btnNuevaSolicitud, 2, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnSalir, 0, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnVerDetalle, 4, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnRegresar, 6, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnCancelarSolicitud, 18, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnEnviarCotizacion, 16, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnGuardar, 14, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnAutorizar, 9, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnRechazar, 11, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnEliminarDireccion, 8, 9)
        Me.tlpCapturaBD.Controls.Add(Me.btnRetirarBdp, 13, 9)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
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
        Me.tlpCapturaBD.Size = New System.Drawing.Size(834, 478)
        Me.tlpCapturaBD.TabIndex = 2
        '
        'tabPrincipal
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.tabPrincipal, 20)
        Me.tabPrincipal.Controls.Add(Me.tabIndice)
        Me.tabPrincipal.Controls.Add(Me.tabDetalle)
        Me.tabPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPrincipal.Location = New System.Drawing.Point(3, 3)
        Me.tabPrincipal.Name = "tabPrincipal"
        Me.tlpCapturaBD.SetRowSpan(Me.tabPrincipal, 9)
        Me.tabPrincipal.SelectedIndex = 0
        Me.tabPrincipal.Size = New System.Drawing.Size(828, 417)
        Me.tabPrincipal.TabIndex = 0
        '
        'tabIndice
        '
        Me.tabIndice.Location = New System.Drawing.Point(4, 22)
        Me.tabIndice.Name = "tabIndice"
        Me.tabIndice.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIndice.Size = New System.Drawing.Size(820, 391)
        Me.tabIndice.TabIndex = 0
        Me.tabIndice.Text = "Índice"
        Me.tabIndice.UseVisualStyleBackColor = True
        '
        'tabDetalle
        '
        Me.tabDetalle.Location = New System.Drawing.Point(4, 22)
        Me.tabDetalle.Name = "tabDetalle"
        Me.tabDetalle.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDetalle.Size = New System.Drawing.Size(820, 391)
        Me.tabDetalle.TabIndex = 1
        Me.tabDetalle.Text = "Detalle"
        Me.tabDetalle.UseVisualStyleBackColor = True
        '
        'btnNuevaSolicitud
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnNuevaSolicitud, 2)
        Me.btnNuevaSolicitud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNuevaSolicitud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevaSolicitud.Image = CType(resources.GetObject("btnNuevaSolicitud.Image"), System.Drawing.Image)
        Me.btnNuevaSolicitud.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNuevaSolicitud.Location = New System.Drawing.Point(85, 426)
        Me.btnNuevaSolicitud.Name = "btnNuevaSolicitud"
        Me.btnNuevaSolicitud.Size = New System.Drawing.Size(76, 49)
        Me.btnNuevaSolicitud.TabIndex = 2
        Me.btnNuevaSolicitud.Text = "&Nueva solicitud"
        Me.btnNuevaSolicitud.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNuevaSolicitud.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnSalir, 2)
        Me.btnSalir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(3, 426)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(76, 49)
        Me.btnSalir.TabIndex = 3
        Me.btnSalir.Text = "&Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnVerDetalle
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnVerDetalle, 2)
        Me.btnVerDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVerDetalle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerDetalle.Image = CType(resources.GetObject("btnVerDetalle.Image"), System.Drawing.Image)
        Me.btnVerDetalle.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVerDetalle.Location = New System.Drawing.Point(167, 426)
        Me.btnVerDetalle.Name = "btnVerDetalle"
        Me.btnVerDetalle.Size = New System.Drawing.Size(76, 49)
        Me.btnVerDetalle.TabIndex = 4
        Me.btnVerDetalle.Text = "&Ver detalle"
        Me.btnVerDetalle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVerDetalle.UseVisualStyleBackColor = True
        '
        'btnRegresar
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnRegresar, 2)
        Me.btnRegresar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegresar.Image = CType(resources.GetObject("btnRegresar.Image"), System.Drawing.Image)
        Me.btnRegresar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRegresar.Location = New System.Drawing.Point(249, 426)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(76, 49)
        Me.btnRegresar.TabIndex = 5
        Me.btnRegresar.Text = "&Índice"
        Me.btnRegresar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegresar.UseVisualStyleBackColor = True
        '
        'btnCancelarSolicitud
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnCancelarSolicitud, 2)
        Me.btnCancelarSolicitud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancelarSolicitud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelarSolicitud.Image = CType(resources.GetObject("btnCancelarSolicitud.Image"), System.Drawing.Image)
        Me.btnCancelarSolicitud.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelarSolicitud.Location = New System.Drawing.Point(741, 426)
        Me.btnCancelarSolicitud.Name = "btnCancelarSolicitud"
        Me.btnCancelarSolicitud.Size = New System.Drawing.Size(90, 49)
        Me.btnCancelarSolicitud.TabIndex = 6
        Me.btnCancelarSolicitud.Text = "&Cancelar solicitud"
        Me.btnCancelarSolicitud.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelarSolicitud.UseVisualStyleBackColor = True
        '
        'btnEnviarCotizacion
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnEnviarCotizacion, 2)
        Me.btnEnviarCotizacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEnviarCotizacion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnviarCotizacion.Image = CType(resources.GetObject("btnEnviarCotizacion.Image"), System.Drawing.Image)
        Me.btnEnviarCotizacion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEnviarCotizacion.Location = New System.Drawing.Point(659, 426)
        Me.btnEnviarCotizacion.Name = "btnEnviarCotizacion"
        Me.btnEnviarCotizacion.Size = New System.Drawing.Size(76, 49)
        Me.btnEnviarCotizacion.TabIndex = 7
        Me.btnEnviarCotizacion.Text = "&Enviar a cotización"
        Me.btnEnviarCotizacion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEnviarCotizacion.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnGuardar, 2)
        Me.btnGuardar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardar.Location = New System.Drawing.Point(577, 426)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(76, 49)
        Me.btnGuardar.TabIndex = 8
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnAutorizar
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnAutorizar, 2)
        Me.btnAutorizar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAutorizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutorizar.Image = CType(resources.GetObject("btnAutorizar.Image"), System.Drawing.Image)
        Me.btnAutorizar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAutorizar.Location = New System.Drawing.Point(372, 426)
        Me.btnAutorizar.Name = "btnAutorizar"
        Me.btnAutorizar.Size = New System.Drawing.Size(76, 49)
        Me.btnAutorizar.TabIndex = 9
        Me.btnAutorizar.Text = "&Autorizar"
        Me.btnAutorizar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAutorizar.UseVisualStyleBackColor = True
        '
        'btnRechazar
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.btnRechazar, 2)
        Me.btnRechazar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRechazar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRechazar.Image = CType(resources.GetObject("btnRechazar.Image"), System.Drawing.Image)
        Me.btnRechazar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRechazar.Location = New System.Drawing.Point(454, 426)
        Me.btnRechazar.Name = "btnRechazar"
        Me.btnRechazar.Size = New System.Drawing.Size(76, 49)
        Me.btnRechazar.TabIndex = 10
        Me.btnRechazar.Text = "&Rechazar"
        Me.btnRechazar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRechazar.UseVisualStyleBackColor = True
        '
        'btnEliminarDireccion
        '
        Me.btnEliminarDireccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEliminarDireccion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminarDireccion.Location = New System.Drawing.Point(331, 426)
        Me.btnEliminarDireccion.Name = "btnEliminarDireccion"
        Me.btnEliminarDireccion.Size = New System.Drawing.Size(35, 49)
        Me.btnEliminarDireccion.TabIndex = 11
        Me.btnEliminarDireccion.Text = "Eli&minar"
        Me.btnEliminarDireccion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminarDireccion.UseVisualStyleBackColor = True
        '
        'btnRetirarBdp
        '
        Me.btnRetirarBdp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRetirarBdp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRetirarBdp.Location = New System.Drawing.Point(536, 426)
        Me.btnRetirarBdp.Name = "btnRetirarBdp"
        Me.btnRetirarBdp.Size = New System.Drawing.Size(35, 49)
        Me.btnRetirarBdp.TabIndex = 12
        Me.btnRetirarBdp.Text = "Re&tirar de BDP"
        Me.btnRetirarBdp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRetirarBdp.UseVisualStyleBackColor = True
        '
        'frmPrincipalSolicitudes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 478)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.Name = "frmPrincipalSolicitudes"
        Me.Text = "Solicitudes de orden de compra - BDP"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tabPrincipal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tabPrincipal As System.Windows.Forms.TabControl
    Friend WithEvents tabIndice As System.Windows.Forms.TabPage
    Friend WithEvents tabDetalle As System.Windows.Forms.TabPage
    Friend WithEvents btnNuevaSolicitud As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnVerDetalle As System.Windows.Forms.Button
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents btnCancelarSolicitud As System.Windows.Forms.Button
    Friend WithEvents btnEnviarCotizacion As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnAutorizar As System.Windows.Forms.Button
    Friend WithEvents btnRechazar As System.Windows.Forms.Button
    Friend WithEvents btnEliminarDireccion As System.Windows.Forms.Button
    Friend WithEvents btnRetirarBdp As System.Windows.Forms.Button
End Class
