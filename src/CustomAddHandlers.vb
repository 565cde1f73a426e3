' Builds DataGridView CellFormatting handlers and helpers that write dictionary values into
' DataTable rows. The two Datagrid_ functions return closures that capture the grid, the target
' column names and the options, so the caller attaches the result to the grid's CellFormatting
' event. Each closure acts only on columns named in the list. FormatNumberCell and FormatDateCell
' are meant to be called from inside an existing handler. The row helpers copy each key/value pair
' into the column of the same name.
Imports System.Globalization
Imports System.Windows.Forms
Public Module CustomAddHandlers


    Public Function Datagrid_TwoDecimalFormat(ByVal grid As DataGridView,
                                              ByVal cols As List(Of String),
                                              Optional ByVal setBold As Boolean = False,
                                              Optional ByVal usePesoSign As Boolean = False,
                                              Optional ByVal allowZero As Boolean = True,
                                              Optional ByVal ThousandSeparator As Boolean = True,
                                              Optional ByVal PadDecimalPlaces As Boolean = True) As DataGridViewCellFormattingEventHandler
        ' N2 unless the caller drops the group separators or the trailing zeros.
        Dim numberFormat = If(ThousandSeparator, "#,##0", "0") & If(PadDecimalPlaces, ".00", ".##")

        Return Sub(sender As Object, ee As DataGridViewCellFormattingEventArgs)
                   Dim columnName = grid.Columns(ee.ColumnIndex).Name
                   If cols.Contains(columnName) Then

                       Dim value As Double
                       ' DBNull is read as 0, so empty cells fall into the zero branch and show
                       ' "0.00" or "-".
                       If Double.TryParse(If(IsDBNull(ee.Value), 0, ee.Value), value) Then
                           Dim lessestimate = Math.Abs(value).ToString("F4")
                           ' Cuts to two decimals instead of rounding: 12.3456 gives "12.3456" and
                           ' then "12.34". F4 and the separator lookup both use the current
                           ' culture, so the cut lands right after the culture's separator.
                           Dim result = lessestimate.Substring(0, lessestimate.IndexOf(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) + 3)


                           ' The absolute value was formatted, so negatives get their sign back as
                           ' parentheses: -1.239 becomes "(1.23)" in red.
                           If value < 0 Then

                               If usePesoSign = False Then
                                   ee.Value = $"({Double.Parse(result).ToString(numberFormat)})"
                                   ee.CellStyle.ForeColor = Color.Red
                               Else
                                   ee.Value = $"₱ ({Double.Parse(result).ToString(numberFormat)})"
                                   ee.CellStyle.ForeColor = Color.Red
                               End If
                           ElseIf value > 0 Then
                               If usePesoSign = False Then
                                   ee.Value = Double.Parse(result).ToString(numberFormat)
                                   ee.CellStyle.Format = "N2"
                               Else
                                   ee.Value = "₱ " + Double.Parse(result).ToString(numberFormat)
                                   ee.CellStyle.Format = "N2"
                               End If
                           Else
                               Dim zeroValue = 0.00
                               If allowZero = True Then
                                   ee.Value = zeroValue.ToString(numberFormat)
                               Else
                                   ee.Value = "-"
                               End If

                               ee.CellStyle.Format = "N2"
                           End If
                           ' Tells the grid the value is already formatted, so it does not format
                           ' the cell again.
                           ee.FormattingApplied = True
                           ee.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                       End If
                       ' Runs whenever the column matches, even if the value did not parse as a
                       ' number.
                       If setBold = True Then
                           Dim fontName As String = ee.CellStyle.Font.OriginalFontName
                           Dim fontSize As Single = ee.CellStyle.Font.Size
                           ee.CellStyle.Font = New Font(fontName, fontSize, FontStyle.Bold)
                       End If
                   End If
               End Sub
    End Function

    Public Function Datagrid_DateFormat(ByVal grid As DataGridView,
                                              ByVal cols As List(Of String), ByVal dateFormat As String) As DataGridViewCellFormattingEventHandler

        Return Sub(sender As Object, ee As DataGridViewCellFormattingEventArgs)
                   Dim columnName = grid.Columns(ee.ColumnIndex).Name
                   If cols.Contains(columnName) Then

                       Dim value As Date
                       ' DBNull becomes "", which fails TryParse and leaves the cell unchanged.
                       If DateTime.TryParse(If(IsDBNull(ee.Value), "", ee.Value), value) Then
                           ' ToUpper puts month names and AM/PM markers from the pattern in
                           ' capitals.
                           Dim resultStr = value.ToString(dateFormat).ToUpper
                           ee.Value = resultStr
                           ee.FormattingApplied = True
                           ee.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                       End If

                   End If

               End Sub
    End Function

    Public Sub FormatNumberCell(ByVal e As DataGridViewCellFormattingEventArgs)
        If e.Value Is DBNull.Value Then Return
        Dim value As Double
        If Double.TryParse(e.Value.ToString(), value) Then
            ' The part after ";" is used for negatives, so -5 shows as "(5.00)".
            e.CellStyle.Format = "#,##0.00;(#,##0.00)"

            If value < 0 Then
                e.CellStyle.ForeColor = Color.Red
            End If
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If

    End Sub

    Public Sub FormatDateCell(ByVal e As DataGridViewCellFormattingEventArgs)
        If e.Value Is DBNull.Value Then Return
        Dim value As Date
        If DateTime.TryParse(e.Value.ToString(), value) Then
            ' Uses the current culture's short date pattern, so the display follows the machine's
            ' regional settings.
            e.CellStyle.Format = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If

    End Sub

    Public Sub ReturnAndAcceptChangesExistingRow(ByVal datatable As DataTable, ByVal id As Object, ByVal data As Dictionary(Of String, Object))
        ' Only the first row that matches the id filter is updated. If no row matches, the table
        ' is left untouched.
        Dim row = datatable.Select($"id = {id}").FirstOrDefault()
        If row IsNot Nothing Then
            For Each kvp In data
                row(kvp.Key) = kvp.Value
            Next
            ' AcceptChanges commits every pending change in the table, not just this row, so they
            ' are no longer marked as modified.
            datatable.AcceptChanges()
        End If

    End Sub

    Public Sub ReturnAndAcceptChangesNewRow(ByVal datatable As DataTable, ByVal data As Dictionary(Of String, Object), Optional ByVal column As String() = Nothing)
        Dim row = datatable.NewRow()
        For Each kvp In data
            row(kvp.Key) = kvp.Value
        Next
        ' A null array makes the test Nothing, which If treats as false.
        If column?.Count > 0 Then
            For Each col In column
                ' Runs after the data loop, so a column named here ends up DBNull even if the
                ' dictionary set it.
                row(col) = DBNull.Value
            Next
        End If

        ' The new row is added without AcceptChanges, so it keeps the Added state.
        datatable.Rows.Add(row)
    End Sub


    Public Function Return_DictionaryToDatarow(ByVal datatable As DataTable, ByVal data As Dictionary(Of String, Object)) As DataRow

        ' A key with no matching column makes the row indexer throw.
        Dim row = datatable.NewRow()
        For Each kvp In data
            row(kvp.Key) = kvp.Value
        Next

        ' The row belongs to the table's schema but is not added to its Rows, so the caller must
        ' add it.
        Return row
    End Function


End Module
