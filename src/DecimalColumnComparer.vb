Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class DecimalColumnComparer
    Implements IComparer
    Dim columnIndex As Integer
    Dim sortDirectionAscending As Boolean

    Public Sub New(ByVal columnIndex As Integer, ByVal sortDirectionAscending As Boolean)
        Me.columnIndex = columnIndex
        Me.sortDirectionAscending = sortDirectionAscending
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Both arguments must be DataGridViewRow objects; any other type throws here.
        Dim firstCell As DataGridViewCell = CType(x, DataGridViewRow).Cells(Me.columnIndex)
        Dim secondCell As DataGridViewCell = CType(y, DataGridViewRow).Cells(Me.columnIndex)

        Dim d1, d2 As Decimal
        ' Only digits, the decimal point and the minus sign survive, so "1,234.50" parses as
        ' 1234.50; a cell with no digits, or no value, fails to parse and compares as 0.
        Decimal.TryParse(Regex.Replace(Convert.ToString(firstCell.Value), "[^\d.\-]", ""), NumberStyles.Any, CultureInfo.InvariantCulture, d1)
        Decimal.TryParse(Regex.Replace(Convert.ToString(secondCell.Value), "[^\d.\-]", ""), NumberStyles.Any, CultureInfo.InvariantCulture, d2)

        Dim result As Integer = d1.CompareTo(d2)
        ' Descending order is the ascending result negated.
        If Me.sortDirectionAscending = False Then
            result = -result
        End If
        Return result
    End Function
End Class
