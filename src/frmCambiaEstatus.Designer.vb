<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCambiaEstatus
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
        Me.lblSolicitud = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEstatusAnterior = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEstatusNuevo = New System.Windows.Forms.TextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnCambiarEstatus = New System.Windows.Forms.Button()
        Me.tlpCapturaBD.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 2
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.tlpCapturaBD.Controls.Add(Me.lblSolicitud, 0, 0)
        Me.tlpCapturaBD.Controls.Add(Me.Label1, 0, 1)
        Me.tlpCapturaBD.Controls.Add(Me.txtEstatusAnterior, 1, 1)
        Me.tlpCapturaBD.Controls.Add(Me.Label2, 0, 2)
        Me.tlpCapturaBD.Controls.Add(Me.txtEstatusNuevo, 1, 2)
        Me.tlpCapturaBD.Controls.Add(Me.btnCancelar, 0, 4)
        Me.tlpCapturaBD.Controls.Add(Me.btnCambiarEstatus, 1, 4)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
        Me.tlpCapturaBD.Name = "tlpCapturaBD"
        Me.tlpCapturaBD.RowCount = 5
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpCapturaBD.Size = New System.Drawing.Size(480, 220)
        Me.tlpCapturaBD.TabIndex = 0
        '
        'lblSolicitud
        '
        Me.tlpCapturaBD.SetColumnSpan(Me.lblSolicitud, 2)
        Me.lblSolicitud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSolicitud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSolicitud.Name = "lblSolicitud"
        Me.lblSolicitud.Text = "Solicitud:"
        Me.lblSolicitud.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblSolicitud.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Estatus actual:"
        Me.Label1.TabIndex = 2
        '
        'txtEstatusAnterior
        '
        Me.txtEstatusAnterior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEstatusAnterior.Name = "txtEstatusAnterior"
        Me.txtEstatusAnterior.ReadOnly = True
        Me.txtEstatusAnterior.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Estatus nuevo:"
        Me.Label2.TabIndex = 4
        '
        'txtEstatusNuevo
        '
        Me.txtEstatusNuevo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEstatusNuevo.Name = "txtEstatusNuevo"
        Me.txtEstatusNuevo.ReadOnly = True
        Me.txtEstatusNuevo.TabIndex = 5
        '
        'btnCancelar
        '
        Me.btnCancelar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.TabIndex = 6
        '
        'btnCambiarEstatus
        '
        Me.btnCambiarEstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCambiarEstatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCambiarEstatus.Name = "btnCambiarEstatus"
        Me.btnCambiarEstatus.Text = "&Aceptar"
        Me.btnCambiarEstatus.TabIndex = 7
        '
        'frmCambiaEstatus
        '
        Me.ClientSize = New System.Drawing.Size(480, 220)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Name = "frmCambiaEstatus"
        Me.Text = "Cambio de estatus"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSolicitud As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEstatusAnterior As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEstatusNuevo As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnCambiarEstatus As System.Windows.Forms.Button
End Class
