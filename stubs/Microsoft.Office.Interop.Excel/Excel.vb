' Stand-in for Microsoft Excel's interop assembly (not Excel itself): only the members the program
' calls. Workbooks are real .xlsx files, read and written through ClosedXML.
Imports ClosedXML.Excel

''' <summary>Excel: its open workbooks and the cells of the active sheet.</summary>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks
    Public Property ScreenUpdating As Boolean = True

    ''' <summary>The cells of the active sheet of the last workbook opened or added.</summary>
    Public ReadOnly Property Cells As Range
        Get
            Return Workbooks.Ultimo.ActiveSheet.Cells
        End Get
    End Property

    Public Sub Quit()
        Workbooks.Cierra()
    End Sub
End Class

Public Class Workbooks
    Private ReadOnly _libros As New List(Of Workbook)

    Friend ReadOnly Property Ultimo As Workbook
        Get
            Return _libros.Last()
        End Get
    End Property

    ''' <summary>A new workbook with one sheet.</summary>
    Public Function Add(Optional Template As Object = Nothing) As Workbook
        Dim libro As New XLWorkbook()
        libro.Worksheets.Add("Hoja1")
        Return Agrega(New Workbook(libro))
    End Function

    Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Workbook
        Return Agrega(New Workbook(New XLWorkbook(Filename)))
    End Function

    Private Function Agrega(libro As Workbook) As Workbook
        _libros.Add(libro)
        Return libro
    End Function

    Friend Sub Cierra()
        For Each libro In _libros
            libro.Close()
        Next
        _libros.Clear()
    End Sub
End Class

Public Class Workbook
    Private ReadOnly _libro As XLWorkbook

    Friend Sub New(libro As XLWorkbook)
        _libro = libro
        Worksheets = New Sheets(libro)
    End Sub

    Public ReadOnly Property Worksheets As Sheets

    Public ReadOnly Property ActiveSheet As Object
        Get
            Return Worksheets.Activa
        End Get
    End Property

    Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                      Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing,
                      Optional AccessMode As Object = Nothing, Optional ConflictResolution As Object = Nothing, Optional AddToMru As Object = Nothing,
                      Optional TextCodepage As Object = Nothing, Optional TextVisualLayout As Object = Nothing, Optional Local As Object = Nothing)
        _libro.SaveAs(CStr(Filename))
    End Sub

    Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
        _libro.Dispose()
    End Sub
End Class

''' <summary>The worksheets of a workbook, by position (from 1) or name.</summary>
Public Class Sheets
    Private ReadOnly _libro As XLWorkbook
    Friend Activa As Worksheet

    Friend Sub New(libro As XLWorkbook)
        _libro = libro
        If libro.Worksheets.Count > 0 Then Activa = New Worksheet(libro.Worksheet(1))
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As Object
        Get
            Return New Worksheet(If(TypeOf Index Is String, _libro.Worksheet(CStr(Index)), _libro.Worksheet(CInt(Index))))
        End Get
    End Property

    ''' <summary>A new sheet after the one given (else before it, else at the end), which becomes the active one.</summary>
    Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing,
                        Optional Type As Object = Nothing) As Object
        Dim posicion = _libro.Worksheets.Count + 1
        If TypeOf After Is Worksheet Then
            posicion = CType(After, Worksheet).Hoja.Position + 1
        ElseIf TypeOf Before Is Worksheet Then
            posicion = CType(Before, Worksheet).Hoja.Position
        End If
        Dim nombre = "Hoja" & (_libro.Worksheets.Count + 1)
        Activa = New Worksheet(_libro.Worksheets.Add(nombre, posicion))
        Return Activa
    End Function
End Class

Public Class Worksheet
    Friend ReadOnly Hoja As IXLWorksheet

    Friend Sub New(hoja As IXLWorksheet)
        Me.Hoja = hoja
    End Sub

    Public Property Name As String
        Get
            Return Hoja.Name
        End Get
        Set(value As String)
            Hoja.Name = value
        End Set
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Hoja, Nothing)
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Hoja, Nothing)
        End Get
    End Property

    Public Sub [Select](Optional Replace As Object = Nothing)
        Hoja.Select()
    End Sub
End Class

''' <summary>The cells of a sheet, or one of them: Cells(row, column) reads a cell and sets its value.</summary>
Public Class Range
    Private ReadOnly _hoja As IXLWorksheet
    Private ReadOnly _celda As IXLCell

    Friend Sub New(hoja As IXLWorksheet, celda As IXLCell)
        _hoja = hoja
        _celda = celda
    End Sub

    Default Public Property _Default(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
        Get
            Return New Range(_hoja, _hoja.Cell(CInt(RowIndex), CInt(ColumnIndex)))
        End Get
        Set(value As Object)
            Dim celda As New Range(_hoja, _hoja.Cell(CInt(RowIndex), CInt(ColumnIndex)))
            celda.Value = value
        End Set
    End Property

    ''' <summary>
    ''' The cell's content: text, a number (Double), a date or Nothing when it is empty. As in
    ''' Excel, a text that reads as a number (with thousands separators too) is kept as that
    ''' number, and one that starts with "'" as text.
    ''' </summary>
    Public Property Value As Object
        Get
            If _celda.IsEmpty() Then Return Nothing
            Return _celda.Value
        End Get
        Set(value As Object)
            Dim numero As Double
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                _celda.Clear()
            ElseIf TypeOf value Is String AndAlso Double.TryParse(CStr(value), Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, numero) Then
                _celda.Value = numero
            Else
                _celda.Value = value
            End If
        End Set
    End Property

    Public Function AutoFit() As Object
        _hoja.Columns().AdjustToContents()
        Return True
    End Function
End Class
