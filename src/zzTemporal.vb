Partial Public Class frmSolicitudOrdenCompra
Inherits Form
End Class
