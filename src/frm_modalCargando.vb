''' <summary>
''' The "processing" notice that a screen's BackgroundWorker shows while the screen exports or
''' reads a workbook, and closes when the work reports 100.
''' </summary>
Public Class frm_modalCargando

    ''' <summary>
    ''' Closes the notice once the screen shows no message box: under Mono a notice closed while a
    ''' message box is open stays on the screen for good.
    ''' </summary>
    Public Shadows Sub Close()
        AddHandler Application.Idle, AddressOf CierraSinMensajes
    End Sub

    Private Sub CierraSinMensajes(sender As Object, e As EventArgs)
        If Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm") Then Exit Sub
        RemoveHandler Application.Idle, AddressOf CierraSinMensajes
        MyBase.Close()
    End Sub

End Class
