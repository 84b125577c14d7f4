''' <summary>
''' Answers the program's dialogs while a test drives a screen: each message box is closed (or its
''' button Boton pressed) and its caption and text kept; a "Save As" or "Open File" dialog takes the
''' file given (to save, one that does not exist yet: the question whether to replace it is not
''' answered).
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Public ReadOnly Mensajes As New List(Of String)
    Public ReadOnly Textos As New List(Of String)
    Public Property Archivo As String
    Public Property Boton As String
    Private ReadOnly _reloj As New Timer With {.Interval = 100}

    Public Sub New()
        AddHandler _reloj.Tick, AddressOf Responde
        _reloj.Start()
    End Sub

    Private Sub Responde(sender As Object, e As EventArgs)
        For Each abierta In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            If abierta.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(abierta.Text)
                Textos.Add(CStr(abierta.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(abierta)))
                If Boton Is Nothing Then
                    abierta.Close()
                Else
                    Controles(abierta).OfType(Of Button).First(Function(b) b.Text = Boton).PerformClick()
                End If
            ElseIf abierta.Text = "Save As" OrElse abierta.Text = "Open File" Then
                Controles(abierta).OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = Archivo
                Controles(abierta).OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            End If
        Next
    End Sub

    Private Shared Iterator Function Controles(padre As Control) As IEnumerable(Of Control)
        For Each hijo As Control In padre.Controls
            Yield hijo
            For Each nieto In Controles(hijo)
                Yield nieto
            Next
        Next
    End Function

    ''' <summary>A control of the screen, by name.</summary>
    Public Shared Function Busca(Of T As Control)(forma As Form, nombre As String) As T
        Return CType(forma.Controls.Find(nombre, True).Single(), T)
    End Function

    ''' <summary>The texts of a column of a grid of the screen.</summary>
    Public Shared Function Columna(forma As Form, grid As String, nombre As String) As String()
        Return Busca(Of DataGridView)(forma, grid).Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(nombre).Value)).ToArray()
    End Function

    ''' <summary>Lets the screen run its pending messages (the loading notice closes then).</summary>
    Public Shared Sub Espera()
        For i = 1 To 25
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _reloj.Dispose()
    End Sub
End Class
