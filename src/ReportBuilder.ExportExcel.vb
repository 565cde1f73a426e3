' Builds an Excel report from the form's four expense grids with EPPlus, saves it to the desktop
' under a time-stamped name, then opens it with the system's default handler. The sheet is filled
' top to bottom with one running row counter. Rows 1–4 hold the title block and logo, row 6 holds
' the report label, and row 8 holds the column headers, taken from the first grid that has
' columns. After that, each non-empty grid adds a gray registry band, its data rows and a
' grand-total row whose figures come from the label Tags in the matching bottom panel. A signature
' block, borders and print settings close the sheet before it is saved.
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Partial Public Class ReportBuilder
    Inherits System.Windows.Forms.Form

    Public Sub ExportExcel()
        ' An empty acronym falls back to a label chosen from the LGU setting: a setting such as
        ' "Provincial Government" contains "PROVINCIAL" in upper case and gives "PROVINCIAL
        ' CAPITOL OFFICES", and any other gives "CITY GOVERNMENT OFFICES".
        Dim fileName As String = If(acronym = "", If(My.Settings.LGU.ToUpper.Contains("PROVINCIAL"), "PROVINCIAL CAPITOL OFFICES", "CITY GOVERNMENT OFFICES"), acronym)
        ' Returns before any folder or file is touched when no office is shown on the form.
        If Office.Text = "" Then Exit Sub
        Dim dirPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' A new account under Linux may have no Desktop folder yet.
        IO.Directory.CreateDirectory(dirPath)
        ' Dots replace colons, which Windows forbids in file names. The 24-hour clock and the
        ' seconds give exports made at different times of the day different names.
        Dim filePath = String.Format("{0} {1:MM.dd.yyyy HH.mm.ss}.xlsx", fileName, DateAndTime.Now)
        Dim path = System.IO.Path.Combine(dirPath, filePath)
        ' The package is bound to this FileInfo, so nothing is written to disk until pkg.Save near
        ' the end of the Using block.
        Dim outputFile As IO.FileInfo = New IO.FileInfo(path)
        ' Names are matched exactly and case-sensitively against DataTable column names. The
        ' header loop and the body loop apply the same filter, which keeps each value under its
        ' own header; removing a name from here shows that column in both places.
        Dim hidingcolumns As New List(Of String) From
                {
                 "approid",
                  "transidprogram",
                  "fundid",
                  "spcfundid", "sectorid",
                  "accounttypeid",
                  "sectorname",
                  "sectorid",
                  "ORIGIN",
                  "officeid",
                  "registryid",
                  "acctid",
                  "OFFICE",
                  "REGISTRY",
                  "REGISTRY CODE",
                  "subcategoryid",
                  "subcategory",
                  "accountname",
                  "TRUE ACCOUNT",
                  "EXPENSE ACCT."
                }
        Using pkg As New ExcelPackage(outputFile)
            Dim xlWorkSheet As ExcelWorksheet = pkg.Workbook.Worksheets.Add(String.Format("{0} Report", My.Settings.AppAcronym))
            ' The logo setting is a file path that must exist, because ReadAllBytes throws on a
            ' missing file before the sheet is saved.
            Dim img = My.Settings.Logo
            Dim file2 As FileInfo = New FileInfo(img)
            Dim Imageasbyte As Byte() = File.ReadAllBytes(file2.FullName)
            Dim MS As New System.IO.MemoryStream(Imageasbyte)
            Dim pic As OfficeOpenXml.Drawing.ExcelPicture = xlWorkSheet.Drawings.AddPicture(My.Settings.LGU, Image.FromStream(MS))
            ' Row and column are zero-based and the offsets are pixels, so the logo sits in column
            ' C, 10 pixels down and 70 pixels across, beside the centered title text.
            pic.SetPosition(0,            ' Row(since 0 based its row 1)
                              10,            ' RowOFfSet
                              2,            ' Column
                              70)           ' ColumnOffSet
            ' Sizes the picture to 100 by 100 pixels regardless of the image's own dimensions.
            pic.SetSize(100, 100)
            Dim datepop As String = Nothing
            ' Only the month and day are typed, so the current year is appended before CDate
            ' parses each box. Both ends therefore fall in the current year, and the text must
            ' form a parseable date once "-year" is added.
            If DateFrom.TextLength > 0 AndAlso DateTo.TextLength > 0 Then
                datepop = String.Format("From {0:MMMM dd} - {1:MMMM dd, yyyy}",
                                        CDate(DateFrom.Text & "-" & Now.Date.Year),
                                        CDate(DateTo.Text & "-" & Now.Date.Year))
            Else
                ' With either box empty, the subtitle becomes a snapshot dated today.
                datepop = String.Format("As of {0:MMMM dd, yyyy}", DateTime.Now)
            End If
            Dim officerows = InitializeTables.gl_offices.AsEnumerable.Where(Function(row) row("officeid") = GlobalVariables.users_OfficeID).FirstOrDefault
            Dim HeaderList = New List(Of String)
            HeaderList.Add("Republic of the Philippines")
            HeaderList.Add(My.Settings.LGU)
            HeaderList.Add(String.Format("{0}", officerows("officedescription")))
            HeaderList.Add(datepop)
            ' HeaderList is zero-based and sheet rows are one-based, so entry 0 lands in row 1 and
            ' entry 3 lands in row 4.
            For Header As Integer = 1 To HeaderList.Count
                xlWorkSheet.Cells(Header, 1).Value = HeaderList(Header - 1)
                xlWorkSheet.Cells(Header, 1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                xlWorkSheet.Cells(Header, 1).Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                xlWorkSheet.Cells(Header, 1).Style.Font.Bold = True
            Next
            xlWorkSheet.Cells(1, 1).Style.Font.Size = 14
            xlWorkSheet.Cells(2, 1).Style.Font.Size = 12
            xlWorkSheet.Cells(3, 1).Style.Font.Size = 11
            xlWorkSheet.Cells(4, 1).Style.Font.Size = 11
            xlWorkSheet.Cells(6, 1).Value = headerlabel
            xlWorkSheet.Cells(6, 1).Style.Font.Size = 14
            xlWorkSheet.Cells(6, 1).Style.Font.Bold = True
            xlWorkSheet.Cells(6, 1).Style.Font.UnderLine = True
            ' Merging A to N on rows 1–4 lets the centered title lines span the width of the table
            ' below.
            For x = 1 To 4
                xlWorkSheet.Cells($"A{x}:N{x}").Merge = True
            Next
            ' Row 6 carries the report label merged over two columns; rows 5 and 7 stay blank as
            ' spacing.
            xlWorkSheet.Cells("A6:B6").Merge = True
            ' List order sets the order of sections in the sheet, and each index must match the
            ' same index in bottompanels, which supplies that section's grand totals.
            Dim gridlist = New List(Of DataGridView)
            gridlist.Add(psgrid)
            gridlist.Add(mooegrid)
            gridlist.Add(cogrid)
            gridlist.Add(fegrid)
            Dim registries = New List(Of String) From {
                "PERSONAL SERVICES",
                "MAINTENANCE AND OTHER OPERATING EXPENSES",
                "CAPITAL OUTLAY",
                "FINANCIAL EXPENSES"}
            If accounttypeid = 2 Then registries.RemoveAt(0)
            ' Row 8 is the column-header row, and the print setting at the end repeats it on every
            ' page, so the two must change together. Body rows start at row 9.
            Dim headerinclude = 8
            Dim bodyinclude = headerinclude + 1
            Dim headerColumn = 1
            Dim dt2 = New DataTable
            ' The header columns come from the first grid that has columns, and its DataSource
            ' must be a DataTable. If no grid has columns, dt2 stays an empty table and no header
            ' cells are written.
            For Each grid In gridlist
                If grid.Columns.Count > 0 Then
                    dt2 = grid.DataSource
                    Exit For
                End If
            Next
            With dt2
                For hcolt As Integer = 0 To .Columns.Count - 1
                    If Not hidingcolumns.Contains(.Columns(hcolt).ColumnName) Then
                        Dim headerCell = xlWorkSheet.Cells(headerinclude, headerColumn)
                        xlWorkSheet.Row(headerinclude).Height = 25
                        ' The budgetyear column is shown under the heading YEAR; every other
                        ' visible column keeps its raw name.
                        Dim headertext = If(.Columns(hcolt).ColumnName = "budgetyear", "YEAR", .Columns(hcolt).ColumnName)
                        headerCell.Value = headertext
                        headerCell.Style.Font.Bold = True
                        headerCell.Style.Font.Size = 14.5
                        headerCell.Style.Font.Color.SetColor(System.Drawing.Color.White)
                        headerCell.Style.Fill.PatternType = ExcelFillStyle.Solid
                        headerCell.Style.Fill.BackgroundColor.SetColor(ColorTranslator.FromHtml("#1A1E3B"))
                        ' This per-cell fit is superseded by the whole-sheet AutoFitColumns near
                        ' the end.
                        headerCell.AutoFitColumns()
                        headerColumn += 1
                    End If
                Next
                Dim countregistry = 0
                Dim bottompanels = New List(Of Panel)
                bottompanels.Add(psbottompanel)
                bottompanels.Add(mooebottompanel)
                bottompanels.Add(cobottompanel)
                bottompanels.Add(febottompanel)
                For section As Integer = 0 To gridlist.Count - 1
                    Dim datagrid = gridlist.Item(section)
                    ' Empty grids are skipped entirely, so they get no band, no rows and no grand
                    ' total, and the next section moves up.
                    If datagrid.Rows.Count > 0 Then
                        'REGISTRY'
                        xlWorkSheet.Row(bodyinclude).Height = 25
                        xlWorkSheet.Cells(bodyinclude, 1).Style.Font.Size = 14
                        xlWorkSheet.Cells(bodyinclude, 1).Style.Font.Bold = True
                        xlWorkSheet.Cells(bodyinclude, 1).Style.Fill.PatternType = ExcelFillStyle.Solid
                        xlWorkSheet.Cells(bodyinclude, 1).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Gray)
                        xlWorkSheet.Cells(bodyinclude, 1).Style.Font.Color.SetColor(System.Drawing.Color.White)
                        ' The gray fill runs to column 15 (O), past the 14 merged title columns,
                        ' so the band covers the whole table width.
                        For styling As Integer = 2 To 15
                            xlWorkSheet.Cells(bodyinclude, styling).Style.Fill.PatternType = ExcelFillStyle.Solid
                            xlWorkSheet.Cells(bodyinclude, styling).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.Gray)
                            xlWorkSheet.Cells(bodyinclude, styling).Style.Font.Color.SetColor(System.Drawing.Color.White)
                        Next
                        ' The band takes the current row, and the counter moves down so data
                        ' starts below it. The band's text is therefore written at bodyinclude -
                        ' 1.
                        countregistry += 1
                        bodyinclude += 1
                        Dim dt = DirectCast(datagrid.DataSource, DataTable)
                        Dim registrydict = New Dictionary(Of Integer, String) From {
                            {1, "PERSONAL SERVICES"},
                            {2, "MAINTENANCE AND OTHER OPERATING EXPENSES"},
                            {3, "CAPITAL OUTLAY"},
                            {4, "FINANCIAL EXPENSES"}
                        }
                        ' Checks ids 1 to 4 in order and writes the name for each one present, so
                        ' a later id overwrites an earlier one. A table holding ids 2 and 3 ends
                        ' up labelled "CAPITAL OUTLAY". The registryid column must exist in the
                        ' table even though it is hidden from the sheet.
                        For registryid As Integer = 1 To 4
                            Dim rowRegistry = dt.AsEnumerable.Where(Function(data) data("registryid") = registryid).FirstOrDefault
                            If rowRegistry IsNot Nothing Then
                                xlWorkSheet.Cells(bodyinclude - 1, 1).Value = registrydict(rowRegistry("registryid"))
                            End If


                        Next
                        ' Visible values fill the row from column A leftward-packed, in the same
                        ' order as the header row.
                        For row As Integer = 0 To dt.Rows.Count - 1
                            Dim columnincrement = 1
                            For column As Integer = 0 To dt.Columns.Count - 1
                                If Not hidingcolumns.Contains(dt.Columns(column).ColumnName) Then
                                    Dim excell = xlWorkSheet.Cells(bodyinclude, columnincrement)
                                    xlWorkSheet.Cells(bodyinclude, columnincrement).Value = dt.Rows(row)(column)
                                    If TypeOf (dt.Rows(row)(column)) Is Date Then
                                        excell.Style.Numberformat.Format = "yyyy-MM-dd"
                                    ElseIf TypeOf (dt.Rows(row)(column)) Is Decimal OrElse
                                            TypeOf (dt.Rows(row)(column)) Is Double OrElse
                                            TypeOf (dt.Rows(row)(column)) Is Integer Then
                                        ' Year values skip the money format, so a year appears as
                                        ' a plain left-aligned integer rather than with separators
                                        ' and two decimals.
                                        If dt.Columns(column).ColumnName. _
                                           ToString = "budgetyear" Then
                                            excell.Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                                        Else
                                            ' Negative amounts turn red, and the format shows them
                                            ' in parentheses: -1500 becomes (1,500.00) and 1500
                                            ' becomes 1,500.00.
                                            If dt.Rows(row)(column) < 0 Then excell.Style.Font.Color.SetColor(System.Drawing.Color.Red)
                                            excell.Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                                            excell.Style.Numberformat.Format = "#,##0.00;(#,##0.00)"
                                        End If
                                    End If
                                    columnincrement += 1
                                End If
                                'TOTAL EXPENSE ACCT.'
                                If xlWorkSheet.Cells(bodyinclude, 3).Value = "TOTAL" Then
                                    For styling As Integer = 1 To 15
                                        xlWorkSheet.Row(bodyinclude).Height = 20
                                        xlWorkSheet.Cells(bodyinclude, styling).Style.Font.Bold = True
                                        xlWorkSheet.Cells(bodyinclude, styling).Style.Fill.PatternType = ExcelFillStyle.Solid
                                        xlWorkSheet.Cells(bodyinclude, styling).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                                        xlWorkSheet.Cells(bodyinclude, styling).Style.Font.Color.SetColor(System.Drawing.Color.Black)
                                    Next
                                End If
                            Next
                            ' True only on the table's last row, where the grand-total row is
                            ' placed just below the last data row.
                            If dt.Rows.IndexOf(dt.Rows(row)) = dt.Rows.Count - 1 Then
                                Dim grandcolumn = 1
                                For columnIndex = hidingcolumns.Count + 1 To 15
                                    If datagrid.Columns(columnIndex).Visible Then
                                        xlWorkSheet.Cells(bodyinclude + 1, grandcolumn).Style.Font.Bold = True
                                        xlWorkSheet.Cells(bodyinclude + 1, grandcolumn).Style.Fill.PatternType = ExcelFillStyle.Solid
                                        xlWorkSheet.Cells(bodyinclude + 1, grandcolumn).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                                        xlWorkSheet.Cells(bodyinclude + 1, grandcolumn).Style.Font.Color.SetColor(System.Drawing.Color.Black)
                                        grandcolumn += 1
                                    End If
                                Next
                                xlWorkSheet.Row(bodyinclude + 1).Height = 25
                                ' Column C carries the label, matching where "TOTAL" appears on
                                ' subtotal rows.
                                xlWorkSheet.Cells(bodyinclude + 1, 3).Value = "GRAND TOTAL"
                                ' The dark fill runs from column A to one column before the
                                ' sheet's current last used column.
                                Dim endColumn = xlWorkSheet.Dimension.End.Column - 1
                                Dim endRow = bodyinclude + 1
                                For c As Integer = 1 To endColumn
                                    xlWorkSheet.Cells(endRow, c).Style.Font.Color.SetColor(System.Drawing.Color.White)
                                    xlWorkSheet.Cells(endRow, c).Style.Fill.PatternType = ExcelFillStyle.Solid
                                    xlWorkSheet.Cells(endRow, c).Style.Fill.BackgroundColor.SetColor(ColorTranslator.FromHtml("#1A1E3B"))
                                Next
                                xlWorkSheet.Cells(bodyinclude + 1, 3).Style.Font.Size = 12
                                xlWorkSheet.Cells(bodyinclude + 1, 3).Style.Font.Bold = True
                                ' Grand-total figures start in column D, right after the label
                                ' column.
                                grandcolumn = 4

                                ' Every control in the panel must be a Label, or the loop's cast
                                ' fails. Labels are read in Controls order, and each numeric Tag
                                ' fills the next column to the right. A missing or non-numeric Tag
                                ' is skipped without using up a column.
                                For Each lbl As Label In bottompanels(section).Controls
                                    If lbl.Tag IsNot Nothing Then
                                        Dim pv As Double
                                        If Double.TryParse(lbl.Tag.ToString(), pv) Then
                                            xlWorkSheet.Cells(bodyinclude + 1, grandcolumn).Value = pv
                                            If pv < 0 Then
                                                xlWorkSheet.Cells(bodyinclude + 1, grandcolumn).Style.Font.Color.SetColor(System.Drawing.Color.Red)
                                            End If
                                            xlWorkSheet.Cells(bodyinclude + 1, grandcolumn).Style.Numberformat.Format = "#,##0.00;(#,##0.00)"

                                            grandcolumn += 1
                                        End If
                                    End If
                                Next
                                ' This extra step accounts for the grand-total row, so the next
                                ' section starts below it.
                                bodyinclude += 1
                            End If
                            ' Moves to the next sheet row after each data row.
                            bodyinclude += 1

                        Next
                    End If
                Next
            End With
            ' The used range starts at row 1, so its row count equals the last used row. The
            ' signature block is placed relative to this count.
            Dim myRow As Integer = xlWorkSheet.Dimension?.Rows
            Dim mycolumn As Integer = xlWorkSheet.Dimension?.Columns
            ' Leaves one blank row, then "Prepared By:" in column B, with the name line two rows
            ' lower and the position line under it.
            xlWorkSheet.Cells(myRow + 2, 2).Value = "Prepared By:"
            xlWorkSheet.Cells(myRow + 4, 2).Value = "Person-In-Charge's-Name"
            xlWorkSheet.Cells(myRow + 4, 2).Style.Border.Bottom.Style = ExcelBorderStyle.Thin
            xlWorkSheet.Cells(myRow + 5, 2).Value = "Position"
            For centering = 4 To 5
                xlWorkSheet.Cells(myRow + centering, 2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            Next
#Region "BORDERS"
            ' Uses myRow, captured before the signature block, so the thin row rules and the
            ' medium outline stop at the table's last row and leave the signature unboxed.
            For currentborder = headerinclude To myRow
                Dim xborderrange = xlWorkSheet.Cells(currentborder, 1, currentborder, xlWorkSheet.Dimension.Columns)
                xborderrange.Style.Border.Bottom.Style = ExcelBorderStyle.Thin
            Next
            Dim rng = xlWorkSheet.Cells(headerinclude, 1, myRow, mycolumn)
            rng.Style.Border.BorderAround(ExcelBorderStyle.Medium)
#End Region
            xlWorkSheet.Cells.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            ' Runs after all values are written so widths fit the final content. Column A is then
            ' narrowed to 8 regardless of its contents.
            xlWorkSheet.Cells.AutoFitColumns()
            xlWorkSheet.Column(1).Width = 8
            xlWorkSheet.View.ShowGridLines = False
            xlWorkSheet.PrinterSettings.PaperSize = ePaperSize.A4
            ' Repeats the header row (row 8) at the top of every printed page.
            xlWorkSheet.PrinterSettings.RepeatRows = xlWorkSheet.Cells("8:8")
            ' Writes the workbook to the desktop path; the file only becomes complete on disk at
            ' this call.
            pkg.Save()
        End Using

        ' Runs after the Using block has closed the file, and opens it with the default handler
        ' for .xlsx: the shell's on Windows, the desktop's opener (xdg-open) elsewhere.
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start(New ProcessStartInfo(path) With {.UseShellExecute = True})
        Else
            ' The path is quoted because the name format always puts a space between the prefix
            ' and the timestamp.
            Process.Start(New ProcessStartInfo("xdg-open", $"""{path}""") With {.UseShellExecute = False})
        End If
    End Sub

End Class
