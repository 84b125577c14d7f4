' Prepares the form on load by applying action permissions for inclusive profiles, listing the
' year choices, preselecting the month after the current one, filling the salesperson list and
' enabling month and year only when the period flag is set.
Partial Public Class frmProyeccionVtas
    Inherits System.Windows.Forms.Form

    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label51 As System.Windows.Forms.Label
    Private WithEvents BtnBuscarArticulo As System.Windows.Forms.Button
    Private WithEvents cmdAgregaaArt As System.Windows.Forms.Button
    Private WithEvents cmdQuitarArt As System.Windows.Forms.Button
    Public WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents txtPoyUVta As System.Windows.Forms.TextBox

    Private Sub frmProyeccionVtas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            VOficina.EvaluarAcciones(Me.Name, cmdNuevo, cmdModificar, Nothing, cmdEliminar)
        End If

        Dim Mes_Actual_num As Integer = 0

        ' In December the next month is January of next year, so next year is listed first and
        ' month 1 is chosen; in March, Mes_Actual_num becomes 4 and index 3 is selected.
        If Now.Month.ToString = "12" Then
            CboEjercicioConsulta.Items.Add(Now.Year + 1)
            CboEjercicioConsulta.Items.Add(Now.Year)
            Mes_Actual_num = 1
        Else
            CboEjercicioConsulta.Items.Add(Now.Year())
            CboEjercicioConsulta.Items.Add(Now.Year - 1)

            Mes_Actual_num = Now.Month + 1
        End If

        CboMesConsulta.SelectedIndex = Mes_Actual_num - 1
        ' Index 0 is always the year that contains the chosen month, because each branch adds that
        ' year first.
        CboEjercicioConsulta.SelectedIndex = 0

        Conexiones.RellenarVendbyPer(CboVendedorConsulta, "")

        If Glb_Periodo_proyeccionVentas = "SI" Then

            CboMesConsulta.Enabled = True
            CboEjercicioConsulta.Enabled = True

        End If

    End Sub

End Class
