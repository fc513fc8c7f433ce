''' <summary>
''' Shows a sheet's rows with every cell that failed the check in red. Entry i of RowErr and ColErr
''' name one failing cell: its row in dt and its column index.
''' </summary>
Public Class GridData

    Public Sub LoadDatagrid(ByVal dt As DataTable, ByVal TableName As String, ByVal RowErr As ArrayList, ByVal ColErr As ArrayList)
        Me.Text = "Remove Errors - " & TableName
        ' A current cell left in a column the next sheet lacks would break the new binding.
        If DataGridView1.RowCount > 0 Then DataGridView1.CurrentCell = DataGridView1(0, 0)
        DataGridView1.DataSource = dt
        For i As Integer = 0 To RowErr.Count - 1
            If RowErr(i) < DataGridView1.Rows.Count And ColErr(i) < DataGridView1.Columns.Count Then
                DataGridView1.Rows(RowErr(i)).Cells(ColErr(i)).Style.BackColor = Color.Red
            End If
        Next
    End Sub
End Class
