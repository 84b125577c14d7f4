' Lets the user view, attach and delete evidence files for one purchase order. On load the
' controller returns a three-table DataSet: combo items, the evidence rows for the grid, and one
' row of user flags and dialog filter settings. The combo value decides which controls are active.
' Examinar stores the picked path, and Guardar reads that file and sends its bytes with the chosen
' type. After a successful save or delete, the grid is rebound from a fresh listing.
Imports System.IO

Public Class frmEvidenciaCompra
    Private _ordenCompra As OrdenCompraController
    Private _idOrdenCompra As String
    Private _utils As UtilsBdp
    Private _esUsuarioNormal As Boolean
    Private _esContabilidad As Boolean
    Private _esCotizadorDirector As Boolean
    ''' <summary>
    ''' Full path chosen in the file dialog. It is empty when nothing is picked, which Guardar
    ''' rejects, and it is cleared when the dialog is cancelled or the combo returns to "-01".
    ''' </summary>
    Private _nombreArchivo As String
    ''' <summary>
    ''' OpenFileDialog filter string from the parameters row, used for every type except FACTURAXML.
    ''' </summary>
    Private _filtro As String
    Private _extensionesValidas As String

    Public Sub New(idOrdenCompra As String)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _idOrdenCompra = idOrdenCompra
        _ordenCompra = New OrdenCompraController
        _utils = New UtilsBdp
        _nombreArchivo = String.Empty
    End Sub

    ''' <summary>
    ''' Configuration runs after the base load, so the controls built by InitializeComponent already
    ''' exist.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        ConfiguraForma()
    End Sub

    Private Sub ConfiguraForma()
        Dim ds As DataSet
        Dim dtComboBox As DataTable
        Dim dtArticulos As DataTable
        Dim drParametros As DataRow

        ' Table 0 feeds the combo, table 1 the grid and table 2 the flags; Rows(0) throws if the
        ' parameters table is empty.
        ds = _ordenCompra.EvidenciaLista(_idOrdenCompra, Glb_Usuario)
        dtComboBox = ds.Tables(0)
        _utils.BindCombobox(cbArticulo, dtComboBox)

        dtArticulos = ds.Tables(1)
        drParametros = ds.Tables(2).Rows(0)
        ' The column values are converted implicitly to Boolean, so a null value in any flag
        ' column fails the conversion and stops the load.
        _esUsuarioNormal = drParametros("usuarioNormal")
        _esContabilidad = drParametros("contabilidad")
        _esCotizadorDirector = drParametros("supervisorDirector")
        _filtro = drParametros("filtro").ToString
        _extensionesValidas = drParametros("extensionesValidas").ToString

        ' Normal users never see the invoice number column, in addition to the invoice fields.
        If (_esUsuarioNormal = True) Then
            lblNoFactura.Visible = False
            txtNoFactura.Visible = False
            dgvArticulos.Columns("DgvNoFactura").Visible = False
            lblFechaFactura.Visible = False
            dtFechaFactura.Visible = False
        End If

        BindGrid(dtArticulos)
        ' Calls the handler directly so the buttons and invoice fields match the combo's initial
        ' value before the user changes it.
        cbArticulo_SelectedValueChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Maps the designer columns to the table's field names before binding; used on load and after
    ''' every save or delete.
    ''' </summary>
    Private Sub BindGrid(ByRef dt As DataTable)
        dgvArticulos.MultiSelect = False
        dgvArticulos.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvArticulos.Columns("DgvFolio").DataPropertyName = "folio"
        dgvArticulos.Columns("DgvTipoEvidencia").DataPropertyName = "tipoEvidencia"
        dgvArticulos.Columns("DgvDescripcion").DataPropertyName = "descripcion"
        dgvArticulos.Columns("DgvNoFactura").DataPropertyName = "noFactura"
        dgvArticulos.Columns("DgvCantidad").DataPropertyName = "cantidad"
        dgvArticulos.Columns("DgvArchivo").DataPropertyName = "nombreArchivo"
        dgvArticulos.DataSource = dt
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        If dgvArticulos.Rows.Count = 0 OrElse dgvArticulos.SelectedRows.Count = 0 Then
            MsgBox("No hay ningún archivo seleccionado para consultar", vbExclamation + vbOKOnly, "Error (Consulta archivo)")
            Return
        End If

        ' The folio cell is parsed as Short, so values above 32767 or non-numeric text throw here,
        ' before the Try.
        Dim folio As Short = Short.Parse(dgvArticulos.SelectedRows(0).Cells("DgvFolio").Value)
        Dim imagen As Image = Nothing

        Try
            ' The controller's bytes become an Image; Zoom keeps the aspect ratio inside the
            ' picture box, and any load or conversion error becomes a message box.
            imagen = Conexiones.ByteArrayToImage(_ordenCompra.EvidenciaCargaArchivo(folio))
            imgContainer.SizeMode = PictureBoxSizeMode.Zoom
            imgContainer.Image = imagen
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, "Error (Carga archivo)")
        End Try
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim valor As String
        Dim tipoEvidencia As Short
        Dim nombreArchivo As String
        Dim nombreArchivoNormalizado As String
        Dim anio As String
        Dim numFactura As String

        ' The combo value picks the type: "-01" means nothing chosen, and FACTURA and FACTURAXML
        ' are handled specially. Any other value is "name;type", so "X;3" gives a normalized name
        ' of "X" and tipoEvidencia 3. A value without ";" throws outside the Try.
        valor = _utils.ObtenValorCombo(cbArticulo)
        nombreArchivo = String.Empty
        nombreArchivoNormalizado = String.Empty
        ' The year sent is the current year, not the invoice date's year.
        anio = DateTime.Now.Year.ToString
        numFactura = _utils.ObtenValorTextbox(txtNoFactura)

        Dim archivo As Byte() = Nothing
        ' The picker value is read even when the picker is hidden, so every save sends a date.
        Dim fechaFactura As Date = dtFechaFactura.Value.Date
        Dim alerta As String

        If valor.Equals("-01") Then
            MsgBox("Es necesario que indique el tipo de archivo a guardar", vbExclamation + vbOKOnly, "Error (Guarda archivo)")
            Return
        ElseIf valor.ToString = "FACTURA" Then
            tipoEvidencia = 0
            nombreArchivoNormalizado = "FACTURA"

            ' Only FACTURA requires an invoice number; FACTURAXML sends whatever the textbox
            ' holds.
            If String.IsNullOrWhiteSpace(numFactura) Then
                MsgBox("Es necesario que indique el número de factura", vbExclamation + vbOKOnly, "Error (Guarda archivo)")
                Return
            End If
        ElseIf valor.ToString = "FACTURAXML" Then
            nombreArchivoNormalizado = "XML"
            tipoEvidencia = 0
        Else
            Dim arrCampos As String() = valor.Split(";")

            nombreArchivoNormalizado = arrCampos(0)
            tipoEvidencia = Short.Parse(arrCampos(1))
        End If

        ' The type is validated before the file, so a missing type is reported first.
        If String.IsNullOrWhiteSpace(_nombreArchivo) Then
            MsgBox("No se ha seleccionado ningún archivo", vbExclamation + vbOKOnly, "Error (Guarda archivo)")
            Return
        End If

        Try
            ' The whole file is loaded into memory before the controller call; a missing file gets
            ' its own message, and any other read error returns with the exception text.
            archivo = File.ReadAllBytes(_nombreArchivo)
        Catch fileEx As FileNotFoundException
            MsgBox("No se pudo localizar el archivo", vbExclamation + vbOKOnly, "Error (Guarda archivo)")
            Return
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, "Error (Guarda archivo)")
            Return
        End Try

        alerta = String.Empty

        Try
            nombreArchivo = Path.GetFileName(_nombreArchivo)

            ' Only the file name without its folder is sent as nombreArchivo; when the call
            ' returns False, the text in alerta is shown instead.
            If _ordenCompra.EvidenciaGuarda(_idOrdenCompra, tipoEvidencia, nombreArchivoNormalizado, nombreArchivo, archivo, Glb_Usuario, anio, numFactura, fechaFactura, alerta) Then
                MsgBox("Archivo guardado exitosamente", vbInformation + vbOKOnly, "Éxito (Guarda archivo)")

                'Repoblar el datagrid
                Dim ds As DataSet

                ' Only the grid table is rebound; the combo and flags keep their loaded values,
                ' and _nombreArchivo stays set for another save.
                ds = _ordenCompra.EvidenciaLista(_idOrdenCompra, Glb_Usuario)
                BindGrid(ds.Tables(1))
            Else
                MsgBox(alerta, vbExclamation + vbOKOnly, "Error (Guarda archivo)")
                Return
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, "Error (Guarda archivo)")
            Return
        End Try
    End Sub

    Private Sub cbArticulo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbArticulo.SelectedValueChanged
        Dim valor As String

        ' Every invoice control is first hidden and disabled, and then re-shown only for FACTURA,
        ' so switching to another type always hides them.
        txtNoFactura.Visible = False
        txtNoFactura.Enabled = False
        dtFechaFactura.Enabled = False
        lblNoFactura.Visible = False
        dtFechaFactura.Visible = False
        lblFechaFactura.Visible = False

        valor = _utils.ObtenValorCombo(cbArticulo)

        ' The "-01" placeholder disables both buttons and drops any picked path, so nothing can be
        ' saved without a type.
        If valor.Equals("-01") Then
            btnGuardar.Enabled = False
            btnExaminar.Enabled = False
            lblArticuloSeleccionado.Text = "No se puede seleccionar ningún archivo"
            _nombreArchivo = String.Empty
            txtNoFactura.Enabled = False
            dtFechaFactura.Enabled = False
            Return
        Else
            btnGuardar.Enabled = True
            btnExaminar.Enabled = True
            lblArticuloSeleccionado.Text = "Archivo seleccionado:"
        End If

        valor = _utils.ObtenValorCombo(cbArticulo)

        If valor.ToString = "FACTURA" Then
            txtNoFactura.Visible = True
            txtNoFactura.Enabled = True
            dtFechaFactura.Enabled = True
            dtFechaFactura.Visible = True
            lblNoFactura.Visible = True
            lblFechaFactura.Visible = True
        End If
    End Sub

    Private Sub btnExaminar_Click(sender As Object, e As EventArgs) Handles btnExaminar.Click
        Dim valor As String

        valor = _utils.ObtenValorCombo(cbArticulo)

        If valor.Equals("-01") Then
            MsgBox("No es posible seleccionar ningún archivo", vbExclamation + vbOKOnly, "Error (Guarda archivo)")
            Return
        End If

        Dim ofdArchivo As OpenFileDialog

        ofdArchivo = New OpenFileDialog
        ofdArchivo.Title = "Cargar archivo"
        ofdArchivo.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)

        valor = _utils.ObtenValorCombo(cbArticulo)

        ' The XML type limits the dialog to .xml files; every other type uses the server-supplied
        ' filter.
        If valor.ToString <> "FACTURAXML" Then
            ofdArchivo.Filter = _filtro
        Else
            ofdArchivo.Filter = "Archivos de XML (*.xml)|*.xml;"
        End If

        ofdArchivo.Multiselect = False
        ofdArchivo.FilterIndex = 0
        ofdArchivo.RestoreDirectory = True

        If ofdArchivo.ShowDialog() = DialogResult.OK Then
            ' Cancelling clears the path so an earlier pick is not saved by mistake.
            _nombreArchivo = ofdArchivo.FileName
            lblArticuloSeleccionado.Text = "Archivo seleccionado: " & _nombreArchivo
        Else
            _nombreArchivo = String.Empty
            lblArticuloSeleccionado.Text = "No se seleccionó ningún archivo"
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Unlike Consultar, only the selection is checked; the grid being empty also means no
        ' selected row.
        If dgvArticulos.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún archivo para eliminar", vbExclamation + vbOKOnly, "Error (Elimina archivo)")
            Return
        End If

        Dim folio As Short
        Dim alerta As String

        folio = Short.Parse(dgvArticulos.SelectedRows(0).Cells("DgvFolio").Value)
        alerta = String.Empty

        Try
            ' The delete is keyed by folio alone, and alerta supplies the message when it returns
            ' False.
            If _ordenCompra.EvidenciaElimina(folio, alerta) Then
                MsgBox("Archivo eliminado exitosamente", vbInformation + vbOKOnly, "Éxito (Elimina archivo)")
                'Repoblar el datagrid
                Dim ds As DataSet

                ' The grid is refreshed from the server so the deleted row disappears.
                ds = _ordenCompra.EvidenciaLista(_idOrdenCompra, Glb_Usuario)
                BindGrid(ds.Tables(1))
            Else
                MsgBox(alerta, vbExclamation + vbOKOnly, "Error (Elimina archivo)")
                Return
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, "Error (Elimina archivo)")
            Return
        End Try
    End Sub
End Class
