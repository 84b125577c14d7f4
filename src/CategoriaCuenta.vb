''' <summary>
''' One link row for either a category or a subcategory; the two flags decide which id and name the
''' list controls show.
''' </summary>
Public Class CategoriaCuenta

    Private _esCategoria As Boolean
    Private _esSubcategoria As Boolean
    Private _idCategoria As String
    Private _idSubcategoria As String
    Private _cuentaContable As String
    Private _esAfectable As Boolean
    Private _nombreCategoria As String
    Private _nombreSubcategoria As String
    Private _nombreCuentaContable As String

    Public Property EsCategoria As Boolean
        Get
            Return _esCategoria
        End Get
        Set(value As Boolean)
            _esCategoria = value
        End Set
    End Property

    Public Property EsSubcategoria As Boolean
        Get
            Return _esSubcategoria
        End Get
        Set(value As Boolean)
            _esSubcategoria = value
        End Set
    End Property

    Public Property IdCategoria As String
        Get
            Return _idCategoria
        End Get
        Set(value As String)
            _idCategoria = value
        End Set
    End Property

    Public Property IdSubcategoria As String
        Get
            Return _idSubcategoria
        End Get
        Set(value As String)
            _idSubcategoria = value
        End Set
    End Property

    Public Property CuentaContable As String
        Get
            Return _cuentaContable
        End Get
        Set(value As String)
            _cuentaContable = value
        End Set
    End Property

    Public Property EsAfectable As Boolean
        Get
            Return _esAfectable
        End Get
        Set(value As Boolean)
            _esAfectable = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the category id when EsCategoria is set and the subcategory id in every other case,
    ''' including when neither flag is set. If both flags are set, the category wins.
    ''' </summary>
    Public ReadOnly Property ValueMember As String
        Get
            If _esCategoria Then
                Return _idCategoria
            Else
                Return _idSubcategoria
            End If
        End Get
    End Property

    ''' <summary>
    ''' The category is checked first, so it wins when both flags are set. A subcategory shows its
    ''' parent first, e.g. "(A) B" for category A and subcategory B. With neither flag set it falls
    ''' back to the category name.
    ''' </summary>
    Public ReadOnly Property DisplayMember As String
        Get
            If _esCategoria Then
                Return _nombreCategoria
            ElseIf _esSubcategoria Then
                Return String.Format("({0}) {1}", _nombreCategoria, _nombreSubcategoria)
            End If
            Return _nombreCategoria
        End Get
    End Property

    Public Property NombreCategoria As String
        Get
            Return _nombreCategoria
        End Get
        Set(value As String)
            _nombreCategoria = value
        End Set
    End Property

    Public Property NombreSubcategoria As String
        Get
            Return _nombreSubcategoria
        End Get
        Set(value As String)
            _nombreSubcategoria = value
        End Set
    End Property

    Public Property NombreCuentaContable As String
        Get
            Return _nombreCuentaContable
        End Get
        Set(value As String)
            _nombreCuentaContable = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves the account, EsAfectable and account-name fields at Nothing or False, for entries
    ''' that are not yet linked to an account.
    ''' </summary>
    Public Sub New(ByVal esCategoria As Boolean, ByVal esSubcategoria As Boolean, ByVal idCategoria As String, ByVal idSubcategoria As String, ByVal nombreCategoria As String, ByVal nombreSubcategoria As String)
        _esCategoria = esCategoria
        _esSubcategoria = esSubcategoria
        _idCategoria = idCategoria
        _idSubcategoria = idSubcategoria
        _nombreCategoria = nombreCategoria
        _nombreSubcategoria = nombreSubcategoria
    End Sub

    ''' <summary>
    ''' Fills every field, including the linked account and its name.
    ''' </summary>
    Public Sub New(ByVal esCategoria As Boolean, ByVal esSubcategoria As Boolean, ByVal idCategoria As String, ByVal idSubcategoria As String, ByVal cuentaContable As String,
                   ByVal esAfectable As Boolean, ByVal nombreCategoria As String, ByVal nombreSubcategoria As String, ByVal nombreCuentaContable As String)
        _esCategoria = esCategoria
        _esSubcategoria = esSubcategoria
        _idCategoria = idCategoria
        _idSubcategoria = idSubcategoria
        _cuentaContable = cuentaContable
        _esAfectable = esAfectable
        _nombreCategoria = nombreCategoria
        _nombreSubcategoria = nombreSubcategoria
        _nombreCuentaContable = nombreCuentaContable
    End Sub

End Class
