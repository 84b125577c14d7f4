<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneracionPowerPoint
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
        Me.tabPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.lblGeneracionPowerPoint = New System.Windows.Forms.Label()
        Me.lblDescripcionActividadDetalle = New System.Windows.Forms.Label()
        Me.lblDescripcionActividad = New System.Windows.Forms.Label()
        Me.tabPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPrincipal
        '
        Me.tabPrincipal.ColumnCount = 3
        Me.tabPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.tabPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tabPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.tabPrincipal.Controls.Add(Me.lblGeneracionPowerPoint, 1, 2)
        Me.tabPrincipal.Controls.Add(Me.lblDescripcionActividadDetalle, 1, 4)
        Me.tabPrincipal.Controls.Add(Me.lblDescripcionActividad, 1, 3)
        Me.tabPrincipal.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tabPrincipal.Name = "tabPrincipal"
        Me.tabPrincipal.RowCount = 6
        Me.tabPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tabPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tabPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tabPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tabPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tabPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tabPrincipal.Size = New System.Drawing.Size(714, 361)
        Me.tabPrincipal.TabIndex = 0
        '
        'lblGeneracionPowerPoint
        '
        Me.lblGeneracionPowerPoint.AutoSize = True
        Me.lblGeneracionPowerPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGeneracionPowerPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeneracionPowerPoint.Location = New System.Drawing.Point(239, 72)
        Me.lblGeneracionPowerPoint.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGeneracionPowerPoint.Name = "lblGeneracionPowerPoint"
        Me.lblGeneracionPowerPoint.Size = New System.Drawing.Size(234, 108)
        Me.lblGeneracionPowerPoint.TabIndex = 0
        Me.lblGeneracionPowerPoint.Text = "Generando Power Point"
        Me.lblGeneracionPowerPoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDescripcionActividadDetalle
        '
        Me.lblDescripcionActividadDetalle.AutoSize = True
        Me.lblDescripcionActividadDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescripcionActividadDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcionActividadDetalle.Location = New System.Drawing.Point(239, 288)
        Me.lblDescripcionActividadDetalle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDescripcionActividadDetalle.Name = "lblDescripcionActividadDetalle"
        Me.lblDescripcionActividadDetalle.Size = New System.Drawing.Size(234, 36)
        Me.lblDescripcionActividadDetalle.TabIndex = 1
        Me.lblDescripcionActividadDetalle.Text = "lblDescripcionActividadDetalle"
        Me.lblDescripcionActividadDetalle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDescripcionActividad
        '
        Me.lblDescripcionActividad.AutoSize = True
        Me.lblDescripcionActividad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescripcionActividad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcionActividad.Location = New System.Drawing.Point(239, 180)
        Me.lblDescripcionActividad.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDescripcionActividad.Name = "lblDescripcionActividad"
        Me.lblDescripcionActividad.Size = New System.Drawing.Size(234, 108)
        Me.lblDescripcionActividad.TabIndex = 3
        Me.lblDescripcionActividad.Text = "lblDescripcionActividad"
        Me.lblDescripcionActividad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmGeneracionPowerPoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 361)
        Me.Controls.Add(Me.tabPrincipal)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmGeneracionPowerPoint"
        Me.Text = "Generación de Power Point"
        Me.tabPrincipal.ResumeLayout(False)
        Me.tabPrincipal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabPrincipal As TableLayoutPanel
    Friend WithEvents lblGeneracionPowerPoint As Label
    Friend WithEvents lblDescripcionActividadDetalle As Label
    Friend WithEvents lblDescripcionActividad As Label
End Class
