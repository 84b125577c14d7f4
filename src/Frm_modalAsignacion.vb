''' <summary>
''' Modal dialog that creates or changes a client's relation-type assignment at a branch. The caller
''' fills the public fields before showing it; with sAccion "Modificar" the branch, client and
''' seller come from those fields and are locked, otherwise the user picks a branch and then a
''' client, through the search dialog or by typing an id. Both client paths read the result from the
''' globals Glb_IdCliente and Glb_NombreCliente and refill the seller list for that client and
''' branch, so the branch must be set before the client. Accept runs cli.sp_AsignacionTipoCuenta_ABC
''' as "Cambio" or "Alta", shows the returned status and message, and closes only on "Exito".
''' </summary>
Public Class Frm_modalAsignacion

    ''' <summary>
    ''' Set by the caller before the form loads; sAccion = "Modificar" selects edit mode, and any
    ''' other value, empty included, means a new assignment.
    ''' </summary>
    Public sEmpleado As String, sSucursal As String, sRelacion As String, sIdCliente As String, sCliente As String, sAccion As String
    Dim _consultasGenericas As New consultasgenericasTipoClientes()

    Private Sub Frm_modalAsignacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The branch list is filled first so that the later assignment of cboSucursal.Text can
        ' match an entry in it.
        pubRellenarCboSucursales(cboSucursal, False, Glb_TipoSucursales_Clientes)
        If sAccion = "Modificar" Then
            cboSucursal.Enabled = False
            CboVendedor.Enabled = False
            TxtCliente.Enabled = False
            BtnBuscarCliente.Enabled = False

            cboSucursal.Text = sSucursal
            TxtCliente.Text = sIdCliente
            TxtNombreCliente.Text = sCliente
            CboTipo.Text = sRelacion
            CboVendedor.Text = sEmpleado
        End If
    End Sub

    Private Sub BtnBuscarCliente_Click(sender As Object, e As EventArgs) Handles BtnBuscarCliente.Click
        On Error Resume Next
        ' The search dialog is limited to the branch currently chosen here, with every status
        ' shown.
        frmSelCliente.chkValidaSucursal.Checked = True
        frmSelCliente.cmbEstatus.Text = "TODOS"
        frmSelCliente.txtId_Sucursal.Text = Trim(cboSucursal.Text)
        frmSelCliente.ShowDialog()

        ' An empty Glb_IdCliente after the dialog closes is read as no client chosen, so the
        ' client fields and seller list are cleared.
        If String.IsNullOrEmpty(Glb_IdCliente) Then
            TxtCliente.Text = ""
            TxtNombreCliente.Text = ""
            CboVendedor.Items.Clear()
        Else
            TxtCliente.Text = Glb_IdCliente
            TxtNombreCliente.Text = Glb_NombreCliente
            ' Sellers are loaded for this client and branch, so CboVendedor only has entries once
            ' a client is found.
            pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
        End If
    End Sub

    Private Sub TxtCliente_Leave(sender As Object, e As EventArgs) Handles TxtCliente.Leave
        ' The id is looked up once typed, on leaving the box. sIdCliente is only filled in
        ' "Modificar" mode, where the box is locked and never looked up.
        If String.IsNullOrEmpty(sIdCliente) Then
            If TxtCliente.Text.Trim.Length > 0 Then
                ' The lookup fills the Glb_ client globals; an empty name afterwards means no
                ' client matched that id in the branch.
                CLI_SP_TraerDatosxClientexSucursal(Trim(cboSucursal.Text), Trim(TxtCliente.Text))
                If String.IsNullOrEmpty(Glb_NombreCliente) Then
                    TxtCliente.Text = ""
                    TxtNombreCliente.Text = ""
                    CboVendedor.Items.Clear()
                Else
                    TxtCliente.Text = Glb_IdCliente
                    TxtNombreCliente.Text = Glb_NombreCliente
                    pubRellenarCboVendedores(CboVendedor, False, RTrim(TxtCliente.Text), Trim(cboSucursal.Text))
                End If
            End If
        End If
    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Me.Close()
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        If sAccion = "Modificar" Then
            ' The change sends only the relation type with the original client and branch; the
            ' seller is not sent.
            Dim _parameters As New Dictionary(Of String, Object) From {
                {"nameProcedure", "cli.sp_AsignacionTipoCuenta_ABC"},
                {"@Accion", "Cambio"},
                {"@TipoRelacion", CboTipo.Text},
                {"@FumUsuario", Glb_Usuario},
                {"@Id_Cliente", sIdCliente},
                {"@Sucursal", sSucursal}
            }

            Dim _result As DataTable = _consultasGenericas.GetConsultaSP(_parameters)

            ' The procedure is expected to return at least one row whose first column is the
            ' status and second the message.
            Dim Estatus As String = _result.Rows(0)(0).ToString()
            Dim Mensaje As String = _result.Rows(0)(1).ToString()

            ' Mostrar el MsgBox
            MsgBox("Estatus: " & Estatus & vbCrLf & vbCrLf & "Mensaje: " & Mensaje, MsgBoxStyle.Information, "Resultado de la Operación")

            ' Only the exact text "Exito" closes the form; any other status leaves it open so the
            ' user can retry or cancel.
            If Estatus = "Exito" Then
                Me.Close()
            End If
        Else
            ' Checks run in order and stop at the first empty field, so only one message shows per
            ' click.
            If String.IsNullOrWhiteSpace(TxtCliente.Text.Trim) Then
                MsgBox("No se puede registrar un cliente vacio.")
            ElseIf String.IsNullOrWhiteSpace(cboSucursal.Text.Trim) Then
                MsgBox("No se puede registrar una sucursal vacia.")
            ElseIf String.IsNullOrWhiteSpace(CboTipo.Text.Trim) Then
                MsgBox("No se puede registrar un tipo de relacion vacia.")
            ElseIf String.IsNullOrWhiteSpace(CboVendedor.Text.Trim) Then
                MsgBox("No se puede registrar un tipo vendedor vacio.")
            Else
                Dim _parameters As New Dictionary(Of String, Object) From {
                        {"nameProcedure", "cli.sp_AsignacionTipoCuenta_ABC"},
                        {"@Accion", "Alta"},
                        {"@Id_Cliente", CInt(TxtCliente.Text.Trim())},
                        {"@EmpleadoAsesor", CboVendedor.Text.Trim()},
                        {"@Sucursal", cboSucursal.Text.Trim()},
                        {"@TipoRelacion", CboTipo.Text.Trim()},
                        {"@FumUsuario", Glb_Usuario}
                    }

                Dim _result As DataTable = _consultasGenericas.GetConsultaSP(_parameters)

                Dim Estatus As String = _result.Rows(0)(0).ToString()
                Dim Mensaje As String = _result.Rows(0)(1).ToString()

                MsgBox("Estatus: " & Estatus & vbCrLf & vbCrLf & "Mensaje: " & Mensaje, MsgBoxStyle.Information, "Resultado de la Operación")

                If Estatus = "Exito" Then
                    Me.Close()
                End If
            End If
        End If

    End Sub

End Class
