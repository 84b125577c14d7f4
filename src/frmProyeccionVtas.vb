' Form class keeping per-instance state in fields, with a loading modal created along with each
' instance.
Partial Public Class frmProyeccionVtas

    Dim mov, NomCliente As String
    Private TabPageIndex As Integer = 0
    Dim Statu As String = "0"
    Private DTableComp As New DataTable
    Private sFacturado As String
    Private CvVendedor As String = ""
    Private CvVendedorNom As String = ""


    ''' <summary>
    ''' Field initializers run before the constructor body, so this modal exists before
    ''' InitializeComponent is called.
    ''' </summary>
    Dim _modalInicio As New frm_modalCargando

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
