Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Shows progress of building one PowerPoint deck from three tables passed in by the caller. For
''' each category it adds invoice table slides, then picture slides. The images are written to disk
''' first and removed again when the form closes.
''' </summary>
Public Class frmGeneracionPowerPoint
    Private _categorias As DataTable
    Private _datosOrdenesCompra As DataTable
    Private _evidenciasOrdenesCompra As DataTable
    ''' <summary>
    ''' Number of data rows per invoice table slide. It is also used as the divisor that decides how
    ''' many table slides a category gets.
    ''' </summary>
    Private _renglonesFacturas As Integer = 10
    ''' <summary>
    ''' Cursor into _datosOrdenesCompra that persists between calls to ObtenerComprasCategoria, so
    ''' each category resumes where the previous one stopped.
    ''' </summary>
    Private _indiceTablaFacturas As Integer = 0
    ''' <summary>
    ''' Cursor into _evidenciasOrdenesCompra, kept the same way for ObtenerEvidenciaCategoria.
    ''' </summary>
    Private _indiceTablaEvidencia As Integer = 0
    ''' <summary>
    ''' Stores the three tables as given. Nothing is read from them until the form is shown.
    ''' </summary>
    Public Sub New(ByRef categorias As DataTable, ByRef datosOrdenesCompra As DataTable, ByRef evidenciasOrdenesCompra As DataTable)
        InitializeComponent()
        _categorias = categorias
        _datosOrdenesCompra = datosOrdenesCompra
        _evidenciasOrdenesCompra = evidenciasOrdenesCompra
    End Sub

    ''' <summary>
    ''' Generation starts only once the form is on screen, so the progress labels exist and can be
    ''' updated as the work runs.
    ''' </summary>
    Private Sub frmGeneracionPowerPoint_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        GenerarPowerPoint()
    End Sub


    ''' <summary>
    ''' The steps run in a fixed order: write images to disk, fill the slides category by category,
    ''' ask for a save path, save, then always close PowerPoint and delete the images in Finally.
    ''' </summary>
    Private Sub GenerarPowerPoint()
        Dim rutaImagenes As String = "C:\GalteNix\BDP\"
        Dim rutaImagenesFormateada As String = "C:\GalteNix\BDP\" & "{0}"
        ' Images must be on disk before the loop, because AddPicture below loads them by path.
        GuardarImagenes(rutaImagenes, rutaImagenesFormateada, _evidenciasOrdenesCompra)

        Dim nuevaRuta As String
        Dim archivoPowerPoint As PowerPoint.Application = Nothing
        Dim archivoPowerPointPresentacion As PowerPoint.Presentation = Nothing
        Dim diapositivasPowerPoint As PowerPoint.Slides
        Dim diapositivaPowerPoint As PowerPoint.Slide
        Dim formatoDiapositiva As PowerPoint.CustomLayout
        Dim indiceDiapositiva As Integer = 1
        Dim renglonesFacturas As Integer = 1
        Dim renglonesEvidencia As Integer
        Dim rutaNombre As String = String.Empty
        Dim idCategoria As String = String.Empty
        Dim columnasTabla As List(Of String)
        Dim compraOrdenRenglon As DataRow = Nothing
        Dim facturasCategoria As List(Of DataRow)
        Dim contadorFacturasCategoria As Integer
        Dim evidenciaOrdenRenglon As DataRow
        Dim contadorEvidenciaCategoria As Integer
        Dim columnasEvidencia As Integer

        Try
            archivoPowerPoint = New PowerPoint.Application
            archivoPowerPointPresentacion = archivoPowerPoint.Presentations.Add(MsoTriState.msoTrue)
            ' This layout is used for every slide; its first shape is the title placeholder
            ' written on each slide.
            formatoDiapositiva = archivoPowerPointPresentacion.SlideMaster.CustomLayouts(PowerPoint.PpSlideLayout.ppLayoutText)
            diapositivasPowerPoint = archivoPowerPointPresentacion.Slides

            ' Categories are processed in table order. The two cursor fields assume the
            ' order-of-purchase and evidence tables list their rows grouped by category in this
            ' same order.
            For i As Integer = 0 To _categorias.Rows.Count - 1
                idCategoria = _categorias.Rows(i)("idCategoria").ToString
                lblDescripcionActividad.Text = String.Format("Añadiendo {0}", _categorias.Rows(i)("nombreCategoria").ToString)
                columnasTabla = New List(Of String)
                ' Headers come from columns 1 to 7 of the order table, matching the seven cells
                ' filled per row below; column 0 is not shown.
                For cc As Integer = 1 To 7
                    columnasTabla.Add(_datosOrdenesCompra.Columns(cc).ToString)
                Next
                Dim totalOCCategoria As Integer = Integer.Parse(_categorias.Rows(i)("totalOrdenes"))

                If totalOCCategoria = 0 Then
                    renglonesFacturas = 0
                Else
                    ' This is the last zero-based slide index for the category, meaning ceil(total
                    ' / 10) slides. Example: 25 orders gives floor(24 / 10) = 2, so slides 0, 1
                    ' and 2 hold 10, 10 and 5 rows. 10 orders gives 0, so exactly one slide. A
                    ' total of 0 still yields one slide with only headers.
                    renglonesFacturas = Math.Floor(Decimal.Divide(totalOCCategoria - 1, Decimal.Parse(_renglonesFacturas)))
                End If

                lblDescripcionActividadDetalle.Text = "Recuperando lista de órdenes de compra de la categoría"
                facturasCategoria = ObtenerComprasCategoria(idCategoria)
                contadorFacturasCategoria = 0
                ' The slide count comes from totalOrdenes, while the rows written come from
                ' facturasCategoria. If the list is shorter, later table rows stay empty.
                For facturasCorrida As Integer = 0 To renglonesFacturas
                    ' indiceDiapositiva is shared by the invoice and evidence loops of all
                    ' categories, so every new slide is appended at the end.
                    diapositivaPowerPoint = diapositivasPowerPoint.AddSlide(indiceDiapositiva, formatoDiapositiva)
                    diapositivaPowerPoint.Shapes(1).TextFrame.TextRange.Text = _categorias.Rows(i)("nombreCategoria").ToString

                    Dim shape As PowerPoint.Shape = diapositivaPowerPoint.Shapes.AddTable(_renglonesFacturas, 7, -1, -1, -1, -1)
                    Dim tabla As PowerPoint.Table = Nothing

                    tabla = shape.Table
                    ' AddTable created 10 rows; adding one gives row 1 for headers plus rows 2 to
                    ' 11 for data, hence renglones + 2 below.
                    tabla.Rows.Add()

                    For cabeceras As Integer = 0 To columnasTabla.Count - 1
                        tabla.Cell(1, cabeceras + 1).Shape.TextFrame.TextRange.Text = columnasTabla(cabeceras)
                    Next

                    For renglones As Integer = 0 To _renglonesFacturas - 1
                        ' Stops filling when the category's orders run out, leaving the remaining
                        ' rows of the last slide blank.
                        If contadorFacturasCategoria >= facturasCategoria.Count Then
                            Exit For
                        End If

                        compraOrdenRenglon = facturasCategoria(contadorFacturasCategoria)
                        lblDescripcionActividadDetalle.Text = String.Format("Escribiendo orden de compra con factura {0}", compraOrdenRenglon(1).ToString)
                        contadorFacturasCategoria = contadorFacturasCategoria + 1
                        For columnas As Integer = 1 To 7
                            tabla.Cell(renglones + 2, columnas).Shape.TextFrame.TextRange.Text = compraOrdenRenglon(columnas).ToString
                        Next
                    Next
                    indiceDiapositiva = indiceDiapositiva + 1
                    lblDescripcionActividadDetalle.Text = "Generando nueva diapositiva"

                Next

                'Evidencia
                Dim evidenciaCategoria As List(Of DataRow) = ObtenerEvidenciaCategoria(idCategoria)
                ' A category without evidence gets only its invoice slides. The evidence cursor is
                ' unchanged because nothing matched.
                If evidenciaCategoria.Count = 0 Then
                    Continue For
                End If
                ' Both branches give the last zero-based slide index for two pictures per slide,
                ' meaning ceil(n / 2) slides. Example: 4 pictures gives 4 / 2 - 1 = 1, so 2
                ' slides. 5 pictures gives floor(5 / 2) = 2, so 3 slides, the last with one
                ' picture.
                If (evidenciaCategoria.Count Mod 2 = 0) Then
                    renglonesEvidencia = evidenciaCategoria.Count / 2 - 1
                Else
                    renglonesEvidencia = Math.Floor(Decimal.Divide(evidenciaCategoria.Count, Decimal.Parse(2)))
                End If

                contadorEvidenciaCategoria = 0
                rutaNombre = String.Empty
                For evidenciaCorrida As Integer = 0 To renglonesEvidencia
                    diapositivaPowerPoint = diapositivasPowerPoint.AddSlide(indiceDiapositiva, formatoDiapositiva)
                    For columnasEvidencia = 0 To 1
                        ' Ends the last slide early when an odd count leaves only one picture.
                        If contadorEvidenciaCategoria >= evidenciaCategoria.Count Then
                            Exit For
                        End If
                        evidenciaOrdenRenglon = evidenciaCategoria(contadorEvidenciaCategoria)
                        rutaNombre = evidenciaOrdenRenglon("nombreArchivo").ToString
                        lblDescripcionActividadDetalle.Text = String.Format("Incluyendo {0} {1}", evidenciaOrdenRenglon("tipoEvidencia").ToString, rutaNombre)
                        ' Builds the same full path that GuardarImagenes used when writing the
                        ' file.
                        rutaNombre = String.Format(rutaImagenesFormateada, rutaNombre)
                        Dim izq As Single
                        Dim sup As Single = 30
                        ' Each slide starts at an even counter, so its first picture goes at x =
                        ' 600 and its second at x = 30.
                        If contadorEvidenciaCategoria Mod 2 = 0 Then
                            izq = 600
                        Else
                            izq = 30
                        End If
                        ' Width and height of -1 keep the image's own size. The picture is
                        ' embedded rather than linked, which is why the files can be deleted in
                        ' Finally after saving.
                        diapositivaPowerPoint.Shapes.AddPicture(rutaNombre, MsoTriState.msoFalse, MsoTriState.msoCTrue, izq, sup, -1, -1)
                        contadorEvidenciaCategoria = contadorEvidenciaCategoria + 1
                    Next
                    indiceDiapositiva = indiceDiapositiva + 1
                Next
            Next
            lblDescripcionActividad.Text = "Guardando archivo"
            lblDescripcionActividadDetalle.Text = "Por favor, ingrese ruta"
            nuevaRuta = ObtenerRuta()

            ' A cancelled dialog returns an empty string. Exit Sub inside Try still runs Finally,
            ' so PowerPoint is closed and the images are removed.
            If String.IsNullOrWhiteSpace(nuevaRuta) Then
                lblDescripcionActividad.Text = "Ruta no válida"
                lblDescripcionActividadDetalle.Text = "Limpiando todo"
                Exit Sub
            End If

            lblDescripcionActividadDetalle.Text = "Guardando archivo en carpeta indicada"

            archivoPowerPointPresentacion.SaveAs(nuevaRuta, PowerPoint.PpSaveAsFileType.ppSaveAsPresentation, MsoTriState.msoFalse)
            lblGeneracionPowerPoint.Text = "Archivo PowerPoint generado exitosamente"
        Catch ex As Exception
            ' Any exception while building or saving ends up here, and Finally then performs the
            ' same cleanup.
            lblGeneracionPowerPoint.Text = "Ha habido un error: " & ex.Message & " vuelva a intentarlo, o contacte a sistemas si persiste"
        Finally
            Dim archivosEliminar As String()
            lblDescripcionActividad.Text = "Estamos limpiando todo"
            lblDescripcionActividadDetalle.Text = "Cerrando presentación"
            ' Close and Quit are guarded because either object may still be Nothing if PowerPoint
            ' failed to start.
            If archivoPowerPointPresentacion IsNot Nothing Then
                archivoPowerPointPresentacion.Close()
            End If
            lblDescripcionActividadDetalle.Text = "Cerrando PowerPoint"
            If archivoPowerPoint IsNot Nothing Then
                archivoPowerPoint.Quit()
            End If
            archivoPowerPointPresentacion = Nothing
            archivoPowerPoint = Nothing
            ' Every file in the image folder is deleted, not only the ones written by this run.
            archivosEliminar = Directory.GetFiles(rutaImagenes)
            lblDescripcionActividadDetalle.Text = "Removimiendo archivos descargados"
            For Each archivoEliminar As String In archivosEliminar
                File.Delete(archivoEliminar)
            Next
            ' The form closes after every outcome, so each instance produces at most one deck.
            Me.Close()
        End Try
    End Sub

    Private Sub MarshalRelease(ByRef obj As Object)
        Do Until Marshal.ReleaseComObject(obj) <= 0
        Loop
    End Sub

    ''' <summary>
    ''' Returns the chosen file name, or an empty string when the dialog is not confirmed with OK.
    ''' </summary>
    Private Function ObtenerRuta() As String
        Dim archivo As New SaveFileDialog
        Dim ruta As String

        archivo.Filter = "Archivos PowerPoint (*.ppt, *.pptx)|*.ppt;*.pptx"
        If archivo.ShowDialog() = DialogResult.OK Then
            ruta = archivo.FileName
        Else
            ruta = String.Empty
        End If
        Return ruta
    End Function

    Private Sub GenerarPowerPoint2(ByRef dt As DataTable)
        Dim formatoDiapositiva As PowerPoint.CustomLayout = Nothing
        Try
            Dim aplicacionPowerPoint As New PowerPoint.Application
            Dim archivo As PowerPoint._Presentation = aplicacionPowerPoint.Presentations.Add(MsoTriState.msoTrue)
            formatoDiapositiva = archivo.SlideMaster.CustomLayouts(PowerPoint.PpSlideLayout.ppLayoutText)
            Dim diapositiva As PowerPoint.Slide = archivo.Slides.AddSlide(1, formatoDiapositiva)

            diapositiva.Shapes(1).TextFrame.TextRange.Text = "PruebasPPTX"
            diapositiva.Shapes.AddPicture("C:\Users\usuario_demo\Pictures\Imagen1.jpg", MsoTriState.msoCTrue, MsoTriState.msoCTrue, 1, 1, -1, -1)

            archivo.SaveAs("C:\Users\usuario_demo\Documents\presentacion1.pptx", PowerPoint.PpSaveAsFileType.ppSaveAsPresentation, MsoTriState.msoCTrue)
            archivo.Close()
            aplicacionPowerPoint.Quit()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error (Generar presentacion)")

        End Try
    End Sub

    ''' <summary>
    ''' Writes each evidence row's bytes from column "archivo" to the folder, using its
    ''' "nombreArchivo" as the file name. Rows sharing a name write the same path, so the last one
    ''' written is what both slides show.
    ''' </summary>
    Private Sub GuardarImagenes(ByRef ruta As String, ByRef rutaFormat As String, ByRef dt As DataTable)
        lblDescripcionActividad.Text = "Recuperando imágenes"
        Dim mensage As String = "Recuperando: {0}"
        Dim archivo As DataRow
        Dim nombre As String = String.Empty
        ' The parent folder is checked and created before the image folder itself.
        Dim carpetaGalteNix As String = Directory.GetParent(ruta).ToString

        lblDescripcionActividadDetalle.Text = "Verificando carpetas"
        If Not Directory.Exists(carpetaGalteNix) Then
            lblDescripcionActividadDetalle.Text = "Creando carpeta GalteNix"
            Directory.CreateDirectory(carpetaGalteNix)
        End If
        lblDescripcionActividadDetalle.Text = "Verificando carpeta BDP"
        If Not Directory.Exists(ruta) Then
            lblDescripcionActividadDetalle.Text = "Creando carpeta de evidencia de BDPs"
            Directory.CreateDirectory(ruta)
        End If

        For i As Integer = 0 To dt.Rows.Count - 1
            archivo = dt.Rows(i)
            nombre = archivo("nombreArchivo").ToString
            lblDescripcionActividadDetalle.Text = String.Format(mensage, nombre)
            File.WriteAllBytes(String.Format(rutaFormat, nombre), archivo("archivo"))
        Next
        lblDescripcionActividadDetalle.Text = "Se terminó de recuperar los archivos"
    End Sub

    ''' <summary>
    ''' Collects consecutive rows starting at the shared cursor, stopping at the first row whose
    ''' idCategoria differs. Rows of a category that appear later in the table, after another
    ''' category, are not returned for it.
    ''' </summary>
    Private Function ObtenerComprasCategoria(ByRef idCategoria As String) As List(Of DataRow)
        Dim compraOrdenRenglon As DataRow
        Dim dataRowList As New List(Of DataRow)

        ' The cursor only advances on a match, so the stopping row becomes the first row checked
        ' for the next category.
        While _indiceTablaFacturas <= _datosOrdenesCompra.Rows.Count - 1
            compraOrdenRenglon = _datosOrdenesCompra.Rows(_indiceTablaFacturas)
            If Not compraOrdenRenglon("idCategoria").ToString.Equals(idCategoria) Then
                Exit While
            End If
            dataRowList.Add(compraOrdenRenglon)
            _indiceTablaFacturas = _indiceTablaFacturas + 1
        End While
        Return dataRowList
    End Function

    ''' <summary>
    ''' Works like ObtenerComprasCategoria on the evidence table, but matches on the "categoria"
    ''' column.
    ''' </summary>
    Private Function ObtenerEvidenciaCategoria(ByRef idCategoria As String) As List(Of DataRow)
        Dim evidenciaRecuperada As DataRow
        Dim dataRowList As New List(Of DataRow)

        ' Rows are read positionally through the enumerable. The bound check keeps
        ' ElementAtOrDefault within range.
        While _indiceTablaEvidencia < _evidenciasOrdenesCompra.Rows.Count
            evidenciaRecuperada = _evidenciasOrdenesCompra.AsEnumerable().ElementAtOrDefault(_indiceTablaEvidencia)
            If Not evidenciaRecuperada("categoria").ToString.Equals(idCategoria) Then
                Exit While
            End If
            dataRowList.Add(evidenciaRecuperada)
            _indiceTablaEvidencia = _indiceTablaEvidencia + 1
        End While
        Return dataRowList
    End Function

End Class
