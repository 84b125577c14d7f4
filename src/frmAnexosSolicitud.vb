''' <summary>
''' A form that lists the attachment lines of one request in a grid and lets the user upload a
''' captured file for the selected line, download that line's sample template or captured file, or
''' delete its captured attachment. The constructor stores the request id and creates the
''' controllers. OnLoad reloads the list from SolicitudController and binds it, so the table passed
''' to the constructor is replaced before it is ever shown. Each action reads its keys from the
''' first selected grid row, calls a controller, reports the outcome with MsgBox, and after a
''' successful upload or delete reloads and rebinds the grid. File picking and save-path choice go
''' through UtilsBdp.
''' </summary>
Public Class frmAnexosSolicitud
    ''' <summary>
    ''' The grid's data source, reassigned by RecargarInfo on load and after each successful upload
    ''' or delete.
    ''' </summary>
    Private _datosAnexos As DataTable
    ''' <summary>
    ''' Request id used both to query the attachment list and to fill the placeholder in Label1's
    ''' text.
    ''' </summary>
    Private _idSolicitud As String
    Private _utils As UtilsBdp
    Private _anexosController As SubcategoriaController
    Private _solicitudController As SolicitudController
    Public Sub New(datosAnexos As DataTable, idSolicitud As String)
        InitializeComponent()
        _datosAnexos = datosAnexos
        _idSolicitud = idSolicitud
        _anexosController = New SubcategoriaController
        _solicitudController = New SolicitudController
        _utils = New UtilsBdp
    End Sub
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Me.RecargarInfo()
        ' Label1's designer text acts as a format string. Its {0} receives the request id, and
        ' text without a placeholder comes back unchanged.
        Me.Label1.Text = String.Format(Me.Label1.Text, _idSolicitud)
    End Sub
    Private Sub RecargarInfo()
        ' Always queries fresh data for the stored request id rather than reusing the current
        ' table, so the grid reflects whatever the controller last saved or deleted.
        _datosAnexos = _solicitudController.AnexoListadoArticulos(_idSolicitud)
        BindGrid()
    End Sub
    Private Sub BindGrid()
        ' With auto-generation off, only the designer's columns appear, each fed by the DataTable
        ' column named on the lines below.
        dgvListadoAnexos.AutoGenerateColumns = False
        dgvListadoAnexos.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgvListadoAnexos.MultiSelect = False
        ' Clears the old binding before the column mappings are set and the new table is attached.
        dgvListadoAnexos.DataSource = Nothing
        ' These names must match the designer column names exactly. Columns returns Nothing for an
        ' unknown name, and setting DataPropertyName on it throws.
        dgvListadoAnexos.Columns("ClmIdBdp").DataPropertyName = "idBdp"
        dgvListadoAnexos.Columns("ClmIdSubcategoria").DataPropertyName = "idSubcategoria"
        dgvListadoAnexos.Columns("ClmIdSolicitud").DataPropertyName = "idSolicitud"
        dgvListadoAnexos.Columns("ClmRenglon").DataPropertyName = "renglon"
        dgvListadoAnexos.Columns("ClmDescripcion").DataPropertyName = "descripcionRenglon"
        dgvListadoAnexos.Columns("ClmAnexoMuestra").DataPropertyName = "nombreAnexoPlantilla"
        dgvListadoAnexos.Columns("ClmAnexoCapturado").DataPropertyName = "nombreAnexoCapturado"
        dgvListadoAnexos.DataSource = _datosAnexos

    End Sub
    ''' <summary>
    ''' Upload flow: require a selected row, load the allowed-extension filter, let the user pick a
    ''' file, limit its name length, read its bytes, then save them against the row's keys through
    ''' AnexoGuardaArchivo.
    ''' </summary>
    Private Sub CapturarAnexo()
        'Obtener el nombre del archivo y el path para el archivo
        If dgvListadoAnexos.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún registro", MsgBoxStyle.Exclamation, "Error (Modificar anexos)")
            Exit Sub
        End If
        Dim extensionesAdmitidas As String = String.Empty
        Try
            ' The filter is the first cell of the second table returned by FiltrosAnexos. A
            ' missing table or row, or a failed cast, lands in the Catch and aborts the upload.
            extensionesAdmitidas = CType(_anexosController.FiltrosAnexos.Tables(1).Rows(0)(0), String)
        Catch ex As Exception
            MsgBox("Error al cargar filtros: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Modificar anexos)")
            Exit Sub
        End Try
        Dim path As String = _utils.ObtenPathArchivo(extensionesAdmitidas)
        ' A blank path means the user picked no file.
        If String.IsNullOrWhiteSpace(path) Then
            MsgBox("No se seleccionó ningún archivo", MsgBoxStyle.Exclamation, "Error (Modificar anexos)")
            Exit Sub
        End If
        ' Only the file name with its extension is measured, not the folder. A 205-character name
        ' is rejected even from a short folder.
        If IO.Path.GetFileName(path).Length > 200 Then
            MsgBox("El nombre del archivo es demasiado largo: no debe de exceder de 200 caracteres", MsgBoxStyle.Exclamation, "Error (Modificar anexo)")
            Exit Sub
        End If
        Dim archivoReadBytes As Byte() = Nothing
        Try
            ' The whole file is read into memory before the controller is called.
            archivoReadBytes = System.IO.File.ReadAllBytes(path)
        Catch ex As System.IO.FileNotFoundException
            MsgBox("Archivo no encontrado: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Modificar anexos)")
            archivoReadBytes = Nothing
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Modificar anexos)")
            archivoReadBytes = Nothing
            Exit Sub
        End Try


        Dim exito As Boolean = False
        Dim pmsg As String = String.Empty
        Dim idBdp As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdBdp").Value
        Dim idSubcategoria As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdSubcategoria").Value
        Dim idSolicitud As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdSolicitud").Value
        ' The line number must parse as a Short (-32768 to 32767). A non-numeric or out-of-range
        ' value throws here, outside any Try.
        Dim renglon As Short = Short.Parse(dgvListadoAnexos.SelectedRows(0).Cells("ClmRenglon").Value)
        Dim nombreAnexoPlantillaBdp As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmAnexoMuestra").Value
        ' For C:\docs\acta.pdf the stored name is acta.pdf and the extension is .pdf, with its
        ' leading dot.
        Dim nombreAnexoCapturado As String = IO.Path.GetFileName(path)
        Dim extensionAnexoCapturado As String = IO.Path.GetExtension(path)
        Dim msgTitulo As String = String.Empty
        Dim msgEstilo As MsgBoxStyle = MsgBoxStyle.OkOnly

        Try
            exito = _solicitudController.AnexoGuardaArchivo(idBdp, idSubcategoria, idSolicitud, renglon, nombreAnexoPlantillaBdp, nombreAnexoCapturado, extensionAnexoCapturado, archivoReadBytes, pmsg)

            msgTitulo = IIf(exito, "Éxito (Modificar anexos)", "Error (Modificar anexos")
            msgEstilo = IIf(exito, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
            ' The text shown is whatever pmsg holds after the call, on success and failure alike.
            MsgBox(pmsg, msgEstilo, msgTitulo)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Modificar anexos)")
            archivoReadBytes = Nothing
            Exit Sub
        End Try

        archivoReadBytes = Nothing

        ' Only a successful save reloads the grid, so the new captured file name appears in its
        ' row.
        If (exito) Then
            RecargarInfo()
            BindGrid()
        End If
    End Sub
    ''' <summary>
    ''' Downloads the selected line's sample template. It differs from DescargarAnexo in the
    ''' AnexoDescarga flag pattern (True, False, False), the columns it reads and the starting
    ''' folder.
    ''' </summary>
    Private Sub DescargarMuestra()
        If dgvListadoAnexos.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún registro", MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End If

        Dim idBdp As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdBdp").Value
        Dim idSubcategoria As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdSubcategoria").Value
        Dim idSolicitud As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdSolicitud").Value
        Dim renglon As Short = Short.Parse(dgvListadoAnexos.SelectedRows(0).Cells("ClmRenglon").Value)
        Dim nombreAnexoPlantillaBdp As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmAnexoMuestra").Value

        Dim datosAnexo As DataTable = Nothing
        Try
            ' Only the request id and line number identify the attachment for the controller.
            datosAnexo = _solicitudController.AnexoDescarga(idSolicitud, renglon, True, False, False)
        Catch ex As Exception
            datosAnexo = Nothing
            MsgBox("No se pudo descargar el archivo: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End Try

        Dim fileWriteFullName As String = String.Empty
        ' Without the line or its subcategory's template there is nothing to download.
        If datosAnexo.Rows.Count = 0 OrElse IsDBNull(datosAnexo.Rows(0)("archivoAnexoPlantilla")) Then
            MsgBox("Error: La subcategoría no tiene anexo de muestra, No es posible descargar", MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End If
        ' The stored template name becomes the file name suggested in the save dialog.
        Dim fileWriteName As String = datosAnexo.Rows(0)("nombreAnexoPlantilla").ToString
        Dim fileWriteBytes As Byte() = datosAnexo.Rows(0)("archivoAnexoPlantilla")

        Dim carpetaInicio As String = String.Empty
        Try
            ' The save dialog's starting folder comes from the same first cell of the second
            ' FiltrosAnexos table that CapturarAnexo uses as its extension filter.
            carpetaInicio = CType(_anexosController.FiltrosAnexos.Tables(1).Rows(0)(0), String)
        Catch ex As Exception
            MsgBox("Error al cargar filtros: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Modificar anexos)")
            Exit Sub
        End Try

        fileWriteFullName = _utils.ObtenPathParaGuardar(fileWriteName, carpetaInicio)
        ' A blank result means the user chose no save location.
        If String.IsNullOrWhiteSpace(fileWriteFullName) Then
            MsgBox("No se seleccionó ninguna ruta para guardar el archivo", MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End If

        Try
            ' An existing file at the chosen path is overwritten.
            IO.File.WriteAllBytes(fileWriteFullName, fileWriteBytes)
        Catch ex As Exception
            MsgBox("No se pudo descargar el archivo: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End Try

        'CONFIRMACION
        MsgBox("Archivo descargado exitosamente", MsgBoxStyle.Information, "Éxito (Descargar anexos)")

    End Sub
    ''' <summary>
    ''' Downloads the captured file for the selected line, requesting it with the flag pattern
    ''' False, True, False and reading the captured-file columns.
    ''' </summary>
    Private Sub DescargarAnexo()
        If dgvListadoAnexos.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún registro", MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End If

        Dim idBdp As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdBdp").Value
        Dim idSubcategoria As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdSubcategoria").Value
        Dim idSolicitud As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdSolicitud").Value
        Dim renglon As Short = Short.Parse(dgvListadoAnexos.SelectedRows(0).Cells("ClmRenglon").Value)
        Dim nombreAnexoPlantillaBdp As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmAnexoMuestra").Value

        Dim datosAnexo As DataTable = Nothing
        Try
            datosAnexo = _solicitudController.AnexoDescarga(idSolicitud, renglon, False, True, False)
        Catch ex As Exception
            datosAnexo = Nothing
            MsgBox("No se pudo descargar el archivo: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End Try

        Dim fileWriteFullName As String = String.Empty
        Dim fileWriteName As String = datosAnexo.Rows(0)("nombreAnexoCapturado").ToString
        ' DBNull in archivoCapturado means nothing has been captured yet for this line.
        If IsDBNull(datosAnexo.Rows(0)("archivoCapturado")) Then
            MsgBox("Error: No se capturó ningún anexo, No es posible descargar", MsgBoxStyle.Exclamation, "Error (Descargar anexo)")
            Exit Sub
        End If
        Dim fileWriteBytes As Byte() = datosAnexo.Rows(0)("archivoCapturado")

        ' No starting folder is supplied here, unlike the template download.
        Dim carpetaInicio As String = String.Empty
        fileWriteFullName = _utils.ObtenPathParaGuardar(fileWriteName, carpetaInicio)
        If String.IsNullOrWhiteSpace(fileWriteFullName) Then
            MsgBox("No se seleccionó ninguna ruta para guardar el archivo", MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End If

        Try
            IO.File.WriteAllBytes(fileWriteFullName, fileWriteBytes)
        Catch ex As Exception
            MsgBox("No se pudo descargar el archivo: " & ex.Message, MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End Try

        'CONFIRMACION
        MsgBox("Archivo descargado exitosamente", MsgBoxStyle.Information, "Éxito (Descargar anexos)")
    End Sub
    ''' <summary>
    ''' Deletes by request id and line number alone, with no confirmation prompt before calling the
    ''' controller.
    ''' </summary>
    Private Sub EliminarAnexo()
        If dgvListadoAnexos.SelectedRows.Count = 0 Then
            MsgBox("No se ha seleccionado ningún registro", MsgBoxStyle.Exclamation, "Error (Descargar anexos)")
            Exit Sub
        End If

        Dim idSolicitud As String = dgvListadoAnexos.SelectedRows(0).Cells("ClmIdSolicitud").Value
        Dim renglon As Short = Short.Parse(dgvListadoAnexos.SelectedRows(0).Cells("ClmRenglon").Value)

        'ELIMINAR REGISTRO
        Dim exito As Boolean = False
        Dim pmsg As String = String.Empty
        Dim msgTitulo As String = String.Empty
        Dim msgEstilo As MsgBoxStyle = MsgBoxStyle.OkOnly
        Try
            ' The controller's message in pmsg is shown whether or not the delete succeeded.
            exito = _solicitudController.AnexoElimina(idSolicitud, renglon, pmsg)
            msgTitulo = IIf(exito, "Éxito (Eliminar anexo)", "Error (Eliminar anexo)")
            msgEstilo = IIf(exito, MsgBoxStyle.Information, MsgBoxStyle.Exclamation)
            MsgBox(pmsg, msgEstilo, msgTitulo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Eliminar anexo)")
            Exit Sub
        End Try

        ' Reloading only after success keeps the grid as it was when the delete fails.
        If (exito) Then
            RecargarInfo()
            BindGrid()
        End If
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnDescargarMuestra_Click(sender As Object, e As EventArgs) Handles btnDescargarMuestra.Click
        DescargarMuestra()
    End Sub

    ''' <summary>
    ''' The button handlers only delegate. Each action performs its own selection check and error
    ''' reporting.
    ''' </summary>
    Private Sub btnSubirAneo_Click(sender As Object, e As EventArgs) Handles btnSubirAneo.Click
        CapturarAnexo()
    End Sub

    Private Sub btnDescargarAnexo_Click(sender As Object, e As EventArgs) Handles btnDescargarAnexo.Click
        DescargarAnexo()
    End Sub

    Private Sub btnEliminarAnexo_Click(sender As Object, e As EventArgs) Handles btnEliminarAnexo.Click
        EliminarAnexo()
    End Sub
End Class
