' Stand-in for PowerPoint's interop assembly (not PowerPoint itself, a whole host program that is
' not rebuilt): a presentation keeps each slide's title, table cells and picture files, and SaveAs
' writes them to the named file as plain text.
Imports System.IO
Imports System.Text
Imports Microsoft.Office.Core

Public Enum PpSlideLayout
    ppLayoutTitle = 1
    ppLayoutText = 2
End Enum

Public Enum PpSaveAsFileType
    ppSaveAsPresentation = 1
    ppSaveAsDefault = 11
    ppSaveAsOpenXMLPresentation = 24
End Enum

Public Class Application
    Public ReadOnly Property Presentations As New Presentations

    ''' <summary>
    ''' Does nothing in this stub, unlike PowerPoint, where Quit closes the application.
    ''' </summary>
    Public Sub Quit()
    End Sub
End Class

Public Class Presentations
    Public Function Add(Optional WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
        Return New Presentation()
    End Function
End Class

Public Class _Presentation
    Public ReadOnly Property SlideMaster As New Master
    Public ReadOnly Property Slides As New Slides

    ''' <summary>Writes the slides as text: each one's title, table rows and pictures.</summary>
    Public Sub SaveAs(FileName As String, Optional FileFormat As PpSaveAsFileType = PpSaveAsFileType.ppSaveAsDefault,
                      Optional EmbedTrueTypeFonts As MsoTriState = MsoTriState.msoTriStateMixed)
        Dim texto As New StringBuilder()
        For i As Integer = 1 To Slides.Count
            texto.AppendLine("Diapositiva " & i)
            For Each figura In Slides(i).Shapes.Todas
                If figura.Table IsNot Nothing Then
                    For Each fila In figura.Table.Celdas
                        texto.AppendLine(String.Join(" | ", fila.Select(Function(c) c.Shape.TextFrame.TextRange.Text)))
                    Next
                ElseIf figura.Imagen IsNot Nothing Then
                    texto.AppendLine("Imagen: " & figura.Imagen)
                Else
                    texto.AppendLine(figura.TextFrame.TextRange.Text)
                End If
            Next
        Next
        ' FileFormat and EmbedTrueTypeFonts are ignored, so the file is always plain text, unlike
        ' PowerPoint, which saves in the format given.
        File.WriteAllText(FileName, texto.ToString())
    End Sub

    ''' <summary>
    ''' Does nothing in this stub, unlike PowerPoint, where Close closes the presentation.
    ''' </summary>
    Public Sub Close()
    End Sub
End Class

Public Class Presentation
    Inherits _Presentation
End Class

Public Class Master
    Public ReadOnly Property CustomLayouts As New CustomLayouts
End Class

Public Class CustomLayouts
    Default Public ReadOnly Property Item(Index As Object) As CustomLayout
        Get
            Return New CustomLayout With {.Name = CType(Index, PpSlideLayout).ToString()}
        End Get
    End Property
End Class

Public Class CustomLayout
    Public Property Name As String
End Class

Public Class Slides
    Private ReadOnly _diapositivas As New List(Of Slide)

    Public ReadOnly Property Count As Integer
        Get
            Return _diapositivas.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Slide
        Get
            Return _diapositivas(CInt(Index) - 1)
        End Get
    End Property

    ''' <summary>A slide with its title placeholder, at Index (1 to Count + 1, as PowerPoint allows).</summary>
    Public Function AddSlide(Index As Integer, pCustomLayout As CustomLayout) As Slide
        If Index < 1 OrElse Index > _diapositivas.Count + 1 Then
            Throw New ArgumentOutOfRangeException("Index", String.Format("Slides.AddSlide: el índice {0} está fuera del intervalo 1 a {1}", Index, _diapositivas.Count + 1))
        End If
        Dim diapositiva As New Slide()
        diapositiva.Shapes.Todas.Add(New Shape())
        _diapositivas.Insert(Index - 1, diapositiva)
        Return diapositiva
    End Function
End Class

Public Class Slide
    Public ReadOnly Property Shapes As New Shapes
End Class

Public Class Shapes
    Friend ReadOnly Todas As New List(Of Shape)

    Default Public ReadOnly Property Item(Index As Object) As Shape
        Get
            Return Todas(CInt(Index) - 1)
        End Get
    End Property

    Public Function AddTable(NumRows As Integer, NumColumns As Integer, Optional Left As Single = -1, Optional Top As Single = -1,
                             Optional Width As Single = -1, Optional Height As Single = -1) As Shape
        ' Left, Top, Width and Height are ignored here, unlike PowerPoint, which places and sizes
        ' the table with them.
        Dim figura As New Shape With {.Table = New Table(NumRows, NumColumns)}
        Todas.Add(figura)
        Return figura
    End Function

    ''' <summary>The picture's file must exist, as in PowerPoint.</summary>
    Public Function AddPicture(FileName As String, LinkToFile As MsoTriState, SaveWithDocument As MsoTriState, Left As Single, Top As Single,
                               Optional Width As Single = -1, Optional Height As Single = -1) As Shape
        If Not File.Exists(FileName) Then Throw New FileNotFoundException("No se encontró la imagen", FileName)
        Dim figura As New Shape With {.Imagen = String.Format("{0} ({1}, {2})", Path.GetFileName(FileName), Left, Top)}
        Todas.Add(figura)
        Return figura
    End Function
End Class

Public Class Shape
    Public ReadOnly Property TextFrame As New TextFrame
    Public Property Table As Table
    Friend Property Imagen As String
End Class

Public Class TextFrame
    Public ReadOnly Property TextRange As New TextRange
End Class

Public Class TextRange
    Public Property Text As String = String.Empty
End Class

Public Class Table
    Friend ReadOnly Celdas As New List(Of List(Of Cell))
    Private ReadOnly _columnas As Integer

    Friend Sub New(filas As Integer, columnas As Integer)
        _columnas = columnas
        For i As Integer = 1 To filas
            Rows.Add()
        Next
    End Sub

    Public ReadOnly Property Rows As New Rows(Me)

    Friend Sub AnadeFila()
        Celdas.Add(Enumerable.Range(1, _columnas).Select(Function(c) New Cell()).ToList())
    End Sub

    Public Function Cell(Row As Integer, Column As Integer) As Cell
        Return Celdas(Row - 1)(Column - 1)
    End Function
End Class

Public Class Rows
    Private ReadOnly _tabla As Table

    Friend Sub New(tabla As Table)
        _tabla = tabla
    End Sub

    Public Function Add(Optional BeforeRow As Integer = -1) As Row
        ' BeforeRow is ignored and the row always goes at the end, unlike PowerPoint, which
        ' inserts it before that row.
        _tabla.AnadeFila()
        Return New Row()
    End Function
End Class

Public Class Row
End Class

Public Class Cell
    Public ReadOnly Property Shape As New Shape
End Class
