''' <summary>
''' Permissions of the user's profile on the buttons of a screen.
''' </summary>
Public Module VOficina

    ''' <summary>
    ''' Hides each button given (new, modify, query, delete) whose action the signed-in user's profile
    ''' lacks on the form. A slot may be Nothing.
    ''' </summary>
    Public Sub EvaluarAcciones(ByVal nombreForma As String, ByVal btnAlta As Button, ByVal btnCambio As Button, ByVal btnConsulta As Button, ByVal btnBaja As Button)
        Dim tabla = Consulta("AccionesPerfilForma", "@ParCadUsuario", NetVariables.Glb_Usuario, "@ParCadForma", nombreForma)

        Dim acciones As DataRow = Nothing
        If tabla.Rows.Count > 0 Then acciones = tabla.Rows(0)
        Dim botones() As Button = {btnAlta, btnCambio, btnConsulta, btnBaja}
        Dim columnas() As String = {"alta", "cambio", "consulta", "baja"}
        For i As Integer = 0 To botones.Length - 1
            If botones(i) IsNot Nothing AndAlso (acciones Is Nothing OrElse Not CBool(acciones(columnas(i)))) Then
                botones(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>Selects every item of the list.</summary>
    Public Sub seleccionarTodo(ByVal lista As ListBox)
        For i As Integer = 0 To lista.Items.Count - 1
            lista.SetSelected(i, True)
        Next
    End Sub

End Module
