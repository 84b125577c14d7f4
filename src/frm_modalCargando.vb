''' <summary>
''' The "processing" notice that a screen's BackgroundWorker shows while the screen exports or
''' reads a workbook, and closes when the work reports 100.
''' </summary>
Public Class frm_modalCargando

End Class
