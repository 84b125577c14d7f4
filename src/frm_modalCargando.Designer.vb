<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_modalCargando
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
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.tlpCapturaBD.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpCapturaBD
        '
        Me.tlpCapturaBD.ColumnCount = 1
        Me.tlpCapturaBD.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCapturaBD.Controls.Add(Me.lblMensaje, 0, 0)
        Me.tlpCapturaBD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCapturaBD.Location = New System.Drawing.Point(0, 0)
        Me.tlpCapturaBD.Name = "tlpCapturaBD"
        Me.tlpCapturaBD.RowCount = 1
        Me.tlpCapturaBD.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCapturaBD.Size = New System.Drawing.Size(320, 80)
        Me.tlpCapturaBD.TabIndex = 0
        '
        'lblMensaje
        '
        Me.lblMensaje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Text = "Procesando, espere por favor..."
        Me.lblMensaje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMensaje.TabIndex = 1
        '
        'frm_modalCargando
        '
        Me.ClientSize = New System.Drawing.Size(320, 80)
        Me.Controls.Add(Me.tlpCapturaBD)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Name = "frm_modalCargando"
        Me.Text = "Procesando"
        Me.tlpCapturaBD.ResumeLayout(False)
        Me.tlpCapturaBD.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpCapturaBD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
End Class
