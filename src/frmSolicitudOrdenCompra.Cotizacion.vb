' Handles the quotation side of the purchase-request form. It builds article lines with their
' taxes and retentions, keeps the tax grid in step with the controller, recomputes the quotation
' totals, and creates or saves quotations. Article data goes from the capture text boxes through
' validation into a SolicitudDetalle held by _ordenCompraController, and the grids and totals are
' then rebound from the controller. Shared flags pick which branch each button takes:
' _estoyCreandoDetalle, _estoyConsultandoDetalle and _estoyModificandoArticulo. A modal search
' form is wired to the Impuestos* handlers for one lookup, and the chosen account then loads its
' details through txtIdImpuesto's TextChanged event.
Imports System.Text.RegularExpressions

Partial Public Class frmSolicitudOrdenCompra
    Inherits System.Windows.Forms.Form

#Region " Añade artículo a la cotización "

    ''' <summary>
    ''' Validates the article capture and builds tax and retention entries from the rows of
    ''' dgvImpuestos. It then either updates the article at _renglonEnModificacion in place or adds
    ''' a new one to the request. Finally it resets the capture and refreshes the grids and totals.
    ''' A failed check shows a message and exits before the controller is touched.
    ''' </summary>
    Private Sub btnAgregarArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarArticulo.Click
        Dim subcategoria As String = _utils.ObtenValorCombo(cbSubcategoria)

        Dim rfcBeneficiario As String = _utils.ObtenValorTextbox(txtRfcBeneficiario)
        Dim nombreBeneficiario As String = _utils.ObtenValorTextbox(txtNombreBeneficiario)
        Dim cuentaContable As String = _utils.ObtenValorTextbox(txtConcepto)
        Dim descripcionConcepto As String = _utils.ObtenValorTextbox(txtDescripcionConcepto)
        Dim cantidadString As String = _utils.ObtenValorTextbox(txtCantidad)
        Dim descripcionProducto As String = _utils.ObtenValorTextbox(txtDescripcionProducto)
        Dim importeArticuloString As String = _utils.ObtenValorTextbox(txtImporteArticulo)
        Dim aplicaImpuestos As Boolean = cbxAplicaImpuestos.Checked
        Dim aplicaRetenciones As Boolean = cbxAplicaRetenciones.Checked

        'Comprabaciones previas
        If Not String.IsNullOrWhiteSpace(rfcBeneficiario) Then
            ' Only uppercase letters and digits are accepted, 1 to 13 of them, so "abc123" fails
            ' because of its lowercase letters. A blank RFC skips this check, which makes the
            ' field optional.
            Dim patronRFC As String = "^[A-Z0-9]{1,13}$"

            If Not Regex.IsMatch(rfcBeneficiario, patronRFC) Then
                MsgBox("El RFC solo acepta letras y números, y debe ser máximo 13 caracteres", MsgBoxStyle.Exclamation, "Error (Añade artículo)")
                Exit Sub
            End If
        End If

        ' The name is required, and 300 characters is the longest length accepted.
        If String.IsNullOrWhiteSpace(nombreBeneficiario) OrElse nombreBeneficiario.Length > 300 Then
            MsgBox("El nombre del cliente es obligatorio y no debe ser mayor a 300 caracteres", MsgBoxStyle.Exclamation, "Error (Añade artículo)")
            Exit Sub
        End If

        If String.IsNullOrWhiteSpace(cuentaContable) Then
            MsgBox("El concepto ingresado no es válido", MsgBoxStyle.Exclamation, "Error (Añade artículo)")
            Exit Sub
        End If

        Dim cantidad As Decimal
        ' TryParse uses the current culture, so the decimal separator follows the machine's
        ' regional settings.
        If Not Decimal.TryParse(cantidadString, cantidad) Then
            MsgBox("El valor ingresado en el campo CANTIDAD no es válido", MsgBoxStyle.Exclamation, "Error (Añade artículo)")
            Exit Sub
        End If
        ' Values below one are rejected, so 0.5 fails while 1.5 passes here; 1.5 later becomes 2
        ' through Convert.ToInt32.
        If cantidad < 1 Then
            MsgBox("El valor ingresado en el campo CANTIDAD no es válido", MsgBoxStyle.Exclamation, "Error (Añade artículo)")
            Exit Sub
        End If

        Dim importeArticulo As Decimal
        If Not Decimal.TryParse(importeArticuloString, importeArticulo) Then
            MsgBox("El valor ingresado en el campo IMPORTE no es válido", MsgBoxStyle.Exclamation, "Error (Añade artículo)")
            Exit Sub
        End If
        ' Uses the same lower bound as the quantity, so an amount of 0.99 is rejected.
        If importeArticulo < 1 Then
            MsgBox("El valor ingresado en el campo IMPORTE no es válido", MsgBoxStyle.Exclamation, "Error (Añade artículo)")
            Exit Sub
        End If

        If String.IsNullOrWhiteSpace(descripcionProducto) OrElse descripcionProducto.Length > 400 Then
            MsgBox("El valor ingresado en el campo DESCRIPCIÓN PRODUCTO no es válido: Es obligatorio y no debe exceder de 400 caracteres", MsgBoxStyle.Exclamation, "Error (Añade artículo)")
            Exit Sub
        End If

        'Realiza el cálculo del costo neto del artículo, y los impuestos y retenciones
        Dim costoNeto As Decimal = 0.0
        Dim totalImpuestos As Decimal = 0.0
        Dim totalRetenciones As Decimal = 0.0

        Dim impuestoAC As Decimal = 0.0
        ' Holds both taxes ("A") and retentions ("R") for this article. It replaces the article's
        ' whole DetalleImpuestos further down, so earlier entries are not kept.
        Dim listaImpuestos As New List(Of SolicitudDetalleImpuesto)
        Dim contadorImpuestos As Int16 = 0
        Dim contadorRetenciones As Int16 = 0

        'Agrupa los impuestos en una lista
        If aplicaImpuestos Then
            'Esto es para los impuestos
            For Each impuesto As DataGridViewRow In Me.dgvImpuestos.Rows
                ' Every type "A" row in the grid applies to the article; there is no per-article
                ' choice. Amounts use importeArticulo alone, so with 1000 and a 16% row,
                ' totalImpuestos grows by 160 whatever the quantity is.
                If impuesto.Cells("DgvImpuestosTipo").Value.ToString().Equals("A") Then
                    impuestoAC = Decimal.Parse(impuesto.Cells("DgvImpuestosPorcentaje").Value)
                    totalImpuestos += importeArticulo * (impuestoAC / 100)

                    Dim impuestoDet As New SolicitudDetalleImpuesto()
                    impuestoDet.CtaContableImp = impuesto.Cells("DgvImpuestosId").Value.ToString()
                    impuestoDet.TipoImp = "A"
                    impuestoDet.Concepto = impuesto.Cells("DgvImpuestosDescripcion").Value.ToString()
                    impuestoDet.PctjeImp = impuestoAC
                    ' A new article gets 0 here, while an edited one gets the row number being
                    ' edited.
                    impuestoDet.Renglon = IIf(_estoyModificandoArticulo, _renglonEnModificacion, 0)
                    listaImpuestos.Add(impuestoDet)

                    contadorImpuestos += 1
                End If
            Next
        End If

        'Verifica que se hayan agregado impuestos
        If aplicaImpuestos AndAlso contadorImpuestos = 0 Then
            ' Yes cancels the whole addition. No continues with AplicaImpuestos checked but no tax
            ' entries; if the article also has no retention entries, RecalculaTotales later clears
            ' both flags.
            Dim seguir As MsgBoxResult = _
                MsgBox("Ha indicado que en este artículo aplican impuestos. Sin embargo, no existe ningún impuesto capturado. " & _
                       "¿Desea cancelar la operación para corregir esto?", MsgBoxStyle.YesNo, "Guarda modificación artículos")

            If seguir = MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        'Esto es para las retenciones
        If aplicaRetenciones Then
            ' Scans the same grid a second time, keeping type "R" rows; impuestoAC is reused for
            ' the current percentage.
            For Each retencion As DataGridViewRow In Me.dgvImpuestos.Rows
                If retencion.Cells("DgvImpuestosTipo").Value.ToString().Equals("R") Then
                    impuestoAC = Decimal.Parse(retencion.Cells("DgvImpuestosPorcentaje").Value)
                    totalRetenciones += importeArticulo * (impuestoAC / 100)

                    Dim impuestoDet As New SolicitudDetalleImpuesto()
                    impuestoDet.CtaContableImp = retencion.Cells("DgvImpuestosId").Value.ToString()
                    impuestoDet.TipoImp = "R"
                    impuestoDet.Concepto = retencion.Cells("DgvImpuestosDescripcion").Value.ToString()
                    impuestoDet.PctjeImp = impuestoAC
                    impuestoDet.Renglon = IIf(_estoyModificandoArticulo, _renglonEnModificacion, 0)
                    listaImpuestos.Add(impuestoDet)

                    contadorRetenciones += 1
                End If
            Next
        End If

        'Verifica que se hayan agregado retenciones
        If aplicaRetenciones AndAlso contadorRetenciones = 0 Then
            ' Offers the same choice for retentions: Yes cancels, No keeps the flag with no
            ' retention entries.
            Dim seguir As MsgBoxResult = _
                MsgBox("Ha indicado que en este artículo aplican retenciones. Sin embargo, no existe ninguna retención capturada. " & _
                       "¿Desea cancelar la operación para corregir esto?", MsgBoxStyle.YesNo, "Guarda modificación artículos")

            If seguir = MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        ' Worked example: an amount of 1000 with a 16% tax and a 10% retention gives 1000 + 160 -
        ' 100 = 1060.
        costoNeto = importeArticulo + totalImpuestos - totalRetenciones

        'Si es modificación de artículo
        Dim solDetalle As SolicitudDetalle
        ' The article found by its row number is changed in place, so the controller's list sees
        ' the new values without adding it again.
        If _estoyModificandoArticulo Then
            'Obtén el articulo elegido
            solDetalle = _ordenCompraController.SolicitudDetalle.FirstOrDefault(Function(x) x.Renglon = _renglonEnModificacion)
            solDetalle.RfcCliente = rfcBeneficiario
            solDetalle.DescripcionCliente = nombreBeneficiario
            solDetalle.IdSubcategoria = subcategoria
            solDetalle.CtaContableConcepto = cuentaContable
            solDetalle.Concepto = descripcionConcepto
            ' Convert.ToInt32 rounds to the nearest integer with ties to even, so 2.5 becomes 2
            ' and 3.5 becomes 4.
            solDetalle.Cantidad = Convert.ToInt32(cantidad)
            solDetalle.Costo = importeArticulo
            solDetalle.Descripcion = descripcionProducto
            solDetalle.AplicaImpuestos = aplicaImpuestos
            solDetalle.AplicaRetenciones = aplicaRetenciones
            solDetalle.Impuestos = totalImpuestos
            solDetalle.Retenciones = totalRetenciones
        Else
            solDetalle = New SolicitudDetalle()
            solDetalle.RfcCliente = rfcBeneficiario
            solDetalle.DescripcionCliente = nombreBeneficiario
            solDetalle.IdSubcategoria = subcategoria
            solDetalle.CtaContableConcepto = cuentaContable
            solDetalle.Concepto = descripcionConcepto
            solDetalle.Cantidad = Convert.ToInt32(cantidad)
            solDetalle.Costo = importeArticulo
            solDetalle.Descripcion = descripcionProducto
            solDetalle.AplicaImpuestos = aplicaImpuestos
            solDetalle.AplicaRetenciones = aplicaRetenciones
            solDetalle.Impuestos = totalImpuestos
            solDetalle.Retenciones = totalRetenciones
            ' Only new articles are added here; the edit branch relies on the object already being
            ' in the list.
            _ordenCompraController.Solicitud.AnadeDetalle(solDetalle)
        End If

        'Aplica los cambios
        solDetalle.CostoNeto = costoNeto
        ' These run for both branches, so an edited article and a new one end up with the same net
        ' cost, amounts and tax list.
        solDetalle.Impuestos = totalImpuestos
        solDetalle.Retenciones = totalRetenciones
        solDetalle.DetalleImpuestos = listaImpuestos
        ' Called after the list has been replaced, so it sees only the entries built in this call.
        solDetalle.VerificaRenglonImpuestos()

        'Limpia interfaz
        DesactivaCapturaArticulos()
        ' Runs only after the article is stored, because the captured values were already copied
        ' into locals.
        HabilitaCapturaArticulos()

        'Actualiza grid detalle
        BindGridDetalle()

        'Actualiza total cotización
        RecalculaTotales()
    End Sub

    ''' <summary>
    ''' Adds the tax or retention described in the section fields to the controller, then resets the
    ''' section and rebinds dgvImpuestos from it. txtPorcentaje is filled by
    ''' txtIdImpuesto_TextChanged when a catalog entry is found, so an empty percentage means
    ''' nothing has been looked up.
    ''' </summary>
    Private Sub btnAgregarImpuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregarImpuesto.Click
        If String.IsNullOrWhiteSpace(Me.txtPorcentaje.Text) Then
            MsgBox("No hay ningún impuesto seleccionado", MsgBoxStyle.Exclamation, "Error (Agrega impuesto)")
            Exit Sub
        End If

        ' The radio buttons decide the stored type: "A" for a tax, "R" for a retention, which are
        ' the codes the article scan filters on.
        Dim tipoImpuestoRetencion As String = IIf(rbImpuesto.Checked, "A", "R")
        Dim IdImpuestoRetencion, DescripcionImpuestoRetencion, PorcentajeImpuestoRetencion As String
        IdImpuestoRetencion = _utils.ObtenValorTextbox(Me.txtIdImpuesto)
        DescripcionImpuestoRetencion = _utils.ObtenValorTextbox(Me.txtDescripcionImpuesto)
        PorcentajeImpuestoRetencion = _utils.ObtenValorTextbox(Me.txtPorcentaje)
        Try
            ' The percentage is passed as text, and any check on it belongs to the controller. If
            ' the controller throws, its message is shown and the section is left as it was.
            _ordenCompraController.AnadeImpuesto(IdImpuestoRetencion, DescripcionImpuestoRetencion, tipoImpuestoRetencion, PorcentajeImpuestoRetencion)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Agrega impuesto)")
            Exit Sub
        End Try

        'Limpia interfaz
        DesactivaSeccionImpuestos()
        HabilitaSeccionImpuestos()

        'Pinta impuestos
        BindGridImpuestos()
    End Sub

    ''' <summary>
    ''' Removes the tax in the first selected row from the controller by its id, then resets the
    ''' section and rebinds the grid.
    ''' </summary>
    Private Sub btnEliminarImpuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarImpuesto.Click
        If dgvImpuestos.SelectedRows.Count = 0 Then
            MsgBox("No hay ningún impuesto seleccionado", MsgBoxStyle.Exclamation, "Error (Elimina impuesto)")
            Exit Sub
        End If

        ' Only the first selected row is removed, even when several rows are selected.
        Dim idImpuestoAEliminar As String = dgvImpuestos.SelectedRows(0).Cells("DgvImpuestosId").Value
        Try
            _ordenCompraController.RemueveImpuesto(idImpuestoAEliminar)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Agrega impuesto)")
            Exit Sub
        End Try

        'Limpia interfaz
        DesactivaSeccionImpuestos()
        HabilitaSeccionImpuestos()

        'Pinta impuestos
        BindGridImpuestos()
    End Sub

    ''' <summary>
    ''' Recomputes every article's taxes, retentions and net cost from its DetalleImpuestos,
    ''' overwriting the values stored when it was added. It then writes the request totals to the
    ''' summary text boxes.
    ''' </summary>
    Private Sub RecalculaTotales()
        Dim renglones As Int32 = 0
        Dim subTotal As Decimal = 0.0
        Dim totalImpuestos As Decimal = 0.0
        Dim totalRetenciones As Decimal = 0.0
        Dim totalNeto As Decimal = 0.0

        'Calcula los importes
        Dim impuestoAplicadoAImporte As Decimal = 0.0
        Dim retencionAplicadaAImporte As Decimal = 0.0
        For Each item In _ordenCompraController.SolicitudDetalle
            ' An article with no entries is reset to its plain cost, and both apply flags are
            ' cleared whatever they were when it was saved.
            If item.DetalleImpuestos.Count = 0 Then
                item.CostoNeto = item.Costo
                item.Retenciones = 0D
                item.Impuestos = 0D
                item.AplicaImpuestos = False
                item.AplicaRetenciones = False

                'Suma a los totales
                subTotal += item.Costo
                totalNeto += item.CostoNeto
            Else
                ' These are reset for each article because they are declared outside the loop and
                ' would otherwise carry over from the previous article.
                impuestoAplicadoAImporte = 0.0
                retencionAplicadaAImporte = 0.0

                For Each det In item.DetalleImpuestos
                    ' Anything that is not "A" counts as a retention. Example: a cost of 500 with
                    ' entries A 16 and R 4 gives Impuestos 80, Retenciones 20 and CostoNeto 560.
                    If det.TipoImp.Equals("A") Then
                        impuestoAplicadoAImporte += item.Costo * (det.PctjeImp / 100)
                    Else
                        retencionAplicadaAImporte += item.Costo * (det.PctjeImp / 100)
                    End If
                Next

                'Es más fácil así a que si usar la misma sintaxis anidada
                item.Retenciones = retencionAplicadaAImporte
                item.Impuestos = impuestoAplicadoAImporte
                item.CostoNeto = item.Costo + impuestoAplicadoAImporte - retencionAplicadaAImporte

                'Suma a los totales
                totalImpuestos += item.Impuestos
                totalRetenciones += item.Retenciones
                ' subTotal sums plain costs while totalNeto sums net costs, so the total always
                ' equals subtotal plus taxes minus retentions.
                subTotal += item.Costo
                totalNeto += item.CostoNeto
            End If
        Next

        'Ahora actualiza los campos
        renglones = _ordenCompraController.Solicitud.Detalle.Count
        ' The integer count becomes text through implicit conversion.
        txtRenglones.Text = renglones
        ' "N2" gives two decimals with the culture's group separator, so 1234.5 shows as 1,234.50
        ' in a culture that uses commas for grouping.
        txtSubtotal.Text = subTotal.ToString("N2")
        txtRetenciones.Text = totalRetenciones.ToString("N2")
        txtImpuestos.Text = totalImpuestos.ToString("N2")
        txtTotal.Text = totalNeto.ToString("N2")
    End Sub

#End Region

#Region " Botones de acción sobre cotización "

    ''' <summary>
    ''' Switches the form into creation mode. The quotation combo is locked, the capture and tax
    ''' sections are disabled, general data is re-enabled and the supplier fields are emptied.
    ''' _estoyCreandoDetalle then sends the save button down its creation branch.
    ''' </summary>
    Private Sub btnNuevaCotizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevaCotizacion.Click
        Me.cbCotizacion.Enabled = False
        ' The handler is detached before the selection changes, so setting "-01" does not load a
        ' quotation. The cancel button and a successful creation attach it again; keeping that
        ' pairing stops the handler from running twice per change.
        RemoveHandler Me.cbCotizacion.SelectedValueChanged, AddressOf Me.cbCotizacion_SelectedValueChanged
        Me.cbCotizacion.SelectedValue = "-01"
        Me.btnNuevaCotizacion.Enabled = False
        Me.btnCancelarCotizacion.Enabled = True
        DesactivaCapturaArticulos()
        DesactivaDatosGeneralCotizacion()
        HabilitaDatosGeneralesCotizacion()
        DesactivaSeccionImpuestos()
        Me.btnGuardarCotizacion.Enabled = True
        Me.txtRfcProveedor.Text = String.Empty
        Me.txtNombreProveedor.Text = String.Empty
        _estoyConsultandoDetalle = False
        _estoyCreandoDetalle = True
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then leaves creation mode. It re-enables the combo, re-attaches its
    ''' handler and disables the editing sections. Both mode flags are cleared, so saving takes
    ''' neither branch until a mode is set again.
    ''' </summary>
    Private Sub btnCancelarCotizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarCotizacion.Click
        Dim cancelar As MsgBoxResult = _
            MsgBox("Está a punto de cancelar la creacíon de esta cotización. No se salvarán las modificaciones que ha hecho. ¿Desea continuar?",
                   MsgBoxStyle.YesNo, "Cancelar creación cotización")

        If cancelar = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.cbCotizacion.Enabled = True
        AddHandler Me.cbCotizacion.SelectedValueChanged, AddressOf Me.cbCotizacion_SelectedValueChanged
        DesactivaDatosGeneralCotizacion()
        DesactivaCapturaArticulos()
        DesactivaSeccionImpuestos()
        _estoyConsultandoDetalle = False
        _estoyCreandoDetalle = False
        Me.btnNuevaCotizacion.Enabled = True
        Me.btnCancelarCotizacion.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves in one of two modes chosen by the flags. Creation asks the controller for a new
    ''' quotation and selects it; modification validates the exchange rate and saves the loaded
    ''' quotation. A request that is no longer in the EnCotizacion state needs an extra confirmation
    ''' first.
    ''' </summary>
    Private Sub btnGuardarCotizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarCotizacion.Click
        If _infoSolicitud.Estado <> EnumEstados.EnCotizacion Then
            Dim seguir As MsgBoxResult = _
                MsgBox(
                       "Esta solicitud ya fue marcada como aceptada por Ixrario. Si la modifica, tendrá que volver a marcarla como autorizada, y la orden de compra (si existe) será eliminada. ¿Desea continuar?",
                       MsgBoxStyle.YesNo, "Modifica cotización")

            If seguir = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        'Si estoy creando cotización
        If _estoyCreandoDetalle Then
            ' This is the creation branch. It always exits at its end, so the modification branch
            ' never runs in the same click.
            Dim crearNuevaCotizacion As MsgBoxResult = _
                MsgBox(String.Format("¿Desea crear una nueva cotización para la solicitud {0}?", _idSolicitud),
                       MsgBoxStyle.YesNo, "Crear nueva cotización")
            If crearNuevaCotizacion = MsgBoxResult.No Then
                Exit Sub
            End If

            ' Only the supplier name box is checked here, while _idProveedor and _tipoProveedor
            ' are the values sent to the controller.
            Dim nombreProveedor As String = _utils.ObtenValorTextbox(txtNombreProveedor)
            If String.IsNullOrWhiteSpace(nombreProveedor) Then
                MsgBox("Es necesario que seleccione un proveedor para continuar", MsgBoxStyle.Exclamation, "Error (Crear nueva cotización)")
                Exit Sub
            End If

            Dim seCreoLaNuevaCotizacion As Boolean = False
            Dim folioCotizacion As String = String.Empty
            Dim mensajeRespuesta As String = String.Empty
            Try
                ' folioCotizacion and mensajeRespuesta are read after the call as its outputs: the
                ' folio on success and the message on failure.
                seCreoLaNuevaCotizacion = _ordenCompraController.CreaNuevaCotizacion(_idSolicitud, NetVariables.Glb_Usuario, _idProveedor, _tipoProveedor,
                                                                                      NetVariables.Glb_Id_Empresa,
                                                                                      folioCotizacion, mensajeRespuesta)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Crear nueva cotización)")
                Exit Sub
            End Try

            If seCreoLaNuevaCotizacion Then
                MsgBox(
                    String.Format(
                        "Cotización creada con el folio: {0} para la solicitud {1}", folioCotizacion, _idSolicitud),
                        MsgBoxStyle.Information, "Creación de cotización")

                ' The combo list is reloaded before the handler is attached, and the handler is
                ' attached before SelectedValue is set. That order makes selecting the new folio
                ' trigger a load of the new quotation.
                _utils.LimpiaDesactivaCombobox(Me.cbCotizacion)
                _utils.BindCombobox(Me.cbCotizacion, _ordenCompraController.CargaListadoCotizaciones(_idSolicitud, _folioProveedor))
                Me.cbCotizacion.Enabled = True
                AddHandler Me.cbCotizacion.SelectedValueChanged, AddressOf Me.cbCotizacion_SelectedValueChanged
                Me.cbCotizacion.SelectedValue = folioCotizacion
                Me.btnCancelarCotizacion.Enabled = False
                Me.btnNuevaCotizacion.Enabled = True
            Else
                MsgBox(mensajeRespuesta, MsgBoxStyle.Exclamation, "Error (Crear nueva cotización)")
            End If
            Exit Sub
        End If

        'Si estoy modificando existente
        If _estoyConsultandoDetalle Then
            ' This is the modification branch, which saves the quotation currently loaded.
            Dim modificarCotizacion As MsgBoxResult = MsgBox("¿Desea modificar la cotización seleccionada?", MsgBoxStyle.YesNo, "Modificar cotización")
            If modificarCotizacion = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim seGuardoLaModificacion As Boolean = False
            Dim mensajeRespuesta As String = String.Empty

            'Está validando el tipo de cambio cuando no esta marcado el check de dolares y el escrito en la caja era "Nothing"
            'Por eso se agregó la validacion del Double.TryParse
            Dim tc As Decimal = Nothing
            Dim msg As String = _utils.ObtenValorTextbox(Me.txtTipoCambio)
            ' The text must parse as a number even when dollars are not checked. A zero or
            ' negative rate is rejected only when cbxDolares is checked, so "0" passes with
            ' dollars off.
            If Not Double.TryParse(msg, tc) OrElse (cbxDolares.Checked AndAlso tc <= 0) Then
                MsgBox("Error: El tipo de cambio ingresado no es correcto")
                Exit Sub
            End If

            ' The currency flag and the rate are set on the controller's request just before the
            ' save call.
            _ordenCompraController.Solicitud.FacturaEnDolares = cbxDolares.Checked
            _ordenCompraController.Solicitud.TipoCambio = CDec(Me.txtTipoCambio.Text)

            Try
                ' A False result without an exception is a refusal, and mensajeRespuesta carries
                ' the reason. On success the same variable carries the confirmation that is shown.
                seGuardoLaModificacion = _ordenCompraController.GuardaModificacionesCotizacion(_idSolicitud, NetVariables.Glb_Usuario, mensajeRespuesta)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Modificar cotización)")
                Exit Sub
            End Try

            If seGuardoLaModificacion Then
                MsgBox(mensajeRespuesta, MsgBoxStyle.Information, "Modificar cotización")

                'Recarga la cotización
                cbCotizacion_SelectedValueChanged(Nothing, Nothing)
            Else
                MsgBox(mensajeRespuesta, MsgBoxStyle.Exclamation, "Error (Modificar cotización)")
            End If
        End If
    End Sub

    Private Sub btnBuscarSucursales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarSucursales.Click
    End Sub

    ''' <summary>
    ''' Opens the search modal for taxes and routes its six events to the Impuestos* handlers below.
    ''' ShowDialog blocks until the modal closes.
    ''' </summary>
    Private Sub btnBuscarImpuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarImpuesto.Click
        Dim buscaPartidas As New frmModalBusqueda
        AddHandler buscaPartidas.ModalCargado, AddressOf ImpuestosModalCargado
        AddHandler buscaPartidas.Buscar, AddressOf ImpuestosBuscar
        AddHandler buscaPartidas.ElementoSeleccionado, AddressOf ImpuestosElementoSeleccionado
        AddHandler buscaPartidas.Aceptar, AddressOf ImpuestosAceptar
        AddHandler buscaPartidas.Cancelar, AddressOf ImpuestosCancelar
        AddHandler buscaPartidas.Cerrar, AddressOf ImpuestosCerrar
        buscaPartidas.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prepares the modal's grid for the tax catalog. It hides the suggestion box, which the search
    ''' never reads. The four columns' DataPropertyName values must match the catalog columns
    ''' cuentaCtb, concepto, tipo and valor. The selection and accept handlers read the Dgv* column
    ''' names.
    ''' </summary>
    Private Sub ImpuestosModalCargado(ByRef lblPrincipal As Label, ByRef grid As DataGridView,
                           ByRef lblSugerenciaBusqueda As Label, ByRef txtSugerenciaBusqueda As TextBox,
                           ByRef lblRegistro As Label)
        lblSugerenciaBusqueda.Visible = False
        txtSugerenciaBusqueda.Visible = False

        _utils.LimpiaGrid(grid)

        grid.Columns.Add("DgvCuentaCtb", "CuentaCtb")
        grid.Columns("DgvCuentaCtb").DataPropertyName = "cuentaCtb"
        grid.Columns.Add("DgvConcepto", "Concepto")
        grid.Columns("DgvConcepto").DataPropertyName = "concepto"
        grid.Columns.Add("DgvTipo", "Tipo")
        grid.Columns("DgvTipo").DataPropertyName = "tipo"
        grid.Columns.Add("DgvPorcentaje", "Pctje")
        grid.Columns("DgvPorcentaje").DataPropertyName = "valor"
        grid.Enabled = True

        _utils.ConfiguraGrid(grid)

        lblRegistro.Text = "Impuesto seleccionado"
    End Sub

    ''' <summary>
    ''' Loads the full catalog whatever the search text is, with the columns made read-only before
    ''' binding.
    ''' </summary>
    Private Sub ImpuestosBuscar(ByRef txtSugerenciaBusqueda As TextBox, ByRef grid As DataGridView)
        For Each col As DataGridViewColumn In grid.Columns
            col.ReadOnly = True
        Next

        grid.DataSource = _ordenCompraController.CargaCatalogoImpuestos()
        grid.Enabled = True
    End Sub

    Private Sub ImpuestosElementoSeleccionado(ByRef grid As DataGridView, ByRef lblRegistro As Label, ByRef txtRegistro As TextBox)
        If grid.SelectedRows.Count > 0 Then
            ' Shows the selected row's concept in the modal's record box; nothing happens when no
            ' row is selected.
            Dim concepto As String = grid.SelectedRows(0).Cells("DgvConcepto").Value

            txtRegistro.Text = concepto
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen entry back to this form, with the radio button following the type. Setting
    ''' txtIdImpuesto raises its TextChanged handler when the text changes, and that handler fills
    ''' the description and percentage from the catalog. A type other than "A" or "R" leaves the
    ''' radio buttons as they were.
    ''' </summary>
    Private Sub ImpuestosAceptar(ByRef grid As DataGridView)
        If grid.SelectedRows.Count > 0 Then
            Dim CuentaCtb As String = grid.SelectedRows(0).Cells("DgvCuentaCtb").Value
            Dim tipoimpuesto As String = grid.SelectedRows(0).Cells("DgvTipo").Value
            If tipoimpuesto.Equals("A") Then
                rbImpuesto.Checked = True
            ElseIf tipoimpuesto.Equals("R") Then
                rbRetencion.Checked = True
            End If
            txtIdImpuesto.Text = CuentaCtb
        Else
            MsgBox("No se seleccionó ningún impuesto/retención", MsgBoxStyle.Information, "Selecciona impuesto/retención")
        End If
    End Sub

    ''' <summary>
    ''' Closes the modal passed in as sender; the handlers are detached separately in
    ''' ImpuestosCerrar.
    ''' </summary>
    Private Sub ImpuestosCancelar(ByRef sender As Object)
        Dim formulario As Form = sender
        formulario.Close()
    End Sub

    ''' <summary>
    ''' Detaches all six handlers so the modal no longer holds references to this form.
    ''' btnBuscarImpuesto_Click attaches a fresh set to each new modal.
    ''' </summary>
    Private Sub ImpuestosCerrar(ByRef sender As Object)
        Dim formulario As frmModalBusqueda = sender
        RemoveHandler formulario.ModalCargado, AddressOf ImpuestosModalCargado
        RemoveHandler formulario.Buscar, AddressOf ImpuestosBuscar
        RemoveHandler formulario.ElementoSeleccionado, AddressOf ImpuestosElementoSeleccionado
        RemoveHandler formulario.Aceptar, AddressOf ImpuestosAceptar
        RemoveHandler formulario.Cancelar, AddressOf ImpuestosCancelar
        RemoveHandler formulario.Cerrar, AddressOf ImpuestosCerrar
    End Sub

#End Region

    ''' <summary>
    ''' Looks up the typed account in the tax catalog detail on every text change, including each
    ''' keystroke. It fills the type, description and percentage from the first row returned. An
    ''' unknown account shows a message and leaves the previous description and percentage
    ''' unchanged.
    ''' </summary>
    Private Sub txtIdImpuesto_TextChanged(sender As Object, e As EventArgs) Handles txtIdImpuesto.TextChanged
        Dim idImpuesto As String = _utils.ObtenValorTextbox(txtIdImpuesto)

        ' A blank box does no lookup at all.
        If Not String.IsNullOrWhiteSpace(idImpuesto) Then
            Dim impuestoTabla As DataTable = _ordenCompraController.CargaCatalogoImpuestosDetalle(idImpuesto)

            If impuestoTabla.Rows.Count = 0 Then
                MsgBox("No se ha encontrado ningún impuesto/retención con esas características", MsgBoxStyle.Exclamation, "Error (Carga detalle impuesto)")
                Exit Sub
            End If

            Dim impuesto As DataRow = impuestoTabla.Rows(0)
            If impuesto("tipo").ToString().Equals("A") Then
                rbImpuesto.Checked = True
            ElseIf impuesto("tipo").ToString().Equals("R") Then
                rbRetencion.Checked = True
            End If
            txtDescripcionImpuesto.Text = impuesto("concepto").ToString()
            txtPorcentaje.Text = impuesto("valor").ToString()
        End If
    End Sub
End Class
