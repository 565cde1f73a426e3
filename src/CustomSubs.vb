Imports System.Reflection

''' <summary>
''' Grid, combo box and prompt helpers that the screens share. Columns are named by their Name,
''' not their header text; a name that the grid lacks is passed over.
''' </summary>
Public Module CustomSubs

    Private Function Columns(grid As DataGridView, names As IEnumerable(Of String)) As IEnumerable(Of DataGridViewColumn)
        Return names.Where(Function(n) grid.Columns.Contains(n)).Select(Function(n) grid.Columns(n)).ToList()
    End Function

    ''' <summary>Inserts the column at index, unless the grid already has one of its name.</summary>
    Private Sub Place(grid As DataGridView, column As DataGridViewColumn, index As Integer, width As Integer)
        If grid.Columns.Contains(column.Name) Then Return
        column.Width = width
        grid.Columns.Insert(Math.Min(Math.Max(index, 0), grid.Columns.Count), column)
    End Sub

    Public Sub Add_GridText(grid As DataGridView, header As String, name As String, index As Integer, width As Integer,
                            alignment As DataGridViewContentAlignment, Optional isReadOnly As Boolean = False,
                            Optional autoSize As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet)
        Dim column As New DataGridViewTextBoxColumn With {.Name = name, .HeaderText = header, .ReadOnly = isReadOnly, .AutoSizeMode = autoSize}
        column.DefaultCellStyle.Alignment = alignment
        Place(grid, column, index, width)
    End Sub

    Public Sub Add_GridButton(grid As DataGridView, header As String, text As String, name As String, index As Integer, width As Integer,
                              style As FlatStyle, backColor As Color)
        Dim column As New DataGridViewButtonColumn With {.Name = name, .HeaderText = header, .Text = text,
            .UseColumnTextForButtonValue = True, .FlatStyle = style}
        column.DefaultCellStyle.BackColor = backColor
        Place(grid, column, index, width)
    End Sub

    Public Sub Add_GridCheckBox(grid As DataGridView, header As String, name As String, index As Integer, width As Integer)
        If grid.Columns.Contains(name) Then Return
        Place(grid, New DataGridViewCheckBoxColumn With {.Name = name, .HeaderText = header}, index, width)
        ' A click on a check box makes its cell edited and raises CurrentCellDirtyStateChanged under
        ' Windows, where the screens commit their ticks; Mono 6.8 does neither, so it is done here.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            AddHandler grid.CellContentClick, Sub(s, e)
                                                  If e.ColumnIndex >= 0 AndAlso grid.Columns(e.ColumnIndex).Name = name Then CheckBoxClicked(grid)
                                              End Sub
        End If
    End Sub

    Private Sub CheckBoxClicked(grid As DataGridView)
        Dim dirty = GetType(DataGridView).GetField("isCurrentCellDirty", BindingFlags.NonPublic Or BindingFlags.Instance)
        dirty.SetValue(grid, True)
        GetType(DataGridView).GetMethod("OnCurrentCellDirtyStateChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
        dirty.SetValue(grid, False)
    End Sub

    ''' <summary>Appends the columns, read-only when isReadOnly is True.</summary>
    Public Sub Add_GridColumns(grid As DataGridView, newColumns As List(Of DataGridViewColumn), Optional isReadOnly As Boolean = False)
        For Each column In newColumns
            column.ReadOnly = isReadOnly
            grid.Columns.Add(column)
        Next
    End Sub

    ''' <summary>A text column for each column of the table, named as it is.</summary>
    Public Sub Create_DatagridviewColumns(grid As DataGridView, table As DataTable)
        For Each column As DataColumn In table.Columns
            grid.Columns.Add(column.ColumnName, column.ColumnName)
        Next
    End Sub

    ''' <summary>
    ''' Adds a grid row for each table row, putting each of tableColumns into the grid column of
    ''' the same place in gridColumns (or of the same name). clearRows empties the grid first;
    ''' sortColumn, when given, orders the rows.
    ''' </summary>
    Public Sub Fill_DataGrid_Rows(grid As DataGridView, table As DataTable, gridColumns As String(), tableColumns As String(),
                                  Optional clearRows As Boolean = False, Optional sortColumn As String = Nothing)
        If clearRows Then grid.Rows.Clear()
        gridColumns = If(gridColumns, tableColumns)
        Dim rows = If(sortColumn Is Nothing, table.AsEnumerable(), table.AsEnumerable().OrderBy(Function(r) r(sortColumn)))
        For Each row In rows
            ' The row is filled before it joins the grid, so no cell raises CellValueChanged.
            Dim gridRow As New DataGridViewRow
            gridRow.CreateCells(grid)
            For i = 0 To tableColumns.Length - 1
                gridRow.Cells(grid.Columns(gridColumns(i)).Index).Value = row(tableColumns(i))
            Next
            grid.Rows.Add(gridRow)
        Next
    End Sub

    Public Sub Datagrid_HideColumn(grid As DataGridView, ParamArray names As String())
        For Each column In Columns(grid, names)
            column.Visible = False
        Next
    End Sub

    Public Sub Datagrid_RenameColumn(grid As DataGridView, headers As Dictionary(Of String, String))
        For Each column In Columns(grid, headers.Keys)
            column.HeaderText = headers(column.Name)
        Next
    End Sub

    Public Sub Datagrid_WidthColumn(grid As DataGridView, widths As Dictionary(Of String, Integer))
        For Each column In Columns(grid, widths.Keys)
            column.Width = widths(column.Name)
        Next
    End Sub

    ''' <summary>Makes the named columns the only ones the user can edit.</summary>
    Public Sub Datagrid_EnableColumn(grid As DataGridView, ParamArray names As String())
        For Each column As DataGridViewColumn In grid.Columns
            column.ReadOnly = Not names.Contains(column.Name)
        Next
    End Sub

    Public Sub Datagrid_DisableColumn(grid As DataGridView, ParamArray names As String())
        For Each column In Columns(grid, names)
            column.ReadOnly = True
        Next
    End Sub

    Public Sub Datagrid_AlignmentColumn(grid As DataGridView, alignments As Dictionary(Of String, DataGridViewContentAlignment))
        For Each column In Columns(grid, alignments.Keys)
            column.DefaultCellStyle.Alignment = alignments(column.Name)
        Next
    End Sub

    Public Sub Datagrid_HeaderAlignmentColumn(grid As DataGridView, alignments As Dictionary(Of String, DataGridViewContentAlignment))
        For Each column In Columns(grid, alignments.Keys)
            column.HeaderCell.Style.Alignment = alignments(column.Name)
        Next
    End Sub

    ''' <summary>No column of the grid sorts on a header click, nor any column added later.</summary>
    Public Sub Datagrid_NotSortable(grid As DataGridView)
        For Each column As DataGridViewColumn In grid.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        AddHandler grid.ColumnAdded, Sub(s, e) e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    ''' <summary>A RowPostPaint handler that writes each row's number in its row header, if shown.</summary>
    Public Sub Datagrid_RowNumber(sender As Object, e As DataGridViewRowPostPaintEventArgs)
        Dim grid = DirectCast(sender, DataGridView)
        If Not grid.RowHeadersVisible Then Return
        Dim header As New Rectangle(e.RowBounds.Left, e.RowBounds.Top, grid.RowHeadersWidth, e.RowBounds.Height)
        TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), grid.RowHeadersDefaultCellStyle.Font, header,
                              grid.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
    End Sub

    Private Function Total(values As IEnumerable(Of Object)) As String
        Dim sum As Double = 0
        For Each value In values
            Dim number As Double
            If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Double.TryParse(value.ToString(), number) Then sum += number
        Next
        Return sum.ToString("N2")
    End Function

    ''' <summary>The column's total as N2 text (e.g. 1,250.50); empty and unparsable cells count as 0.</summary>
    Public Function Datagrid_SummarizeTotal(grid As DataGridView, column As String) As String
        Return Total(grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(column).Value))
    End Function

    Public Function Datatable_SummarizeTotal(table As DataTable, column As String) As String
        Return Total(table.AsEnumerable().Select(Function(r) r(column)))
    End Function

    Public Sub Custom_ComboBoxDatasource(combo As ComboBox, table As DataTable, display As String, value As String, selectedIndex As Integer)
        combo.DataSource = table
        combo.DisplayMember = display
        combo.ValueMember = value
        combo.SelectedIndex = selectedIndex
    End Sub

    ''' <summary>
    ''' Empties the text boxes and combo boxes inside the container; mode 1 also blanks its labels
    ''' and the values they keep in Tag.
    ''' </summary>
    Public Sub ClearFields(container As Control, mode As Integer)
        For Each field As Control In container.Controls
            If TypeOf field Is TextBoxBase Then
                field.Text = ""
            ElseIf TypeOf field Is ComboBox Then
                DirectCast(field, ComboBox).SelectedIndex = -1
                field.Text = ""
            ElseIf mode = 1 AndAlso TypeOf field Is Label Then
                field.Text = ""
                field.Tag = Nothing
            End If
            ClearFields(field, mode)
        Next
    End Sub

    ''' <summary>Asks Yes or No; YesNoPrompt.YesOption then tells whether Yes was chosen.</summary>
    Public Sub CustomYesNoPrompt(title As String, message As String)
        Using prompt As New YesNoPrompt(title, message, "Yes", "No")
            prompt.ShowDialog()
        End Using
    End Sub

    ''' <summary>Shows the message with one button that closes it.</summary>
    Public Sub CustomMsg(title As String, message As String, buttonText As String)
        Using prompt As New YesNoPrompt(title, message, buttonText, Nothing)
            prompt.ShowDialog()
        End Using
    End Sub
End Module
