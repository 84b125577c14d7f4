' Handles the provider, article-detail, attachment and status-change parts of the purchase-order
' request form, as one piece of a partial class. Clicking an article row loads it into the capture
' controls for editing or removes it from the request held by _ordenCompraController, after which
' totals and the grid are rebuilt. The provider search runs in the shared frmModalBusqueda
' instance: this form attaches six handlers, and the modal raises them to set up its grid, search,
' preview and accept a provider. Accepting writes the provider id into txtRfcProveedor, whose
' TextChanged handler then loads the provider's details. Status buttons build a parameter
' dictionary for frmCambiaEstatus, and the file buttons move quote files and attachments between
' disk and the controllers as byte arrays.
Partial Public Class frmSolicitudOrdenCompra
    Inherits System.Windows.Forms.Form

#Region "Tab detalle de artículos"

    ''' <summary>
    ''' Fills the capture controls from an existing detail so it can be edited in place.
    ''' HabilitaCapturaArticulos runs before the edit flag is set. If the detail is neither a client
    ''' nor a custom beneficiary, cbBeneficiario keeps whatever value it already had. The cost uses
    ''' the "N2" format, so 1234.5 shows as "1,234.50" under a culture that uses comma grouping and
    ''' a dot decimal.
    ''' </summary>
    Private Sub CargaDetalleArticulo(ByRef solDet As SolicitudDetalle)
        HabilitaCapturaArticulos()
        _estoyModificandoArticulo = True

        cbSubcategoria.SelectedValue = solDet.IdSubcategoria
        txtConcepto.Text = solDet.CtaContableConcepto
        txtDescripcionConcepto.Text = solDet.Concepto
        If solDet.EsBeneficiarioCliente Then
            cbBeneficiario.SelectedValue = "CLIENTE"
        ElseIf solDet.EsBeneficiarioPersonalizado Then
            cbBeneficiario.SelectedValue = "OTRO"
        End If
        txtRfcBeneficiario.Text = solDet.RfcCliente
        txtNombreBeneficiario.Text = solDet.DescripcionCliente
        txtCantidad.Text = solDet.Cantidad
        txtDescripcionProducto.Text = solDet.Descripcion
        txtImporteArticulo.Text = solDet.Costo.ToString("N2")
        cbxAplicaImpuestos.Checked = solDet.AplicaImpuestos
        cbxAplicaRetenciones.Checked = solDet.AplicaRetenciones
    End Sub

    ''' <summary>
    ''' Takes Nothing because the grid's FirstOrDefault lookup can find no detail for a row number.
    ''' Nothing happens unless the user answers Yes.
    ''' </summary>
    Private Sub EliminaDetalleArticulo(ByRef solDet As SolicitudDetalle)
        If solDet Is Nothing Then Exit Sub
        Dim msj As MsgBoxResult = MsgBox("Está seguro de que desea eliminar el artículo seleccionado", vbYesNo, "Eliminar artículo")
        If msj = vbNo Then Exit Sub

        _ordenCompraController.Solicitud.RemueveDetalle(solDet)
        ' If the removed row is the one now loaded for editing, the capture area is disabled and
        ' then enabled again, so the controls no longer point at a deleted row.
        If solDet.Renglon = _renglonEnModificacion Then
            DesactivaCapturaArticulos()
            HabilitaCapturaArticulos()
        End If

        ' Totals are recalculated before the grid is rebound, so the rebuilt grid and the totals
        ' both reflect the removal.
        RecalculaTotales()
        BindGridDetalle()
    End Sub

    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        Dim modal As New frmModalBusqueda
        ' The handlers go on the form's default instance, which is also the one shown below. That
        ' instance outlives this click, so the Cancelar and Cerrar handlers must detach them.
        ' Otherwise a second search would attach them again and run each handler once for every
        ' attachment.
        AddHandler frmModalBusqueda.ModalCargado, AddressOf ModalBusquedaProveedorCargado
        AddHandler frmModalBusqueda.ElementoSeleccionado, AddressOf ElementoProveedorSeleccionado
        AddHandler frmModalBusqueda.Buscar, AddressOf BuscarProveedor
        AddHandler frmModalBusqueda.Aceptar, AddressOf AceptarBusquedaProveedor
        AddHandler frmModalBusqueda.Cancelar, AddressOf CancelarBusquedaProveedor
        AddHandler frmModalBusqueda.Cerrar, AddressOf CerrarBusquedaProveedor

        frmModalBusqueda.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs when the modal loads. It resets the grid and rebuilds it with four columns. Each
    ''' column's DataPropertyName must match a column name in the table that
    ''' CargaCatalogoProveedores returns, or that column shows empty cells. The other handlers read
    ''' cells by these column names, so "dgvProveedor", "dgvNombreProveedor" and "dgvRfcProveedor"
    ''' must stay in step with them.
    ''' </summary>
    Private Sub ModalBusquedaProveedorCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView, ByRef lblSugerenciaBusqueda As Label, ByRef txtSugerenciaBusqueda As TextBox, ByRef lblRegistro As Label)
        _utils.LimpiaGrid(grid)
        _utils.ConfiguraGrid(grid)
        If grid.Columns IsNot Nothing Then grid.Columns.Clear()
        grid.Columns.Add("dgvProveedor", "IdProveedor")
        grid.Columns.Add("dgvTipoProveedor", "Tipo")
        grid.Columns.Add("dgvNombreProveedor", "Nombre/Razón social")
        grid.Columns.Add("dgvRfcProveedor", "RFC")
        grid.Columns("dgvProveedor").DataPropertyName = "idProveedor"
        grid.Columns("dgvTipoProveedor").DataPropertyName = "tipoProveedor"
        grid.Columns("dgvNombreProveedor").DataPropertyName = "proveedor"
        grid.Columns("dgvRfcProveedor").DataPropertyName = "rfcProveedor"

        lblPrincipal.Text = "Búsqueda de proveedores"
        lblSugerenciaBusqueda.Text = "Nombre/Razón social/Rfc del proveedor"
        lblRegistro.Text = "Proveedor encontrado"
        txtSugerenciaBusqueda.Text = String.Empty
        ' The search box is cleared and handed to LimpiaActiva, so each search starts from an
        ' empty suggestion.
        _utils.LimpiaActiva(txtSugerenciaBusqueda)
    End Sub

    ''' <summary>
    ''' A suggestion of 101 characters or more is rejected with a message, and the grid keeps its
    ''' previous results. Up to 100 characters, including an empty value, is sent to the controller
    ''' as the filter.
    ''' </summary>
    Private Sub BuscarProveedor(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        Dim valorBusq As String = _utils.ObtenValorTextbox(txtSugerenciaBusqueda)

        If valorBusq.Length > 100 Then
            MsgBox("Error: El texto de sugerencia no puede exceder los 100 caracteres", vbExclamation, "Error (Búsqueda proveedor)")
            Exit Sub
        End If

        ' Columns are made read-only before the data is bound, so the result rows can only be
        ' selected, not edited.
        For Each col As DataGridViewColumn In grid.Columns
            col.ReadOnly = True
        Next
        grid.DataSource = _ordenCompraController.CargaCatalogoProveedores(valorBusq)
        grid.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the selected provider in the modal's record box as "(RFC) name". For example, RFC "R1"
    ''' and name "N1" give "(R1) N1". With no selected row the box is left as it was.
    ''' </summary>
    Private Sub ElementoProveedorSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        If grid.SelectedRows.Count = 0 Then Exit Sub

        Dim rfcProveedor As String = grid.SelectedRows(0).Cells("dgvRfcProveedor").Value.ToString()
        Dim nomProveedor As String = grid.SelectedRows(0).Cells("dgvNombreProveedor").Value.ToString()
        txtRegistro.Text = String.Format("({0}) {1}", rfcProveedor, nomProveedor)
    End Sub

    ''' <summary>
    ''' Only the id is kept here. Writing it into txtRfcProveedor fires txtRfcProveedor_TextChanged,
    ''' which checks the id and loads the RFC, name and type. The modal's own handlers decide
    ''' whether it closes afterwards.
    ''' </summary>
    Private Sub AceptarBusquedaProveedor(ByRef grid As DataGridView)
        If grid.SelectedRows.Count = 0 Then
            MsgBox("No se seleccionó ningún proveedor", vbExclamation, "Búsqueda proveedores")
            Exit Sub
        End If

        Dim idProv As String = grid.SelectedRows(0).Cells("dgvProveedor").Value.ToString()
        _idProveedor = idProv
        txtRfcProveedor.Text = _idProveedor
    End Sub

    ''' <summary>
    ''' Detaches all six handlers that btnBuscarProveedor_Click attached, then closes the modal. The
    ''' sender is cast to frmModalBusqueda, so any other sender type throws.
    ''' </summary>
    Private Sub CancelarBusquedaProveedor(ByRef sender As Object)
        Dim frm As frmModalBusqueda = sender
        RemoveHandler frm.ModalCargado, AddressOf ModalBusquedaProveedorCargado
        RemoveHandler frm.ElementoSeleccionado, AddressOf ElementoProveedorSeleccionado
        RemoveHandler frm.Buscar, AddressOf BuscarProveedor
        RemoveHandler frm.Aceptar, AddressOf AceptarBusquedaProveedor
        RemoveHandler frm.Cancelar, AddressOf CancelarBusquedaProveedor
        RemoveHandler frm.Cerrar, AddressOf CerrarBusquedaProveedor

        frm.Close()
    End Sub

    ''' <summary>
    ''' Detaches the same six handlers as the cancel path but does not call Close.
    ''' </summary>
    Private Sub CerrarBusquedaProveedor(ByRef sender As Object)
        Dim frm As frmModalBusqueda = sender
        RemoveHandler frm.ModalCargado, AddressOf ModalBusquedaProveedorCargado
        RemoveHandler frm.ElementoSeleccionado, AddressOf ElementoProveedorSeleccionado
        RemoveHandler frm.Buscar, AddressOf BuscarProveedor
        RemoveHandler frm.Aceptar, AddressOf AceptarBusquedaProveedor
        RemoveHandler frm.Cancelar, AddressOf CancelarBusquedaProveedor
        RemoveHandler frm.Cerrar, AddressOf CerrarBusquedaProveedor
    End Sub

    ''' <summary>
    ''' The box holds a provider id, not an RFC. Blank or non-numeric text, such as a half-typed
    ''' value, returns without a message. Only a parsed negative id, such as "-5", warns. A valid id
    ''' is looked up for the current user, and the provider fields change only when at least one row
    ''' comes back. The first row is used.
    ''' </summary>
    Private Sub txtRfcProveedor_TextChanged(sender As Object, e As EventArgs) Handles txtRfcProveedor.TextChanged
        Dim valOpc As String = _utils.ObtenValorTextbox(txtRfcProveedor)
        Dim idProv As Integer = -1
        If String.IsNullOrWhiteSpace(valOpc) Then Exit Sub
        If Integer.TryParse(valOpc, idProv) = False Then Exit Sub
        If idProv < 0 Then
            MsgBox("Proveedor no válido", vbExclamation, "Error (Cotización)")
            Exit Sub
        End If

        Dim dtProv As DataTable = _ordenCompraController.CargaDetalleProveedor(Glb_Usuario, idProv)
        If dtProv.Rows.Count = 0 Then
            MsgBox("No se pudieron cargar los datos del proveedor", vbExclamation, "Error (Cotización)")
            Exit Sub
        End If

        Dim drProv As DataRow = dtProv.Rows(0)
        _idProveedor = idProv
        _rfcProveedor = drProv("rfc").ToString()
        _nombreProveedor = drProv("nombre").ToString()
        _tipoProveedor = drProv("tipo").ToString()
        txtNombreProveedor.Text = _nombreProveedor
    End Sub
#End Region

    ''' <summary>
    ''' The row number is read from the DgvArtRen cell and matched against each detail's Renglon,
    ''' not against the grid row index. Editing and deleting therefore still work when the grid is
    ''' sorted.
    ''' </summary>
    Private Sub dgvArticulos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArticulos.CellContentClick
        Dim colModificar As Integer = dgvArticulos.Columns("DgvBtnModificarArticulos").Index
        Dim colEliminar As Integer = dgvArticulos.Columns("DgvBtnEliminarArticulo").Index
        Dim renSeleccionado As Short = -1
        ' A click on the column header comes with row -1.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = colModificar Then
            renSeleccionado = Short.Parse(dgvArticulos.Rows(e.RowIndex).Cells("DgvArtRen").Value.ToString())
            Dim solDet As SolicitudDetalle = _ordenCompraController.SolicitudDetalle.FirstOrDefault(Function(sd) sd.Renglon = renSeleccionado)
            ' The row being edited is recorded before loading it, so EliminaDetalleArticulo can
            ' tell when that same row is deleted.
            _renglonEnModificacion = renSeleccionado
            CargaDetalleArticulo(solDet)
        ElseIf e.ColumnIndex = colEliminar Then
            renSeleccionado = Short.Parse(dgvArticulos.Rows(e.RowIndex).Cells("DgvArtRen").Value.ToString())
            Dim solDet As SolicitudDetalle = _ordenCompraController.SolicitudDetalle.FirstOrDefault(Function(sd) sd.Renglon = renSeleccionado)
            EliminaDetalleArticulo(solDet)
        End If
    End Sub

    ''' <summary>
    ''' With nothing selected, the quote combo yields "-01", which Short.Parse turns into -1, so the
    ''' idSolCot &lt; 1 check catches it. A non-numeric value would throw instead. Two checks run in
    ''' order before the status dialog opens: the quote must be approved, and the request's
    ''' attachments must be complete.
    ''' </summary>
    Private Sub btnMarcarSolicitudEnviadaChevron_Click(sender As Object, e As EventArgs) Handles btnMarcarSolicitudEnviadaChevron.Click
        Dim valEstCot As String = _utils.ObtenValorCombo(cbCotizacion)
        Dim idSolCot As Short = Short.Parse(valEstCot)
        If idSolCot < 1 Then
            MsgBox("No hay ninguna cotización seleccionada", vbExclamation, "Error (Marcar cotización como enviada a Ixrario)")
            Exit Sub
        End If

        Dim cotCtrlr As New CotizacionController
        If cotCtrlr.CotizacionAprobada(_idSolicitud, idSolCot) = False Then
            MsgBox("Error: Esta cotización no ha sido aprobada", vbExclamation, "Error (Marcar cotización como enviada a Ixrario)")
            Exit Sub
        End If
        If _solicitudController.SolicitudPuedeAvanzarAnexos(_idSolicitud) = False Then
            MsgBox("Error: No se han capturado los anexos para esta solicitud. No es posible avanzar", vbExclamation, "Error (Marcar cotización como enviada a Ixrario)")
            Exit Sub
        End If

        Dim parametros As New Dictionary(Of String, Object)
        parametros.Add("IdSolicitud", _idSolicitud)
        ' The previous status comes from the request cached in _ordenCompraController. Its Estado
        ' must parse as an integer or this line throws.
        parametros.Add("IdEstatusAnterior", Integer.Parse(_ordenCompraController.Solicitud.Estado))
        parametros.Add("IdEstatusNuevo", 5)
        parametros.Add("RequiereAutorizacion", False)
        parametros.Add("TextoBoton", "Enviar a revisión por Ixrario")

        parametros.Add("EstatusAnterior", "En cotización")
        parametros.Add("EstatusNuevo", "Esperando respuesta Ixrario")

        ' frmCambiaEstatus carries out the change. On success it raises ModificacionExitosa, and
        ' ModificacionEstadoExitosa reloads the quote data.
        Dim frm As New frmCambiaEstatus(parametros)
        AddHandler frm.ModificacionExitosa, AddressOf ModificacionEstadoExitosa
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Uses the same -1 check on the selected quote as the button above. The only extra
    ''' precondition is that the quote's authorization image has already been captured.
    ''' </summary>
    Private Sub btnMarcarCotizacionComoAceptada_Click(sender As Object, e As EventArgs) Handles btnMarcarCotizacionComoAceptada.Click
        Dim valEstCot As String = _utils.ObtenValorCombo(cbCotizacion)
        Dim idSolCot As Short = Short.Parse(valEstCot)
        If idSolCot < 1 Then
            MsgBox("No hay ninguna cotización seleccionada", vbExclamation, "Error (Marcar cotización como aprobada por Ixrario)")
            Exit Sub
        End If

        Dim cotCtrlr As New CotizacionController
        If cotCtrlr.CotizacionAutorizacionCapturada(_idSolicitud, idSolCot) = False Then
            MsgBox("No se ha capturado la imagen de autorización. No es posible continuar", vbExclamation, "Error (Marcar cotización como aprobada por Ixrario)")
            Exit Sub
        End If

        Dim parametros As New Dictionary(Of String, Object)
        parametros.Add("IdSolicitud", _idSolicitud)
        parametros.Add("IdEstatusAnterior", Integer.Parse(_ordenCompraController.Solicitud.Estado))
        ' The new status comes from EnumEstados rather than a literal, converted with CInt because
        ' the dialog receives plain integers.
        parametros.Add("IdEstatusNuevo", CInt(EnumEstados.AutorizadaPorIxrario))
        parametros.Add("RequiereAutorizacion", False)
        parametros.Add("TextoBoton", "Marcar como aceptada por Ixrario")

        parametros.Add("EstatusAnterior", "Esperando respuesta Ixrario")
        parametros.Add("EstatusNuevo", "Aceptada por Ixrario")

        Dim frm As New frmCambiaEstatus(parametros)
        AddHandler frm.ModificacionExitosa, AddressOf ModificacionEstadoExitosa
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Public so it can serve as the ModificacionExitosa target of both status dialogs above. It
    ''' refreshes the quote data after a change succeeds.
    ''' </summary>
    Public Sub ModificacionEstadoExitosa()
        CargaDatosCotizacion()
    End Sub

#Region "Anexos proveedor"
    ''' <summary>
    ''' "-01" is the combo's no-selection value. The combo is only checked here: the upload goes to
    ''' the request and quote folio held by _ordenCompraController, not to the id in the combo.
    ''' </summary>
    Private Sub btnSubirArchivo_Click(sender As Object, e As EventArgs) Handles btnSubirArchivo.Click
        Dim valOpc As String = _utils.ObtenValorCombo(cbCotizacion)
        If valOpc.Equals("-01") Then
            MsgBox("No hay ninguna cotización seleccionada", vbExclamation, "Error (Obten archivo cotización)")
            Exit Sub
        End If

        Dim dlg As New OpenFileDialog()
        Dim rutaArch As String

        dlg.Multiselect = False
        dlg.Filter = "Archivos PDF (*.pdf)|*.pdf;*.PDF;|Archivos Office (*.doc,*.ppt,*.xls)|*.doc;*.docx;*.pptx;*.ppt;*.csv;*.xls"
        dlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        dlg.FilterIndex = 0
        dlg.RestoreDirectory = True

        rutaArch = String.Empty
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        rutaArch = dlg.FileName
        If String.IsNullOrWhiteSpace(rutaArch) Then Exit Sub

        Dim nombreArchivo As String = String.Empty
        Dim mensaje As String = String.Empty
        Try
            ' The whole file is read into memory and sent together with its bare file name. Any
            ' read or upload exception is caught below and shown as a message.
            Dim arch() As Byte = System.IO.File.ReadAllBytes(rutaArch)
            nombreArchivo = System.IO.Path.GetFileName(rutaArch)

            Dim solicitud As Solicitud = _ordenCompraController.Solicitud
            ' On a False result, the message shown is whatever text is in mensaje after the call.
            ' On success the quote checkbox is ticked to show that a file now exists.
            If _ordenCompraController.SubeArchivoCotizacion(solicitud.IdSolicitud, _ordenCompraController.FolioSolicitudCotizacion, arch, nombreArchivo, mensaje) = True Then
                MsgBox("Archivo capturado exitosamente", MsgBoxStyle.Information, "Exito (Guarda archivo cotización)")
                cbxCotizacion.Checked = True
            Else
                MsgBox(mensaje, MsgBoxStyle.Exclamation, "Error (Guarda archivo cotización)")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Guarda archivo cotización)")
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the stored quote file for the selected quote. Unlike the upload, it uses the
    ''' combo's id together with _idSolicitud.
    ''' </summary>
    Private Sub btnConsultarArchivo_Click(sender As Object, e As EventArgs) Handles btnConsultarArchivo.Click
        Dim valOpc As String = _utils.ObtenValorCombo(cbCotizacion)
        If valOpc.Equals("-01") Then
            MsgBox("No hay ninguna cotización seleccionada", vbExclamation, "Error (Obten archivo cotización)")
            Exit Sub
        End If

        Dim idCotizacion As Integer = Integer.Parse(valOpc)
        Dim dtCot As DataTable = Nothing
        Dim nombreArch As String
        Dim arch() As Byte

        Try
            dtCot = _ordenCompraController.ObtenArchivoCotizacion(_idSolicitud, idCotizacion)
            If dtCot.Rows.Count = 0 Then
                MsgBox("No existe archivo de cotización", vbExclamation, "Error (Obten archivo cotización)")
                Exit Sub
            End If

            Dim desRow As DataRow = dtCot.Rows(0)
            ' The saved file name is read from the "motivoSeleccion" column and the content from
            ' "respuesta". If that column does not hold a byte array, the cast throws and the
            ' catch shows the error.
            nombreArch = desRow("motivoSeleccion").ToString()
            arch = desRow("respuesta")
            Dim saveDlg As New SaveFileDialog
            saveDlg.FileName = nombreArch
            saveDlg.Filter = "Archivos PDF (*.pdf)|*.pdf;*.PDF;|Archivos Office (*.doc,*.ppt,*.xls)|*.doc;*.docx;*.pptx;*.ppt;*.csv;*.xls"
            saveDlg.FilterIndex = 0
            ' The default extension comes from the stored name, so "cot.pdf" gives ".pdf".
            saveDlg.DefaultExt = System.IO.Path.GetExtension(nombreArch)

            If saveDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                System.IO.File.WriteAllBytes(saveDlg.FileName, arch)
            Else
                arch = Nothing
                dtCot = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Obten archivo cotización)")
        End Try
    End Sub

    ''' <summary>
    ''' Attachments are loaded before the folder is asked for, so a load failure ends the action
    ''' without showing any dialog.
    ''' </summary>
    Private Sub btnDescargarAnexos_Click(sender As Object, e As EventArgs) Handles btnDescargarAnexos.Click
        Dim anexosDescarga As DataTable = Nothing
        Try
            anexosDescarga = _solicitudController.AnexoDescarga(_idSolicitud, 0, False, True, True)
        Catch ex As Exception
            anexosDescarga = Nothing
            MsgBox("Error al descargar los anexos: " & ex.Message, vbExclamation, "Error (Descargar anexos)")
            Exit Sub
        End Try

        Dim rutaExpreso As String = String.Empty
        Dim dlgRuta As New FolderBrowserDialog

        dlgRuta.ShowNewFolderButton = True
        If dlgRuta.ShowDialog() = DialogResult.OK Then
            rutaExpreso = dlgRuta.SelectedPath
        Else
            rutaExpreso = String.Empty
        End If
        ' Cancelling the folder dialog leaves the path empty, which is reported as no path
        ' selected.
        If String.IsNullOrWhiteSpace(rutaExpreso) Then
            MsgBox("No se seleccionó ninguna ruta", vbExclamation, "Error (Descargar anexos)")
            Exit Sub
        End If

        Dim nomArch As String = String.Empty
        Dim binArch() As Byte = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            For Each dRow As DataRow In anexosDescarga.Rows
                ' GetFileName drops any directory part of the stored name, so each file lands
                ' directly in the chosen folder. WriteAllBytes overwrites an existing file, so two
                ' attachments with the same name leave only the later one. An empty result writes
                ' nothing but still reports success.
                nomArch = System.IO.Path.GetFileName(dRow("nombreAnexoCapturado").ToString())
                binArch = dRow("archivoCapturado")
                System.IO.File.WriteAllBytes(System.IO.Path.Combine(rutaExpreso, nomArch), binArch)
            Next
        Catch ex As Exception
            ' The cursor is reset on both the error and success paths. Files written before a
            ' failing row stay on disk.
            Cursor.Current = Cursors.Default
            MsgBox("Ha habido un error: " & ex.Message, vbExclamation, "Error (Descargar anexos)")
            Exit Sub
        End Try
        Cursor.Current = Cursors.Default
        MsgBox("Anexos descargados exitosamente", MsgBoxStyle.Information, "Éxito (Descargar anexos)")
    End Sub

#End Region

#Region "Botones proveedor"

    ''' <summary>
    ''' Public, so the action is triggered from outside this file. Because RequiereAutorizacion is
    ''' True, frmCambiaEstatus runs its authorization step. On success it calls Recargar.
    ''' </summary>
    Public Sub EnviarAutorizacion()
        Dim valOpc As String = _utils.ObtenValorCombo(cbCotizacion)
        If valOpc.Equals("-01") Then
            _utils.MuestraMensajeAdvertencia("No se ha seleccionado ninguna cotización para enviar a autorización", "Error (Enviar cotización a autorización)")
            Exit Sub
        End If

        Dim parametros As New Dictionary(Of String, Object)
        parametros.Add("IdSolicitud", _idSolicitud)
        ' The previous state is read through CargaSolicitud here, not from
        ' _ordenCompraController.Solicitud as in the Ixrario buttons.
        parametros.Add("IdEstatusAnterior", Integer.Parse(_solicitudController.CargaSolicitud(_idSolicitud).Estado))
        parametros.Add("IdEstatusNuevo", 13)
        parametros.Add("RequiereAutorizacion", True)
        parametros.Add("TextoBoton", "Enviar cotización a autorización")

        parametros.Add("EstatusAnterior", "En cotización")
        parametros.Add("EstatusNuevo", "Cotización esperando autorización")

        Dim frm As New frmCambiaEstatus(parametros)
        AddHandler frm.ModificacionExitosa, AddressOf Recargar
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Follows the same pattern as EnviarAutorizacion, reading the previous status from a fresh
    ''' CargaSolicitud. Only the new status id and the labels differ.
    ''' </summary>
    Public Sub AutorizarCotizacion()
        Dim valOpc As String = _utils.ObtenValorCombo(cbCotizacion)
        If valOpc.Equals("-01") Then
            _utils.MuestraMensajeAdvertencia("No se ha seleccionado ninguna cotización para autorizar", "Error (Autorizar cotización)")
            Exit Sub
        End If

        Dim parametros As New Dictionary(Of String, Object)
        parametros.Add("IdSolicitud", _idSolicitud)
        parametros.Add("IdEstatusAnterior", Integer.Parse(_solicitudController.CargaSolicitud(_idSolicitud).Estado))
        parametros.Add("IdEstatusNuevo", 14)
        parametros.Add("RequiereAutorizacion", True)
        parametros.Add("TextoBoton", "Autorizar cotización")

        parametros.Add("EstatusAnterior", "Esperando autorización")
        parametros.Add("EstatusNuevo", "Cotización autorizada")

        Dim frm As New frmCambiaEstatus(parametros)
        AddHandler frm.ModificacionExitosa, AddressOf Recargar
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends the combo value as text, the current user, the current year as a string and the
    ''' caller's opc unchanged to the controller. Both the success and failure messages show the
    ''' text in mensaje, and exceptions are shown separately.
    ''' </summary>
    Public Sub GenerarOrdenCompra(ByVal opc As Integer)
        Dim valOpc As String = _utils.ObtenValorCombo(cbCotizacion)
        If valOpc.Equals("-01") Then
            _utils.MuestraMensajeAdvertencia("No se ha seleccionado ninguna cotización para convertir en orden de compra", "Error (Generar orden compra)")
            Exit Sub
        End If

        Dim ordComCtrl As New OrdenCompraController
        Dim mensaje As String = String.Empty
        Try
            If ordComCtrl.ConvierteCotizacionEnOrdenCompra(valOpc, Glb_Usuario, DateTime.Now.Year.ToString(), mensaje, opc) = True Then
                MsgBox(mensaje, MsgBoxStyle.Information, "Éxito (Generar orden de compra)")
            Else
                MsgBox("Error al generar orden de compra: " & mensaje, MsgBoxStyle.Exclamation, "Error (Generar orden de compra)")
            End If
        Catch ex As Exception
            MsgBox("Error al generar orden de compra: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Generar orden de compra)")
        End Try

    End Sub

#End Region

    Private Sub Recargar()
    End Sub

    ''' <summary>
    ''' The ROI button is enabled only for a real subcategory whose detail has RequiereJustificacion
    ''' set. The no-selection value "-01" disables it without any lookup.
    ''' </summary>
    Private Sub cbSubcategoria_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbSubcategoria.SelectedValueChanged
        Dim valOpc As String = _utils.ObtenValorCombo(cbSubcategoria)
        If valOpc.Equals("-01") Then
            btnROI.Enabled = False
            Exit Sub
        End If
        Dim subCtrl As New SubcategoriaController
        Dim subDet As SubcategoriaBDP = subCtrl.CargaSubcategoriaDetalle(valOpc)
        btnROI.Enabled = subDet.RequiereJustificacion
    End Sub

    ''' <summary>
    ''' Opens the ROI template for the selected request and quote. A value other than "-01" must
    ''' parse as an integer.
    ''' </summary>
    Private Sub btnROI_Click(sender As Object, e As EventArgs) Handles btnROI.Click
        Dim valEstCot As String = _utils.ObtenValorCombo(cbCotizacion)
        If valEstCot.Equals("-01") Then
            _utils.MuestraMensajeAdvertencia("Error: No se ha seleccionado ninguna cotización", "Error (Muestra gráfico ROI)")
            Exit Sub
        End If

        Dim idSolCot As Integer = Integer.Parse(valEstCot)
        ' The window is sized from the primary screen's working area: 90% of the width and 80% of
        ' the height. For example, 1920 by 1040 gives 1728 by 832.
        Dim frm As New frmPlantillaROI(_idSolicitud, idSolCot) With {
            .Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9,
            .Height = Screen.PrimaryScreen.WorkingArea.Height * 0.8
        }
        frm.ShowDialog()
    End Sub

End Class
