''' <summary>
''' Exercises TipoCambioController through xUnit facts, each working on its own idBdp from
''' DatosPrueba.NuevoBdp(2026) so rows from other tests don't affect the counts. The controller
''' reports each failure through the msg argument, which the asserts show when a call fails. The
''' first fact follows the normal order of create, list, apply and delete. The second fact checks
''' the rejection messages for bad writes.
''' </summary>
Public Class TipoCambioTests

    Private ReadOnly _controlador As New TipoCambioController()

    Private Function NuevoTipoCambio(idBdp As String, tipo As Decimal) As TipoCambio
        ' Only the BDP id and rate vary; the January 2026 window, hours and user stay fixed.
        Return New TipoCambio With {.IdBdp = idBdp, .TipoCambioUSDMXN = tipo, .FechaInicio = #1/1/2026#, .HoraInicio = "08:00",
                                    .FechaFin = #1/31/2026#, .HoraFin = "18:00", .Usuario = "ADMIN"}
    End Function

    <Fact>
    Public Sub CreaListaAplicaYElimina()
        Dim idBdp = DatosPrueba.NuevoBdp(2026)
        Dim msg As String = ""
        Assert.True(_controlador.Crea(NuevoTipoCambio(idBdp, 17.25D), msg), msg)
        Assert.True(_controlador.Crea(NuevoTipoCambio(idBdp, 18.5D), msg), msg)

        Dim lista = _controlador.ConsultaIndiceTiposCambio(idBdp)
        Assert.Equal(2, lista.Rows.Count)
        ' The first row is expected to hold the first rate created, 17.25.
        Assert.Equal(17.25D, CDec(lista.Rows(0)("tipoCambio")))
        Dim primero As Integer = lista.Rows(0)("idTipoCambio")
        Dim segundo As Integer = lista.Rows(1)("idTipoCambio")

        ' Only the applied rate is flagged; the second row stays unapplied.
        Assert.True(_controlador.AplicarTipoCambio(primero, idBdp, msg), msg)
        lista = _controlador.ConsultaIndiceTiposCambio(idBdp)
        Assert.True(CBool(lista.Rows(0)("aplicado")))
        Assert.False(CBool(lista.Rows(1)("aplicado")))

        Assert.True(_controlador.Elimina(segundo, "ADMIN", msg), msg)
        Assert.Equal(1, _controlador.ConsultaIndiceTiposCambio(idBdp).Rows.Count)
    End Sub

    <Fact>
    Public Sub EscriturasRechazadasDevuelvenSuMensaje()
        Dim idBdp = DatosPrueba.NuevoBdp(2026)
        Dim msg As String = ""
        Assert.False(_controlador.Crea(NuevoTipoCambio(idBdp, 0D), msg))
        Assert.Equal("El tipo de cambio debe ser mayor a cero", msg)

        Assert.True(_controlador.Crea(NuevoTipoCambio(idBdp, 17D), msg), msg)
        Dim id As Integer = _controlador.ConsultaIndiceTiposCambio(idBdp).Rows(0)("idTipoCambio")
        Assert.True(_controlador.AplicarTipoCambio(id, idBdp, msg), msg)
        ' A rate that has been applied can no longer be deleted.
        Assert.False(_controlador.Elimina(id, "ADMIN", msg))
        Assert.Equal("No es posible eliminar un tipo de cambio aplicado", msg)
        ' A different new BDP makes the ownership check fail.
        Assert.False(_controlador.AplicarTipoCambio(id, DatosPrueba.NuevoBdp(2026), msg))
        Assert.Equal("El tipo de cambio no pertenece al BDP indicado", msg)
    End Sub

End Class
