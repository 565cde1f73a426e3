' Shows augmentation entries in a grid. When a row's open button is clicked, two detail grids fill
' with the source and destination fund rows of that entry. The load handler reads four tables
' through MySQLCore into shared fields, binds the main grid and wires its click, formatting and
' painting handlers. The click handler then only filters the tables already loaded, matching on
' the clicked row's id. Office acronyms and account labels come from gl_offices and gl_accounts,
' and N/A is shown where no match is found.
Imports Bunifu.Framework.UI

Public Class AugmentationView
    ''' <summary>The amount formatters that the open button last added to the detail grids.</summary>
    Private SourceFormat, TargetFormat As DataGridViewCellFormattingEventHandler

    Private Sub AugmentationView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim core As New MySQLCore

        ' Each table is read in full, once, when Load runs. The click handler works only from
        ' these tables, so rows added elsewhere later do not appear until Load runs again.
        pbo_augmentation = core.MySQL_Datatable("pbo_augmentation", Nothing)
        pbo_augmentationid = core.MySQL_Datatable("pbo_augmentationid", Nothing)
        pbo_augsourcedetail = core.MySQL_Datatable("pbo_augsourcedetail", Nothing)
        pbo_augtargetdetail = core.MySQL_Datatable("pbo_augtargetdetail", Nothing)

        AugmentationDG.DataSource = pbo_augmentationid

        ' The bound table holds only the office id, so an extra office column is added and filled
        ' in the loop below for each row.
        CustomSubs.Add_GridText(AugmentationDG, "OFFICE", "office", 1, 60, DataGridViewContentAlignment.MiddleLeft, False, DataGridViewAutoSizeColumnMode.None)

        For Each dgr As DataGridViewRow In AugmentationDG.Rows
            ' This searches gl_offices once for each grid row. An id with no match leaves row as
            ' Nothing, the null-conditional lookup then gives Nothing, and the cell shows N/A.
            Dim row As DataRow = gl_offices.AsEnumerable.Where(Function(data) data("officeid") = dgr.Cells("officeid").Value).FirstOrDefault
            dgr.Cells("office").Value = If(row?("officeaccronym"), "N/A")
        Next

        ' The id column is hidden but stays in the grid, because the click handler reads the
        ' clicked row's id cell to find its detail rows.
        Dim HideColumns As New List(Of String) From {"id", "qrcode", "officeid", "userid", "revofficerid", "ordinanceno", "accounttype", "lastupdate"}
        CustomSubs.Datagrid_HideColumn(AugmentationDG, HideColumns.ToArray)

        ' The button column is placed at position Columns.Count, so it comes after the data
        ' columns. Its name, openbtn, is what the click and paint handlers test for.
        CustomSubs.Add_GridButton(AugmentationDG, "OPEN", "", "openbtn", AugmentationDG.Columns.Count, 50, FlatStyle.Flat, Color.FromArgb(7, 140, 65))

        Dim RenameColumns As New Dictionary(Of String, String) From {
                {"augmentyr", "YEAR"},
                {"totalamount", "TOTAL AMOUNT"},
                {"status", "STATUS"},
                {"justification", "JUSTIFICATION"},
                {"logdate", "DATE OF ENTRY"}
            }
        CustomSubs.Datagrid_RenameColumn(AugmentationDG, RenameColumns)


        Dim ChangeWidthColumns As New Dictionary(Of String, Integer) From {
                {"augmentyr", 30},
                {"totalamount", 120},
                {"status", 80},
                {"justification", 500},
                {"logdate", 120}
            }
        CustomSubs.Datagrid_WidthColumn(AugmentationDG, ChangeWidthColumns)

        Dim ColumnFormats As New List(Of String) From {"totalamount"}

        AddHandler AugmentationDG.CellClick, AddressOf AugmentationDG_CellClick
        ' This formatter is added once and never stored, unlike the detail grids' formatters,
        ' which are kept in fields so that a later click can remove them.
        AddHandler AugmentationDG.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(AugmentationDG, ColumnFormats, True, False, True)

        ' The icon dictionary is rebuilt on every CellPainting event, which fires for each cell.
        ' The image path is built from the program's startup folder.
        AddHandler AugmentationDG.CellPainting, Sub(s, ee)
                                                    Dim iconColumnsAndPaths As New Dictionary(Of String, String) From {
                                                    {"openbtn", Application.StartupPath & "\icons\Submit-02.png"}
                                                    }
                                                    DatagridPainting.Custom_CellImage(AugmentationDG, ee, iconColumnsAndPaths, 1.0, "NONE")
                                                End Sub
        AugmentationDG.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75F, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Fills the source and destination detail grids for the clicked entry, but only when the click
    ''' lands on a button cell of the openbtn column.
    ''' </summary>
    Sub AugmentationDG_CellClick(s As Object, e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView = CType(s, DataGridView)
        ' A click on the column header row gives RowIndex -1, and a click on the row header gives
        ' ColumnIndex -1. Both are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex > -1 Then
            If TypeOf dgv.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewButtonCell Then


                Select Case dgv.Columns(e.ColumnIndex).Name
                    Case "openbtn"
                        ' Both detail grids are unbound first, so rows of an earlier entry never
                        ' stay on screen after the click.
                        SourceDG.DataSource = Nothing
                        TargetDG.DataSource = Nothing

                        Dim ColumnFormats As New List(Of String) From {"amount"}

                        ' The query is lazy: it runs once for Any and again for CopyToDataTable,
                        ' each time comparing augmentationid with the clicked row's hidden id. For
                        ' example, a clicked id of 7 keeps only the detail rows whose
                        ' augmentationid is 7.
                        Dim sourceRows = pbo_augsourcedetail.AsEnumerable.Where(Function(row) row("augmentationid") = dgv.Rows(e.RowIndex).Cells("id").Value)

                        ' The same hide and rename lists are used for both the source and the
                        ' destination grid.
                        Dim HideColumns As New List(Of String) From {"id", "augmentationid", "officeid", "detailid", "accountid", "transidprogram", "registryid", "fundid", "spcfundid", "userid", "reviewofficerid", "datetimeupdate", "logdate"}
                        Dim RenameColumns As New Dictionary(Of String, String) From {
                            {"amount", "AMOUNT"},
                            {"status", "STATUS"}
                        }


                        ' CopyToDataTable throws when the sequence holds no rows, so the empty
                        ' case goes to the Else branch instead, which blanks this grid and its
                        ' label.
                        If sourceRows.Any Then
                            ' CopyToDataTable builds a new table, so edits in this grid do not
                            ' reach pbo_augsourcedetail.
                            SourceDG.DataSource = sourceRows.CopyToDataTable

                            ' The office column goes first and the account column second, ahead of
                            ' the bound columns, and both are filled row by row below.
                            CustomSubs.Add_GridText(SourceDG, "OFFICE", "office", 0, 60, DataGridViewContentAlignment.MiddleLeft, False, DataGridViewAutoSizeColumnMode.None)
                            CustomSubs.Add_GridText(SourceDG, "ACCOUNT", "account", 1, 300, DataGridViewContentAlignment.MiddleLeft, False, DataGridViewAutoSizeColumnMode.None)

                            CustomSubs.Datagrid_HideColumn(SourceDG, HideColumns.ToArray)
                            CustomSubs.Datagrid_RenameColumn(SourceDG, RenameColumns)


                            For Each dgr As DataGridViewRow In SourceDG.Rows
                                Dim row1 As DataRow = gl_offices.AsEnumerable.Where(Function(data) data("officeid") = dgr.Cells("officeid").Value).FirstOrDefault
                                dgr.Cells("office").Value = If(row1?("officeaccronym"), "N/A")

                                ' This looks the account up by its id in gl_accounts, one linear
                                ' search per row.
                                Dim row2 As DataRow = gl_accounts.AsEnumerable.Where(Function(data) data("id") = dgr.Cells("accountid").Value).FirstOrDefault
                                ' Shows code and description together, e.g. code 5-01 with
                                ' description Salaries gives "5-01 - Salaries"; an unknown account shows N/A.
                                dgr.Cells("account").Value = If(row2 Is Nothing, "N/A", String.Format("{0} - {1}", row2("accountcode"), row2("accountdescription")))


                            Next

                            SourceLabel.Text = "SOURCE OF FUND/S"
                            ' The last click's formatter is removed first, so each click leaves one.
                            RemoveHandler SourceDG.CellFormatting, SourceFormat
                            SourceFormat = CustomAddHandlers.Datagrid_TwoDecimalFormat(SourceDG, ColumnFormats, True, False, True)
                            AddHandler SourceDG.CellFormatting, SourceFormat
                            SourceDG.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75F, FontStyle.Bold)
                        Else
                            SourceDG.DataSource = Nothing
                            SourceLabel.Text = ""
                        End If

                        ' This is the same filter, run against the destination table. The two
                        ' halves run independently, so one grid can fill while the other stays
                        ' blank.
                        Dim targetRows = pbo_augtargetdetail.AsEnumerable.Where(Function(row) row("augmentationid") = dgv.Rows(e.RowIndex).Cells("id").Value)

                        If targetRows.Any Then
                            TargetDG.DataSource = targetRows.CopyToDataTable

                            CustomSubs.Add_GridText(TargetDG, "OFFICE", "office", 0, 60, DataGridViewContentAlignment.MiddleLeft, False, DataGridViewAutoSizeColumnMode.None)
                            CustomSubs.Add_GridText(TargetDG, "ACCOUNT", "account", 1, 300, DataGridViewContentAlignment.MiddleLeft, False, DataGridViewAutoSizeColumnMode.None)

                            CustomSubs.Datagrid_HideColumn(TargetDG, HideColumns.ToArray)
                            CustomSubs.Datagrid_RenameColumn(TargetDG, RenameColumns)


                            For Each dgr As DataGridViewRow In TargetDG.Rows
                                Dim row1 As DataRow = gl_offices.AsEnumerable.Where(Function(data) data("officeid") = dgr.Cells("officeid").Value).FirstOrDefault
                                dgr.Cells("office").Value = If(row1?("officeaccronym"), "N/A")

                                Dim row2 As DataRow = gl_accounts.AsEnumerable.Where(Function(data) data("id") = dgr.Cells("accountid").Value).FirstOrDefault
                                dgr.Cells("account").Value = If(row2 Is Nothing, "N/A", String.Format("{0} - {1}", row2("accountcode"), row2("accountdescription")))

                            Next

                            TargetLabel.Text = "DESTINATION OF FUND/S"
                            ' As for the source grid, the stored formatter is swapped rather than
                            ' added again, so repeated clicks leave one formatter on TargetDG.
                            RemoveHandler TargetDG.CellFormatting, TargetFormat
                            TargetFormat = CustomAddHandlers.Datagrid_TwoDecimalFormat(TargetDG, ColumnFormats, True, False, True)
                            AddHandler TargetDG.CellFormatting, TargetFormat
                            TargetDG.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75F, FontStyle.Bold)
                        Else
                            ' With no destination rows, the label is cleared so that no heading
                            ' appears over an empty grid.
                            TargetDG.DataSource = Nothing
                            TargetLabel.Text = ""
                        End If


                End Select
            End If
        End If
    End Sub

    Private Sub ExitBtn_Click(sender As Object, e As EventArgs) Handles ExitBtn.Click
        ' ControlBox is False, so the title bar has no close box and this button is the way the
        ' form is closed; closing it raises FormClosed, which the main window waits for.
        Close()
    End Sub

End Class
