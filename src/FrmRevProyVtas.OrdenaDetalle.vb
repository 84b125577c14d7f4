Partial Public Class FrmRevProyVtas
    Inherits System.Windows.Forms.Form

    Private Sub dgv_H_det_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_H_det.ColumnHeaderMouseClick
        Dim currentColumnIndex As Integer = e.ColumnIndex

        ' Si se hizo clic en la misma columna anterior, invertir la dirección
        If currentColumnIndex = lastSortedColumnIndex Then
            sortDirectionAscending = Not sortDirectionAscending
        Else
            ' A new column always starts ascending, including after clicks on text columns below
            ' 6, which update the stored index without sorting.
            sortDirectionAscending = True
        End If

        ' Actualizar estado
        lastSortedColumnIndex = currentColumnIndex

        ' Ignorar ciertas columnas si es necesario (ej. comentario o evaluación si es texto)
        If currentColumnIndex >= 6 Then ' Desde esta columna en adelante los valores son numéricos
            ' DataGridView only accepts a comparer sort on an unbound grid and throws if
            ' DataSource is set.
            dgv_H_det.Sort(New DecimalColumnComparer(currentColumnIndex, sortDirectionAscending))
        End If
    End Sub
End Class
