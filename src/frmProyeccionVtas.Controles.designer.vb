Partial Class frmProyeccionVtas
    Inherits System.Windows.Forms.Form

    Private WithEvents BtnAgregar As Button
    Public WithEvents lblEtiqueta As Label
    Public WithEvents Label12 As Label
End Class
