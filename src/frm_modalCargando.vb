''' <summary>
''' The "processing" notice that a screen's BackgroundWorker shows while the screen exports or
''' reads a workbook, and closes when the work reports 100.
''' </summary>
''' <remarks>
''' Mono's X11 driver draws every window from one thread: shown from the worker's thread, the notice
''' opens on the UI thread, beside the dialogs the work opens, and the worker waits until it is
''' closed. A close that comes before it is shown keeps it from showing.
''' </remarks>
Public Class frm_modalCargando

    Private Shared ReadOnly _hiloUI As Threading.Thread = Threading.Thread.CurrentThread
    Private Shared ReadOnly _contextoUI As New WindowsFormsSynchronizationContext()
    Private ReadOnly _cerrado As New Threading.ManualResetEvent(True)
    Private _cerradoAntes As Boolean
    ''' <summary>The notice shown for the worker: a new one each time, closed for good, as Mono may leave on the screen a window hidden right after it is shown.</summary>
    Private _aviso As frm_modalCargando

    Public Shadows Function ShowDialog() As DialogResult
        If Threading.Thread.CurrentThread Is _hiloUI Then Return MyBase.ShowDialog()
        _cerrado.Reset()
        _contextoUI.Post(AddressOf Muestra, Nothing)
        _cerrado.WaitOne()
        Return DialogResult.OK
    End Function

    Private Sub Muestra(estado As Object)
        If _cerradoAntes Then
            _cerradoAntes = False
            _cerrado.Set()
        Else
            _aviso = New frm_modalCargando()
            _aviso.Show()
        End If
    End Sub

    Public Shadows Sub Close()
        If _aviso IsNot Nothing Then
            _aviso.Dispose()
            _aviso = Nothing
            _cerrado.Set()
        ElseIf Visible Then
            MyBase.Close()
        Else
            _cerradoAntes = True
        End If
    End Sub

End Class
