''' <summary>
''' Holds the ROI lines for one line of a solicitud in memory, keyed by the id and line number given
''' to the constructor. When that line number is not zero, the constructor loads the stored lines
''' through the data-access object. AnadeItem and EliminaItem then edit the in-memory list, and
''' ActualizaJustificacion sends the whole list back as a DataTable. The _renglonROI counter is
''' shared by loading, adding and removing, and holds the number that the next added line receives.
''' </summary>
Public Class SolicitudItemROIController

    Private _idSolicitud As String
    Private _renglonSolicitud As Int16
    Private _renglonROI As Int16
    Private _items As List(Of SolicitudItemROI)
    Private _conexiones As SolicitudItemROIConexiones

    Public Sub New(ByRef idSolicitud As String, ByRef renglonSolicitud As Int16)
        _idSolicitud = idSolicitud
        _renglonSolicitud = renglonSolicitud
        ' Starts numbering at 1 so the first line added to an empty list gets Renglon 1.
        _renglonROI = 1
        _items = New List(Of SolicitudItemROI)
        _conexiones = New SolicitudItemROIConexiones

        ' A line number of zero skips the load and leaves an empty list; any other value reads the
        ' stored lines for this id and line pair.
        If renglonSolicitud <> 0 Then
            CargaItems()
        End If
    End Sub

    ''' <summary>
    ''' Uses its own id argument, not _idSolicitud, so it can be asked about any solicitud; the
    ''' result comes straight from the data-access object.
    ''' </summary>
    Public Function InfoROI(ByRef idSolicitud As String) As List(Of String)
        Return _conexiones.InfoROI(idSolicitud)
    End Function

    Private Sub CargaItems()
        Dim dtROI As DataTable = _conexiones.Get_ItemsROI(_idSolicitud, _renglonSolicitud)
        Dim rowROI As DataRow = Nothing
        Dim item As SolicitudItemROI

        _renglonROI = 1

        ' Renglon is taken from the stored renglonArticulo column, while _renglonROI only counts
        ' rows: after loading three rows it is 4, so the next AnadeItem assigns 4.
        For i As Integer = 0 To dtROI.Rows.Count - 1
            rowROI = dtROI.Rows(i)

            item = New SolicitudItemROI()
            item.Renglon = Int16.Parse(rowROI("renglonArticulo"))
            item.Articulo = rowROI("Articulo").ToString
            item.DescripcionArticulo = rowROI("Nombre").ToString
            ' Parse works on the text of the column value and throws on anything that is not
            ' numeric, which aborts the load inside the constructor.
            item.PrecioVenta = Decimal.Parse(rowROI("precioVenta"))
            item.VolumenEstimadoVenta = Decimal.Parse(rowROI("volumenEstimado"))

            _items.Add(item)
            _renglonROI += 1
        Next

    End Sub

    ''' <summary>
    ''' Builds a fresh table with one row per in-memory line, in list order, and hands it to
    ''' Write_ItemsROI; the flag and msgSalida come from that call. An empty list sends a table with
    ''' columns but no rows.
    ''' </summary>
    Public Function ActualizaJustificacion(ByRef msgSalida As String) As Boolean
        Dim dt As DataTable = ObtenDataTableJustificacion()
        Dim row As DataRow = Nothing

        For i As Integer = 0 To _items.Count - 1
            row = dt.NewRow()
            row("renglonArticulo") = _items(i).Renglon
            row("articulo") = _items(i).Articulo
            row("volumenEstimado") = _items(i).VolumenEstimadoVenta
            row("precioVenta") = _items(i).PrecioVenta
            dt.Rows.Add(row)
        Next

        Return _conexiones.Write_ItemsROI(_idSolicitud, _renglonSolicitud, dt, msgSalida)
    End Function

    ''' <summary>
    ''' These column names and types are the shape that ActualizaJustificacion fills, so renaming
    ''' one breaks the row assignments there.
    ''' </summary>
    Private Function ObtenDataTableJustificacion()
        Dim dt As New DataTable

        dt.Columns.Add("renglonArticulo", GetType(Int16))
        dt.Columns.Add("articulo", GetType(String))
        dt.Columns.Add("volumenEstimado", GetType(Decimal))
        dt.Columns.Add("precioVenta", GetType(Decimal))

        Return dt
    End Function

    ''' <summary>
    ''' All checks run before the list is touched, so a call that throws leaves _items and the
    ''' counter unchanged. Only the description is checked for blank text, and codigoArticulo is
    ''' stored as given. Price and volume must parse as decimals above zero, so "0", "-5" and "abc"
    ''' all throw.
    ''' </summary>
    Public Function AnadeItem(ByRef codigoArticulo As String, ByRef descripcionArticulo As String, ByRef precioVentaCad As String, ByRef volumenEstimadoCad As String) As Boolean

        Dim precioVenta As Decimal = Decimal.Zero
        Dim volumenEstimado As Decimal = Decimal.Zero

        If String.IsNullOrWhiteSpace(descripcionArticulo) Then
            Throw New Exception("Error: El campo artículo no es válido")
        End If

        If (Not Decimal.TryParse(precioVentaCad, precioVenta) OrElse precioVenta <= Decimal.Zero) Then
            Throw New Exception("El precio de venta no es correcto")
        End If

        If (Not Decimal.TryParse(volumenEstimadoCad, volumenEstimado) OrElse volumenEstimado <= Decimal.Zero) Then
            Throw New Exception("El volumen estimado no es correcto")
        End If

        Dim item As New SolicitudItemROI

        ' A new line takes the counter value and then advances it: with two lines and a counter of
        ' 3, the line gets Renglon 3 and the counter becomes 4.
        item.Renglon = _renglonROI
        item.Articulo = codigoArticulo
        item.DescripcionArticulo = descripcionArticulo
        item.PrecioVenta = precioVenta
        item.VolumenEstimadoVenta = volumenEstimado

        _items.Add(item)
        _renglonROI += 1

        Return True
    End Function

    ''' <summary>
    ''' Finds the first line with the given number. A number that is not found returns False and
    ''' changes nothing. After a removal the remaining lines are renumbered, so a number the caller
    ''' held earlier may now point to a different line.
    ''' </summary>
    Public Function EliminaItem(ByVal renglon As Int16) As Boolean
        Dim item As SolicitudItemROI
        Dim resultado As Boolean

        item = _items.FirstOrDefault(Function(x) x.Renglon = renglon)

        If item Is Nothing Then
            resultado = False
        Else
            _items.Remove(item)
            RecalculaRenglon()
            resultado = True
        End If

        Return resultado
    End Function

    Private Sub RecalculaRenglon()
        _renglonROI = 1

        For i As Integer = 0 To _items.Count - 1
            _items(i).Renglon = _renglonROI
            _renglonROI += 1
        Next
    End Sub

    ''' <summary>
    ''' Returns the field's own list, so adding or removing through it skips the counter and
    ''' renumbering kept by AnadeItem and EliminaItem.
    ''' </summary>
    Public ReadOnly Property Items As List(Of SolicitudItemROI)
        Get
            Return _items
        End Get
    End Property

End Class
