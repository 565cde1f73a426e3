''' <summary>
''' Copies a DataTable's column names into a list, and adds one grid column per name to a
''' DataGridView, with each name used as both column name and header text.
''' </summary>
Module ColumnDT
    Public Function Get_DatatableColumns(datatable As DataTable) As List(Of String)
        Dim cols As New List(Of String)
        For Each col As DataColumn In datatable.Columns
            cols.Add(col.ColumnName)
        Next
        Return cols
    End Function

    Public Sub Read_DatatableColumns(datagrid As DataGridView, list As List(Of String), Optional ClearColumn As Boolean = False)

        ' Without clearing, the new columns go after any the grid already has.
        If ClearColumn = True Then
            datagrid.Columns.Clear()
        End If

        For i As Integer = 0 To list.Count - 1 Step 1
            datagrid.Columns.Add(list(i), list(i))
        Next

    End Sub

End Module
