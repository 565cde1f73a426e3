''' <summary>
''' Fills a real grid on a shown form from a DataTable through the ColumnDT and CustomSubs helpers.
''' It then hides, renames, inserts and enables columns, and totals a text amount column.
''' </summary>
Public Class GridHelperTests
    <Fact>
    Public Sub ColumnsKeepTheirNamesAndTotalsSkipWhatDoesNotParse()
        Using form As New Form
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill}
            form.Controls.Add(grid)
            form.Show()
            Dim table As New DataTable
            table.Columns.Add("id", GetType(Integer))
            table.Columns.Add("amount", GetType(String))
            table.Rows.Add(1, "1,250.50")
            table.Rows.Add(2, DBNull.Value)
            table.Rows.Add(3, "n/a")
            table.Rows.Add(4, "-50")
            Dim names = ColumnDT.Get_DatatableColumns(table)
            ColumnDT.Read_DatatableColumns(grid, names)
            CustomSubs.Fill_DataGrid_Rows(grid, table, Nothing, names.ToArray(), True, Nothing)
            ' A second fill with the same table still leaves four rows, so each fill replaces the
            ' rows instead of adding to them.
            CustomSubs.Fill_DataGrid_Rows(grid, table, Nothing, names.ToArray(), True, Nothing)
            Assert.Equal(4, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))

            ' The "missing" names are passed on purpose: the helpers skip them without failing.
            CustomSubs.Datagrid_HideColumn(grid, "id", "missing")
            CustomSubs.Datagrid_RenameColumn(grid, New Dictionary(Of String, String) From {{"amount", "AMOUNT"}, {"missing", "X"}})
            CustomSubs.Add_GridText(grid, "OFFICE", "office", 1, 80, DataGridViewContentAlignment.MiddleLeft)
            CustomSubs.Datagrid_EnableColumn(grid, "office")
            Assert.False(grid.Columns("id").Visible)
            Assert.Equal(4, grid.Rows(3).Cells("id").Value)
            Assert.Equal("AMOUNT", grid.Columns("amount").HeaderText)
            Assert.Equal(1, grid.Columns("office").Index)
            Assert.True(grid.Columns("amount").ReadOnly)
            Assert.False(grid.Columns("office").ReadOnly)

            ' 1,250.50 + (−50) = 1,200.50. The empty cell and "n/a" are skipped, and the grid and
            ' table totals agree.
            Assert.Equal("1,200.50", CustomSubs.Datagrid_SummarizeTotal(grid, "amount"))
            Assert.Equal("1,200.50", CustomSubs.Datatable_SummarizeTotal(table, "amount"))
        End Using
    End Sub
End Class
