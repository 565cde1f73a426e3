''' <summary>
''' Checks the cell formatting handlers that CustomAddHandlers builds by calling them with hand-made
''' event arguments rather than painting a grid. The formatter is checked for cutting to two places,
''' red parentheses on negatives, zeros, nulls, text, the peso sign and bold. The DataTable row
''' helpers are checked for which row they change, the row state they leave and the columns they
''' clear.
''' </summary>
Public Class GridFormatTests

    ''' <summary>
    ''' Calls the handler as the grid would, for row 0 and column 0 (the amount column), and returns
    ''' the arguments so the caller can read the result.
    ''' </summary>
    Private Shared Function Format(handler As DataGridViewCellFormattingEventHandler, grid As DataGridView, value As Object) As DataGridViewCellFormattingEventArgs
        Dim e As New DataGridViewCellFormattingEventArgs(0, 0, value, GetType(String), New DataGridViewCellStyle With {.Font = New Font("Tahoma", 9)})
        handler(grid, e)
        Return e
    End Function

    <Fact>
    Public Sub TwoDecimalFormatCutsToTwoPlacesAndMarksNegativesZerosAndNulls()
        Dim grid As New DataGridView
        grid.Columns.Add("amount", "AMOUNT")
        grid.Columns.Add("note", "NOTE")
        Dim cols As New List(Of String) From {"amount"}
        Dim plain = CustomAddHandlers.Datagrid_TwoDecimalFormat(grid, cols)

        ' −12.3456 shows as (12.34): the digits are cut, not rounded, or it would read 12.35.
        ' Likewise 1234.567 gives 1,234.56.
        Dim negative = Format(plain, grid, -12.3456)
        Assert.Equal("(12.34)", negative.Value)
        Assert.Equal(Color.Red, negative.CellStyle.ForeColor)
        Assert.True(negative.FormattingApplied)
        Assert.Equal("1,234.56", Format(plain, grid, "1234.567").Value)
        Assert.Equal("0.00", Format(plain, grid, 0).Value)
        Assert.Equal("0.00", Format(plain, grid, DBNull.Value).Value)
        Assert.Equal("abc", Format(plain, grid, "abc").Value)

        ' With allowZero off a zero prints as a dash, and the peso sign goes before the
        ' parentheses of a negative.
        Dim dashes = CustomAddHandlers.Datagrid_TwoDecimalFormat(grid, cols, setBold:=True, usePesoSign:=True, allowZero:=False)
        Assert.Equal("-", Format(dashes, grid, 0).Value)
        Assert.Equal("₱ (5.00)", Format(dashes, grid, -5).Value)
        ' Bold applies to every value in a listed column, even text that isn't a number.
        Dim bold = Format(dashes, grid, "abc")
        Assert.True(bold.CellStyle.Font.Bold)

        ' A column not in the list is left alone.
        Dim other As New DataGridViewCellFormattingEventArgs(1, 0, -3, GetType(String), New DataGridViewCellStyle)
        plain(grid, other)
        Assert.Equal(-3, other.Value)
    End Sub

    <Fact>
    Public Sub RowHelpersUpdateTheFirstMatchAddAndDetachRows()
        Dim table As New DataTable
        table.Columns.Add("id", GetType(Integer))
        table.Columns.Add("status", GetType(String))
        table.Columns.Add("note", GetType(String))
        table.Rows.Add(1, "CLASSIFIED", "a")
        table.Rows.Add(2, "CLASSIFIED", "b")
        table.Rows.Add(2, "CLASSIFIED", "c")

        ' Two rows carry id 2, and only the first one (note "b") changes. The changes are
        ' accepted, so nothing is left pending.
        CustomAddHandlers.ReturnAndAcceptChangesExistingRow(table, 2, New Dictionary(Of String, Object) From {{"status", "RETURNED"}})
        Assert.Equal({"CLASSIFIED", "RETURNED", "CLASSIFIED"}, table.AsEnumerable.Select(Function(r) r("status").ToString))
        Assert.Null(table.GetChanges())

        ' The new row stays Added, and the listed note column is left DBNull even though the
        ' values give it "x".
        CustomAddHandlers.ReturnAndAcceptChangesNewRow(table, New Dictionary(Of String, Object) From {{"id", 3}, {"status", "NEW"}, {"note", "x"}}, {"note"})
        Dim added = table.Rows(3)
        Assert.Equal(DataRowState.Added, added.RowState)
        Assert.Equal("NEW", added("status"))
        Assert.True(IsDBNull(added("note")))

        ' The row built from the dictionary is never added to the table, which still holds four
        ' rows.
        Dim detached = CustomAddHandlers.Return_DictionaryToDatarow(table, New Dictionary(Of String, Object) From {{"id", 9}})
        Assert.Equal(DataRowState.Detached, detached.RowState)
        Assert.Equal(4, table.Rows.Count)

        ' A numeric column listed to clear is left empty as well.
        CustomAddHandlers.ReturnAndAcceptChangesNewRow(table, New Dictionary(Of String, Object) From {{"id", 4}, {"status", "NEW"}}, {"id"})
        Assert.True(IsDBNull(table.Rows(4)("id")))
    End Sub
End Class
