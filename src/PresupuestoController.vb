''' <summary>
''' The budget of a BDP: its totals, and per region the list of the region, its categories and
''' subcategories, which the lookups and the save use.
''' </summary>
Public Class PresupuestoController
    Private _conexiones As New PresupuestoConexiones
    ''' <summary>
    ''' Set by the constructor and again by InicializaDatosGlobales and GetPresupuesto, so
    ''' GuardaMonto writes against whichever BDP was given last.
    ''' </summary>
    Private _idBdp As String
    ''' <summary>
    ''' Holds only the rows of the last GetPresupuesto call; the Obten lookups search it, so they
    ''' find Nothing before the first load.
    ''' </summary>
    Private _lista As New List(Of Presupuesto)

    ''' <summary>
    ''' Totals of the whole BDP, filled by InicializaDatosGlobales; GuardaMonto does not refresh
    ''' them, so they keep the values of the last load.
    ''' </summary>
    Public Property MontoTotalBdp As Decimal
    Public Property MontoDisponibleBdp As Decimal
    Public Property MontoAsignadoBdp As Decimal
    Public Property MontoCongeladoBdp As Decimal

    Public Sub New(ByVal idBdp As String)
        _idBdp = idBdp
    End Sub

    Public Function GetRegiones() As DataTable
        ' Takes the user from the global Glb_Usuario, while the other loads receive it as a
        ' parameter.
        Return _conexiones.Get_Regiones(_idBdp, Glb_Usuario)
    End Function

    Public Sub InicializaDatosGlobales(ByVal idBdp As String, ByVal usuario As String)
        _idBdp = idBdp
        ' Rows(0) needs at least one row back, otherwise an exception is raised; the columns go
        ' into Decimal properties by implicit conversion.
        Dim dtr = _conexiones.Get_DatosGlobales(idBdp, usuario).Rows(0)
        MontoTotalBdp = dtr("montoTotal")
        MontoDisponibleBdp = dtr("montoDisponible")
        MontoAsignadoBdp = dtr("montoAsignado")
        MontoCongeladoBdp = dtr("montoCongelado")
    End Sub

    ''' <summary>One EsRegion item for the region itself, then its categories and subcategories.</summary>
    Public Function GetPresupuesto(ByVal idBdp As String, ByVal idRegion As String, ByVal usuario As String) As List(Of Presupuesto)
        _idBdp = idBdp
        ' A new list replaces the old one instead of clearing it, so a list returned by an earlier
        ' call keeps its items.
        _lista = New List(Of Presupuesto)
        For Each dtr As DataRow In _conexiones.Get_PresupuestoRegion(idBdp, idRegion, usuario).Rows
            _lista.Add(New Presupuesto With {
                .Region = dtr("region").ToString, .NombreRegion = dtr("nombreRegion").ToString,
                .Categoria = dtr("categoria").ToString, .NombreCategoria = dtr("nombreCategoria").ToString,
                .Subcategoria = dtr("subcategoria").ToString, .NombreSubcategoria = dtr("nombreSubcategoria").ToString,
                .Monto = dtr("monto"), .MontoDisponible = dtr("montoDisponible"), .MontoCongelado = dtr("montoCongelado"),
                .MontoAsignadoHijos = dtr("montoAsignadoHijos"),
                .EsRegion = CBool(dtr("esRegion")), .EsCategoria = CBool(dtr("esCategoria")), .EsSubcategoria = CBool(dtr("esSubcategoria"))})
        Next
        Return _lista
    End Function

    Public Function ObtenRegion(ByVal idRegion As String) As Presupuesto
        ' FirstOrDefault gives Nothing when nothing matches; the EsRegion test keeps a category or
        ' subcategory row of the same region from matching.
        Return _lista.FirstOrDefault(Function(p) p.EsRegion AndAlso p.Region = idRegion)
    End Function

    Public Function ObtenCategoria(ByVal idRegion As String, ByVal idCategoria As String) As Presupuesto
        Return _lista.FirstOrDefault(Function(p) p.EsCategoria AndAlso p.Region = idRegion AndAlso p.Categoria = idCategoria)
    End Function

    Public Function ObtenSubcategoria(ByVal idRegion As String, ByVal idCategoria As String, ByVal idSubcategoria As String) As Presupuesto
        Return _lista.FirstOrDefault(Function(p) p.EsSubcategoria AndAlso p.Region = idRegion AndAlso p.Categoria = idCategoria AndAlso p.Subcategoria = idSubcategoria)
    End Function

    ''' <summary>Sets the amount of the item; a refused change raises the procedure's message.</summary>
    Public Function GuardaMonto(ByVal item As Presupuesto, ByVal monto As Decimal, ByVal usuario As String) As Boolean
        ' msg starts empty and is filled by the write; a False result becomes an exception
        ' carrying that message, so the method either returns True or throws.
        Dim msg As String = String.Empty
        If Not _conexiones.Write_Presupuesto(_idBdp, item.Region, item.Categoria, item.Subcategoria, monto, usuario, msg) Then
            Throw New Exception(msg)
        End If
        Return True
    End Function

End Class
