''' <summary>
''' Helpers shared by the screens for combos, text boxes, grids, messages and file dialogs.
''' Combos are bound with the value in the first column and the text in the second; the value
''' "-01" means that nothing is selected.
''' </summary>
Public Class UtilsBdp

    Public Const SinSeleccion As String = "-01"

    Public Sub BindCombobox(ByVal cb As ComboBox, ByVal datos As DataTable)
        cb.DataSource = Nothing
        cb.ValueMember = datos.Columns(0).ColumnName
        cb.DisplayMember = datos.Columns(If(datos.Columns.Count > 1, 1, 0)).ColumnName
        cb.DataSource = datos
        cb.Enabled = True
    End Sub

    Public Function ObtenValorCombo(ByVal cb As ComboBox) As String
        If cb.SelectedIndex < 0 OrElse cb.SelectedValue Is Nothing OrElse IsDBNull(cb.SelectedValue) Then Return SinSeleccion
        Return cb.SelectedValue.ToString()
    End Function

    Public Function ObtenValorTextbox(ByVal t As TextBox) As String
        Return t.Text.Trim()
    End Function

    Public Sub LimpiaGrid(ByVal g As DataGridView)
        g.DataSource = Nothing
        g.Rows.Clear()
    End Sub

    Public Sub LimpiaActiva(ByVal c As Control)
        Limpia(c)
        c.Enabled = True
    End Sub

    Public Sub LimpiaDesactiva(ByVal c As Control)
        Limpia(c)
        c.Enabled = False
    End Sub

    Public Sub LimpiaDesactivaCombobox(ByVal cb As ComboBox)
        LimpiaDesactiva(cb)
    End Sub

    Public Sub LimpiaDesactivaTextbox(ByVal t As TextBox)
        LimpiaDesactiva(t)
    End Sub

    Private Sub Limpia(ByVal c As Control)
        Dim cb = TryCast(c, ComboBox)
        If cb IsNot Nothing Then
            cb.DataSource = Nothing
            cb.Items.Clear()
        End If
        c.Text = String.Empty
    End Sub

    Public Sub ConfiguraGrid(ByVal g As DataGridView)
        g.AutoGenerateColumns = False
        g.AllowUserToAddRows = False
        g.AllowUserToDeleteRows = False
        g.MultiSelect = False
        g.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        g.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        g.Enabled = True
    End Sub

    Public Sub ReadOnlyGrid(ByVal g As DataGridView)
        For Each columna As DataGridViewColumn In g.Columns
            columna.ReadOnly = True
        Next
    End Sub

    Public Sub MuestraMensajeAdvertencia(ByVal mensaje As String, ByVal titulo As String)
        MsgBox(mensaje, MsgBoxStyle.Exclamation, titulo)
    End Sub

    ''' <summary>Asks for a file to open with the given filter; "" when cancelled.</summary>
    Public Function ObtenPathArchivo(ByVal filtro As String) As String
        Using dialogo As New OpenFileDialog()
            dialogo.Filter = filtro
            dialogo.Multiselect = False
            If dialogo.ShowDialog() <> DialogResult.OK Then Return String.Empty
            Return dialogo.FileName
        End Using
    End Function

    ''' <summary>
    ''' Asks where to save a file, proposing its name; the second argument is a dialog filter or
    ''' empty. "" when cancelled.
    ''' </summary>
    Public Function ObtenPathParaGuardar(ByVal nombreArchivo As String, ByVal filtro As String) As String
        Using dialogo As New SaveFileDialog()
            If Not String.IsNullOrWhiteSpace(filtro) Then dialogo.Filter = filtro
            dialogo.FileName = nombreArchivo
            If dialogo.ShowDialog() <> DialogResult.OK Then Return String.Empty
            Return dialogo.FileName
        End Using
    End Function

End Class
