' Opens a modal detail window explaining the figure in a clicked report cell. GridClick gathers
' the clicked row's ids, year and caption into the class field entries, then picks a branch by the
' clicked column's name. Summary columns get a small breakdown built from the row's own cells, and
' ALLOTMENT adds released allotment records read from the database. The other columns filter
' cached or freshly loaded tables through predicates passed with AddressOf and bind the matches to
' grid fields of the class. Those predicates run lazily, inside Any and CopyToDataTable, after
' entries has been set.
Imports Bunifu.Framework.UI
Imports Bunifu.Framework.Lib
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Partial Public Class ReportBuilder

    ''' <summary>
    ''' Handles a cell click on a report grid, where s must be a DataGridView and e names the
    ''' clicked cell. Nothing opens for a TOTAL row or for a column name with no Case below. A click
    ''' on the header row gives RowIndex -1, so the first grid.Rows lookup throws and the Catch
    ''' shows a message instead of a window. Each window is shown with ShowDialog, so this handler
    ''' does not return until the user closes it.
    ''' </summary>
    Public Sub GridClick(s As Object, e As DataGridViewCellEventArgs)
        ' Every failure below ends in the single Catch, which shows the error text and returns
        ' without rethrowing. This covers a missing column name, an unparsable year, an empty
        ' filter result and a database error.
        Try

            ' CType throws InvalidCastException when the sender is another control type, and the
            ' Catch reports it.
            Dim grid As DataGridView = CType(s, DataGridView)
            ' Branches key on the column's Name, not its HeaderText. Renaming a column's Name
            ' stops its detail window from opening.
            Dim headername As String = grid.Columns(e.ColumnIndex).Name

            ' caption keeps the raw cell value. It goes into entries and into window headers,
            ' where a DBNull value prints as empty text.
            Dim caption As Object = grid.Rows(e.RowIndex).Cells("ACCOUNTS").Value
            ' accountcode holds the DataGridViewCell itself rather than its value, so later code
            ' reads accountcode.Value. The cell object is also what entries receives.
            Dim accountcode = grid.Rows(e.RowIndex).Cells("ACCOUNT CODE")
            ' filtervalue is the row's officeid value, taken without conversion and passed on as
            ' entries' officeid.
            Dim filtervalue = grid.Rows(e.RowIndex).Cells("officeid").Value
            Dim sectorid As Integer
            Dim year As Integer
            Dim approid As Integer
            ' For any filtertype other than SECTORS, sectorid keeps its default of 0.
            If filtertype = "SECTORS" Then
                ' This looks up the sector by the name shown in Sectors. If several rows share
                ' that name, the first one's id is used; with no match, sectorid stays 0. The row
                ' filters keep the offices of this sector.
                Dim rows = InitializeTables.gl_sectors.
                    Where(Function(data) data("sectorname") = Sectors.Text)
                If rows.Any Then
                    sectorid = rows.CopyToDataTable.Rows(0).Item("sectorid")
                End If
            End If
            ' registryid is the raw cell value, taken without conversion here.
            Dim registryid = grid.Rows(e.RowIndex).Cells("registryid").Value

            ' The cell value is converted to text and parsed, so an empty or DBNull budgetyear
            ' throws before any window is built.
            year = Integer.Parse(grid.Rows(e.RowIndex).Cells("budgetyear").Value)
            Dim acctid As Integer
            Dim transid As Integer
            ' accounttypeid chooses which id the row carries: 1 reads acctid and 2 reads
            ' transidprogram. The other id stays 0, so accounttypeid 1 with acctid 57 gives
            ' entries acctid 57 and transidprogram 0. Any other accounttypeid leaves both ids at
            ' 0.
            If accounttypeid = 1 Then
                acctid = grid.Rows(e.RowIndex).Cells("acctid").Value
            End If
            If accounttypeid = 2 Then
                transid = grid.Rows(e.RowIndex).Cells("transidprogram").Value
            End If
            ' The row filters and the detail windows' handlers read these values of the clicked row.
            entries = New EntryFilters With {.budgetyear = year, .clickedRow = New ClickedRow(Nothing) With {.acctid = acctid, .registryid = registryid, .transidprogram = transid, .officeid = filtervalue,
                .approid = grid.Rows(e.RowIndex).Cells("approid").Value, .accountcode = accountcode, .caption = caption, .report = Me, .sectorid = sectorid}}

            ' Rows whose ACCOUNT CODE reads TOTAL open no window. A cell whose Value is Nothing
            ' throws on ToString and ends in the Catch.
            If accountcode.Value.ToString <> "TOTAL" Then
                ' Each Case is matched against the clicked column's Name. The text must match
                ' exactly, including the periods in "AUG. TO" and "AUG. FROM".
                Select Case headername
                    ' Breaks the actual appropriation into its parts straight from the clicked
                    ' row's cells, without querying anything. The parts are original
                    ' appropriation, augmentations from and to, savings, supplemental and the
                    ' resulting actual appropriation.
                    Case "ACTUAL APPROPRIATION"
                        ' A 500 by 500 window without maximize or minimize boxes. The Point given
                        ' here serves as its Size.
                        Dim reportform As New Form With {.Size = New Point(500, 500),
                         .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                        }
                        ' The header joins the code and caption with a bar, so code 501 with
                        ' caption Salaries reads "501 | Salaries".
                        Dim header = New Label With {.Dock = DockStyle.Top, .BackColor = Color.FromArgb(26, 30, 59), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleCenter, .AutoSize = False, .Height = 40, .Text = $"{grid.Rows(e.RowIndex).Cells("ACCOUNT CODE").Value} | {grid.Rows(e.RowIndex).Cells("ACCOUNTS").Value}"}
                        Dim dgv As New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                     .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                     .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                     .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                     .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                     }
                        ' RowTemplate applies only to rows created after it is set. This line must
                        ' therefore come before the Rows.Add calls below for those rows to get the
                        ' 35-pixel height.
                        dgv.RowTemplate.Height = 35
                        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                        ' Selection colors equal the normal ones, white for plain rows and light
                        ' gray for alternating rows, so clicking a line shows no highlight.
                        dgv.DefaultCellStyle.SelectionBackColor = Color.White
                        dgv.DefaultCellStyle.SelectionForeColor = Color.Black
                        dgv.AlternatingRowsDefaultCellStyle.SelectionBackColor = Color.LightGray
                        dgv.AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.Black
                        dgv.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                        dgv.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                        ' Both columns must exist before rows are added, because Rows.Add fills
                        ' cells by position. The key goes to DESCRIPTION and the value to AMOUNT.
                        Add_GridText(dgv, "DESCRIPTION", "description", 0, 300, DataGridViewContentAlignment.MiddleLeft)
                        Add_GridText(dgv, "AMOUNT", "amount", 1, 180, DataGridViewContentAlignment.MiddleRight)
                        Datagrid_NotSortable(dgv)
                        ' These reads use the report's column names, which differ from the labels
                        ' shown in the breakdown; AUG. FROM, for example, appears as AUGMENTATION
                        ' FROM. A missing column name throws and ends in the Catch.
                        Dim originalappro = grid.Rows(e.RowIndex).Cells("ORIGINAL APPROPRIATION").Value
                        Dim augfrom = grid.Rows(e.RowIndex).Cells("AUG. FROM").Value
                        Dim augto = grid.Rows(e.RowIndex).Cells("AUG. TO").Value
                        Dim savings = grid.Rows(e.RowIndex).Cells("SAVINGS").Value
                        Dim supplemental = grid.Rows(e.RowIndex).Cells("SUPPLEMENTAL").Value
                        Dim allotment = grid.Rows(e.RowIndex).Cells("ACTUAL APPROPRIATION").Value
                        ' Each display label is paired with the raw cell value. No value is
                        ' converted here, so number display is left to the CellFormatting handler
                        ' attached below.
                        Dim dict As New Dictionary(Of String, Object) From {
                    {"ORIGINAL APPROPRIATION", originalappro},
                    {"AUGMENTATION FROM", augfrom},
                    {"AUGMENTATION TO", augto},
                    {"SAVINGS", savings},
                    {"SUPPLEMENTAL", supplemental},
                    {"ACTUAL APPROPRIATION", allotment}
                }
                        ' Adds one grid row per dictionary entry, in the dictionary's enumeration
                        ' order.
                        For Each kvp In dict
                            dgv.Rows.Add(kvp.Key, kvp.Value)
                        Next
                        reportform.Controls.Add(header)
                        reportform.Controls.Add(dgv)
                        ' WinForms docks controls from the back of the z-order forward. Bringing
                        ' the Fill grid to the front makes it lay out last, so it takes only the
                        ' space under the Top header instead of sliding beneath it.
                        dgv.BringToFront()
                        Dim amountCols = New List(Of String) From {
                        "amount"
                        }
                        ' The amount column gets the CellFormatting handler returned by
                        ' Datagrid_TwoDecimalFormat. It is called with the thousand separator off
                        ' and decimal padding on.
                        AddHandler dgv.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(dgv, amountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)
                        ' A new Opaque sized like this report form is created for every window and
                        ' shown before the dialog opens. bgfadeform then refers to the latest one.
                        bgfadeform = New Opaque With {.Size = Me.Size}
                        ' RefreshAfterForm is attached before ShowDialog so that it runs when this
                        ' window is closed.
                        AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                        bgfadeform.Show()
                        ' ShowDialog blocks here until the user closes the window, so the Dispose
                        ' below runs only afterwards.
                        reportform.ShowDialog()
                        ' A form shown with ShowDialog is not disposed when it closes. It is
                        ' disposed here explicitly, which also disposes the header and grid it
                        ' contains.
                        reportform.Dispose()

                    ' Lists the released allotment records for the row's appropriation. After them
                    ' come the adjustments and the total allotment, taken from the row's cells.
                    Case "ALLOTMENT"
                        Dim reportform As New Form With {.Size = New Point(500, 500),
                         .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                        }
                        Dim header = New Label With {.Dock = DockStyle.Top, .BackColor = Color.FromArgb(26, 30, 59), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleCenter, .AutoSize = False, .Height = 40, .Text = $"{grid.Rows(e.RowIndex).Cells("ACCOUNT CODE").Value} | {grid.Rows(e.RowIndex).Cells("ACCOUNTS").Value}"}
                        Dim dgv As New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                     .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                     .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                     .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                     .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                     }
                        dgv.RowTemplate.Height = 35
                        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                        dgv.DefaultCellStyle.SelectionBackColor = Color.White
                        dgv.DefaultCellStyle.SelectionForeColor = Color.Black
                        dgv.AlternatingRowsDefaultCellStyle.SelectionBackColor = Color.LightGray
                        dgv.AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.Black
                        dgv.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                        dgv.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                        Add_GridText(dgv, "DESCRIPTION", "description", 0, 300, DataGridViewContentAlignment.MiddleLeft)
                        Add_GridText(dgv, "AMOUNT", "amount", 1, 180, DataGridViewContentAlignment.MiddleRight)
                        Datagrid_NotSortable(dgv)
                        Dim selectedapproid = grid.Rows(e.RowIndex).Cells("approid").Value
                        Dim Dao As New MySQLCore
                        ' Keeps records of this approid whose release date is set and lies between
                        ' datefromparam and datetoparam. Both dates are formatted as
                        ' year-month-day text, and BETWEEN includes both ends.
                        Dim wherestr As String = $"WHERE approid = {selectedapproid} and datereleased is not null and datereleased between '{datefromparam.ToString("yyyy-MM-dd")}' and '{datetoparam.ToString("yyyy-MM-dd")}'"
                        Console.WriteLine(wherestr)
                        ' Selects only the id, approid, ARO number, amount and release date
                        ' columns from pbo_allotment. The omitted argument is left to the method's
                        ' default.
                        Dim datatable1 As DataTable = Dao.MySql_SelectString("id, approid, aronumber, amount, datereleased", "pbo_allotment",, wherestr)
                        Dim total As Double = 0
                        Dim allotmentdict As New Dictionary(Of String, Object)
                        ' With no released records the dictionary starts empty, and the window
                        ' shows just the five lines built from the row.
                        If datatable1.Rows.Count > 0 Then
                            total = Datatable_SummarizeTotal(datatable1, "amount")
                            For i = 0 To datatable1.Rows.Count - 1
                                ' Each record with a positive amount becomes one line keyed "ARO n
                                ' | number", where n is the record's position in the result,
                                ' counting from 1. Records with zero or negative amounts are
                                ' skipped but still use up a position, so amounts 500, 0 and 300
                                ' give lines ARO 1 and ARO 3.
                                If datatable1.Rows(i)("amount") > 0 Then
                                    ' Because n differs for each record, two records with the same
                                    ' ARO number still get separate keys. The "ARO " prefix keeps
                                    ' these keys from clashing with the fixed labels added next.
                                    allotmentdict($"ARO {i + 1} | {datatable1.Rows(i)("aronumber")}") = datatable1.Rows(i)("amount")
                                End If
                            Next i
                        End If
                        Dim augfrom = grid.Rows(e.RowIndex).Cells("AUG. FROM").Value
                        Dim augto = grid.Rows(e.RowIndex).Cells("AUG. TO").Value
                        Dim savings = grid.Rows(e.RowIndex).Cells("SAVINGS").Value
                        Dim supplemental = grid.Rows(e.RowIndex).Cells("SUPPLEMENTAL").Value
                        Dim allotment = grid.Rows(e.RowIndex).Cells("ALLOTMENT").Value

                        ' These labels are set through the indexer, so a key that already exists
                        ' has its value replaced rather than throwing as Add would.
                        allotmentdict("AUGMENTATION FROM") = augfrom
                        allotmentdict("AUGMENTATION TO") = augto
                        allotmentdict("SAVINGS") = savings
                        allotmentdict("SUPPLEMENTAL") = supplemental
                        ' TOTAL ALLOTMENT is the row's ALLOTMENT cell as the report shows it. It
                        ' is not recomputed from the ARO lines above.
                        allotmentdict("TOTAL ALLOTMENT") = allotment

                        For Each kvp In allotmentdict
                            dgv.Rows.Add(kvp.Key, kvp.Value)
                        Next
                        reportform.Controls.Add(header)
                        reportform.Controls.Add(dgv)
                        dgv.BringToFront()
                        Dim amountCols = New List(Of String) From {
                        "amount"
                        }
                        AddHandler dgv.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(dgv, amountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)
                        bgfadeform = New Opaque With {.Size = Me.Size}
                        AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                        bgfadeform.Show()
                        reportform.ShowDialog()
                        reportform.Dispose()
                    ' Lists the obligation entries behind the row, drawn from the cached
                    ' obligation queue table.
                    Case "OBLIGATION"
                        Dim reportform As Form
                        Dim datasource As New DataTable
                        Dim year1 As Integer
                        year1 = year
                        ' With no end date typed, OblRecord alone decides which queue rows
                        ' qualify. With an end date, a row is kept when its officeid is above 0
                        ' and its log date falls inside the chosen range.
                        If DateTo.Text = "" Then
                            If year <> serverdate.Year Then
                                year1 = serverdate.Year
                            End If
                            ' If OblRecord keeps no row, CopyToDataTable throws and the Catch
                            ' reports it instead of opening a window.
                            datasource = InitializeTables.pbo_obligationqueue.
                                    Where(AddressOf OblRecord).
                                    CopyToDataTable
                        Else
                            ' Dates are compared as fixed-width year-month-day text, which sorts
                            ' in the same order as the dates themselves. The format drops the time
                            ' of day, so an entry logged late on the last day still passes the
                            ' upper bound, and both bounds are inclusive. If no row passes,
                            ' CopyToDataTable throws into the Catch.
                            datasource = InitializeTables.pbo_obligationqueue.
                                    Where(Function(data) CBool(data.Item("officeid") > 0) AndAlso
                                          CDate(data.Item("logdate")).ToString("yyyy-MM-dd") >= datefromparam.Date.ToString("yyyy-MM-dd") AndAlso
                                          CDate(data.Item("logdate")).ToString("yyyy-MM-dd") <= datetoparam.Date.ToString("yyyy-MM-dd")
                                          ).CopyToDataTable
                        End If
                        ' accounttypeid 1 narrows the result with OblRecordAllotment and gives a
                        ' window with a header and print button. Any other value uses
                        ' OblRecordProject and a plainer window.
                        If accounttypeid = 1 Then
                            ' Where is lazy, so the predicate runs when Any is checked and again
                            ' when CopyToDataTable enumerates. Each time it sees class state as it
                            ' stands at that point.
                            Dim rows = datasource.
                        Where(AddressOf OblRecordAllotment)
                            ' Checking Any first avoids the CopyToDataTable exception on an empty
                            ' result. When nothing matches, no window opens and no message is
                            ' shown.
                            If rows.Any Then
                                ' The window is 1800 by 900, centered, with no maximize or
                                ' minimize boxes.
                                reportform = New Form With {.Size = New Point(1800, 900),
                    .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                   }
                                ' The 34-pixel top panel holds the caption label, which fills it,
                                ' and the PRINT button.
                                Dim headerpanel = New Panel With {.Height = 34, .Dock = DockStyle.Top}
                                Dim name As New Label With {
                           .Text = $"{accountcode.Value} | {caption}", .AutoSize = False, .Dock = DockStyle.Fill, .Height = 35,
                         .Font = New Font("Tahoma", 10.75, FontStyle.Bold),
                        .ForeColor = Color.White, .BackColor = Color.FromArgb(26, 30, 59), .TextAlign = ContentAlignment.MiddleCenter
                        }
                                Dim print As New Button With {.Size = New Point(100, 35), .Text = "PRINT",
                        .FlatStyle = FlatStyle.Flat, .BackColor = Color.FromArgb(7, 180, 65), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75)}
                                headerpanel.Controls.Add(name)
                                headerpanel.Controls.Add(print)
                                ' The label fills the panel, so the button is brought to the front
                                ' to be drawn over the label rather than hidden behind it.
                                print.BringToFront()
                                ' oblgrid is a field of the class rather than a local, so other
                                ' members can reach the grid while the dialog shows it. ReadOnly
                                ' is set to False explicitly here.
                                oblgrid = New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                     .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                     .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                     .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                     .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False, .ReadOnly = False
                     }
                                oblgrid.RowTemplate.Height = 35
                                oblgrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                                oblgrid.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                                oblgrid.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                                ' CopyToDataTable builds a new table from the matching rows. Edits
                                ' in this grid change that copy, not the cached obligation queue.
                                oblgrid.DataSource = rows.CopyToDataTable
                                oblgrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                                Datagrid_NotSortable(oblgrid)

                                Dim oblamountCols = New List(Of String) From {
                        "dvamount", "amount"
                        }
                                ' Both the dvamount and amount columns get the two-decimal
                                ' CellFormatting handler.
                                AddHandler oblgrid.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(oblgrid, oblamountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)
                                ' FormLoad runs when ShowDialog first shows the window.
                                AddHandler reportform.Load, AddressOf FormLoad
                                ' filtertype chooses the classification column's header: OFFICE
                                ' for OFFICE and ALL, and SECTOR for SECTORS. Any other value adds
                                ' no classification column.
                                Select Case filtertype
                                    Case "OFFICE", "ALL"
                                        Add_GridText(oblgrid, "OFFICE", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                                    Case "SECTORS"
                                        Add_GridText(oblgrid, "SECTOR", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                                End Select
                                Add_GridText(oblgrid, "PAYEE", "payee", 1, 800, DataGridViewContentAlignment.MiddleLeft, True)
                                Add_GridText(oblgrid, "OBR NUMBER", "obrnumber", 2, 150, DataGridViewContentAlignment.MiddleLeft, True)


                                ' Each click replaces the shared formloadtimer field with a new
                                ' Timer. Its ticks are delivered by a message loop, and the next
                                ' one to run here is the dialog's, so formloadtick first runs
                                ' after ShowDialog starts.
                                formloadtimer = New Timer With {.Interval = 1, .Enabled = False}
                                AddHandler formloadtimer.Tick, AddressOf formloadtick
                                reportform.Controls.Add(headerpanel)
                                reportform.Controls.Add(oblgrid)
                                ' The same docking rule as the breakdown windows applies: the Fill
                                ' grid is brought in front of the Top panel so that it fills only
                                ' the space below it.
                                oblgrid.BringToFront()
                                ' These lookups by name need the copied table to contain amount,
                                ' dvamount, status, logdate and obrnumber. A missing name returns
                                ' Nothing, and the property access then throws into the Catch
                                ' before any window shows.
                                oblgrid.Columns("amount").Width = 50
                                oblgrid.Columns("dvamount").Width = 50
                                oblgrid.Columns("status").Width = 50
                                oblgrid.Columns("logdate").Width = 50
                                ' DisplayIndex 1 moves OBR NUMBER to the second visible position
                                ' without changing its index in Columns.
                                oblgrid.Columns("obrnumber").DisplayIndex = 1
                                oblgrid.Columns("payee").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                                oblgrid.Columns("amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                oblgrid.Columns("dvamount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                oblgrid.Columns("status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                oblgrid.Columns("logdate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                oblgrid.Columns("status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                oblgrid.Columns("logdate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                formloadtimer.Enabled = True
                                bgfadeform = New Opaque With {.Size = Me.Size}
                                AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                                bgfadeform.Show()
                                ' Blocks until the window is closed. RefreshAfterForm, attached
                                ' just above, runs on that close.
                                reportform.ShowDialog()

                                print.Location = New Point(865, 1)
                                ' Disposing the form also disposes oblgrid. The field keeps
                                ' pointing at the disposed grid until the next click assigns a new
                                ' one.
                                reportform.Dispose()
                            End If
                        Else

                            ' Project accounts use OblRecordProject. Their window has no header
                            ' panel, no fading layer and no closing handler, and it can be
                            ' maximized.
                            Dim rows = datasource.
                            Where(AddressOf OblRecordProject)
                            If rows.Any Then
                                reportform = New Form With {.Size = New Point(1800, 900),
                    .StartPosition = FormStartPosition.CenterScreen
                   }
                                oblgrid = New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                     .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                     .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                     .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                     .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                     }
                                oblgrid.RowTemplate.Height = 35
                                oblgrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                                oblgrid.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                                oblgrid.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                                Datagrid_NotSortable(oblgrid)
                                oblgrid.DataSource = rows.CopyToDataTable
                                oblgrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                                Dim oblamountCols = New List(Of String) From {
                        "dvamount", "amount"
                        }
                                AddHandler oblgrid.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(oblgrid, oblamountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)
                                Add_GridText(oblgrid, "PAYEE", "payee", 1, 200, DataGridViewContentAlignment.MiddleLeft)
                                Add_GridText(oblgrid, "OBR NUMBER", "obrnumber", 2, 100, DataGridViewContentAlignment.MiddleLeft)
                                AddHandler reportform.Load, AddressOf FormLoad
                                Select Case filtertype
                                    Case "OFFICE", "ALL"
                                        Add_GridText(oblgrid, "OFFICE", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                                    Case "SECTORS"
                                        Add_GridText(oblgrid, "SECTOR", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                                End Select

                                formloadtimer = New Timer With {.Interval = 1, .Enabled = False}
                                AddHandler formloadtimer.Tick, AddressOf formloadtick
                                reportform.Controls.Add(oblgrid)

                                formloadtimer.Enabled = True
                                ' No RefreshAfterForm handler was attached in this branch, so
                                ' closing this window runs none.
                                reportform.ShowDialog()
                                reportform.Dispose()
                            End If
                        End If
                    ' Lists the disbursement voucher details behind the row from the cached
                    ' pbo_obligationvoucherdetail table. It follows the OBLIGATION pattern with
                    ' DisRecord predicates, the disgrid field and the second set of load and tick
                    ' handlers.
                    Case "DISBURSEMENT"
                        Dim reportform As Form
                        Dim datasource As New DataTable
                        Dim year1 As Integer
                        year1 = year
                        If DateTo.Text = "" Then
                            If year <> serverdate.Year Then
                                year1 = serverdate.Year
                            End If
                            ' If DisRecord keeps no row, CopyToDataTable throws and the Catch
                            ' reports it.
                            datasource = InitializeTables.pbo_obligationvoucherdetail.
                                    Where(AddressOf DisRecord).
                                    CopyToDataTable
                        Else
                            ' Uses the same text-date rule as the obligation filter, applied to
                            ' datetimeupdated instead of logdate. An empty result makes
                            ' CopyToDataTable throw into the Catch.
                            datasource = InitializeTables.pbo_obligationvoucherdetail.
                                    Where(Function(data) CBool(data.Item("officeid") > 0) AndAlso
                                          CDate(data.Item("datetimeupdated")).ToString("yyyy-MM-dd") >= datefromparam.Date.ToString("yyyy-MM-dd") AndAlso
                                          CDate(data.Item("datetimeupdated")).ToString("yyyy-MM-dd") <= datetoparam.Date.ToString("yyyy-MM-dd")
                                         ).CopyToDataTable
                        End If
                        ' accounttypeid 1 filters with DisRecordAllotment, and any other value
                        ' filters with DisRecordProject.
                        If accounttypeid = 1 Then
                            Dim rows = datasource.
                            Where(AddressOf DisRecordAllotment)
                            If rows.Any Then
                                reportform = New Form With {.Size = New Point(1800, 900),
                        .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                       }
                                Dim headerpanel = New Panel With {.Height = 34, .Dock = DockStyle.Top}
                                Dim name As New Label With {
                           .Text = $"{accountcode.Value} | {caption}", .AutoSize = False, .Dock = DockStyle.Fill, .Height = 35,
                         .Font = New Font("Tahoma", 10.75, FontStyle.Bold),
                        .ForeColor = Color.White, .BackColor = Color.FromArgb(26, 30, 59), .TextAlign = ContentAlignment.MiddleCenter
                        }
                                Dim print As New Button With {.Size = New Point(100, 35), .Text = "PRINT",
                            .FlatStyle = FlatStyle.Flat, .BackColor = Color.FromArgb(7, 180, 65), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75)}
                                headerpanel.Controls.Add(name)
                                headerpanel.Controls.Add(print)
                                print.BringToFront()
                                ' disgrid is the class field shared by both disbursement branches,
                                ' and each click replaces it.
                                disgrid = New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                         .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                         .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                         .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                         .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                         }
                                disgrid.RowTemplate.Height = 35
                                disgrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                                disgrid.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                                disgrid.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                                ' Binds a copy of the matching rows, so the cached voucher table
                                ' is not changed by edits.
                                disgrid.DataSource = rows.CopyToDataTable

                                Dim obramountCols = New List(Of String) From {
                        "dvamount", "amount"
                        }
                                AddHandler disgrid.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(disgrid, obramountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)

                                Add_GridText(disgrid, "PAYEE", "payee", 1, 750, DataGridViewContentAlignment.MiddleLeft)
                                Add_GridText(disgrid, "OBR NUMBER", "obrnumber", 2, 150, DataGridViewContentAlignment.MiddleLeft)
                                ' FormLoad2 and formloadtick2 serve disbursement windows, as
                                ' FormLoad and formloadtick serve obligation windows.
                                AddHandler reportform.Load, AddressOf FormLoad2

                                Select Case filtertype
                                    Case "OFFICE", "ALL"
                                        Add_GridText(disgrid, "OFFICE", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                                    Case "SECTORS"
                                        Add_GridText(disgrid, "SECTOR", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                                End Select
                                formloadtimer = New Timer With {.Interval = 1, .Enabled = False}
                                AddHandler formloadtimer.Tick, AddressOf formloadtick2

                                reportform.Controls.Add(headerpanel)
                                reportform.Controls.Add(disgrid)
                                disgrid.BringToFront()
                                ' Requires dvamount, status, datetimeupdated, logdate and
                                ' obrnumber in the voucher rows. A missing column throws into the
                                ' Catch before the window opens.
                                disgrid.Columns("dvamount").Width = 200
                                disgrid.Columns("status").Width = 150
                                disgrid.Columns("datetimeupdated").Width = 150
                                disgrid.Columns("logdate").Width = 300
                                disgrid.Columns("obrnumber").DisplayIndex = 1
                                disgrid.Columns("dvamount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                                disgrid.Columns("status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                disgrid.Columns("logdate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                disgrid.Columns("status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                disgrid.Columns("logdate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                formloadtimer.Enabled = True
                                bgfadeform = New Opaque With {.Size = Me.Size}
                                AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                                bgfadeform.Show()
                                reportform.ShowDialog()
                                reportform.Dispose()
                            End If
                        Else
                            ' Project accounts get a plainer window with no header panel, fading
                            ' layer or closing handler.
                            Dim rows = datasource.
                            Where(AddressOf DisRecordProject)
                            If rows.Any Then

                                reportform = New Form With {.Size = New Point(1800, 900),
                        .StartPosition = FormStartPosition.CenterScreen
                       }
                                disgrid = New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                         .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                         .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                         .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                         .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                         }
                                disgrid.RowTemplate.Height = 35
                                disgrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                                ' As in the breakdown windows, selection colors match the row
                                ' colors so a clicked line does not look selected.
                                disgrid.DefaultCellStyle.SelectionBackColor = Color.White
                                disgrid.DefaultCellStyle.SelectionForeColor = Color.Black
                                disgrid.AlternatingRowsDefaultCellStyle.SelectionBackColor = Color.LightGray
                                disgrid.AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.Black
                                disgrid.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                                disgrid.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                                disgrid.DataSource = rows.CopyToDataTable
                                Dim disamountCols = New List(Of String) From {
                        "dvamount", "amount"
                        }
                                AddHandler disgrid.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(disgrid, disamountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)
                                Add_GridText(disgrid, "PAYEE", "payee", 1, 200, DataGridViewContentAlignment.MiddleLeft)
                                Add_GridText(disgrid, "OBR NUMBER", "obrnumber", 2, 100, DataGridViewContentAlignment.MiddleLeft)
                                AddHandler reportform.Load, AddressOf FormLoad2
                                Select Case filtertype
                                    Case "OFFICE", "ALL"
                                        Add_GridText(disgrid, "OFFICE", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                                    Case "SECTORS"
                                        Add_GridText(disgrid, "SECTOR", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                                End Select

                                formloadtimer = New Timer With {.Interval = 1, .Enabled = False}
                                AddHandler formloadtimer.Tick, AddressOf formloadtick2
                                reportform.Controls.Add(disgrid)
                                formloadtimer.Enabled = True
                                ' No RefreshAfterForm handler is attached here, so closing this
                                ' window runs none.
                                reportform.ShowDialog()
                                reportform.Dispose()
                            End If
                        End If
                    ' Lists augmentation target details from the cached pbo_augtargetdetail table,
                    ' filtered by AugTo.
                    Case "AUG. TO"
                        ' approid is read from the row's approid cell into this method's local
                        ' variable.
                        approid = grid.Rows(e.RowIndex).Cells("approid").Value
                        Dim augtargetdetail As EnumerableRowCollection(Of DataRow)
                        augtargetdetail = InitializeTables.pbo_augtargetdetail.Where(AddressOf AugTo)
                        ' If AugTo matches nothing, no window opens. Any is checked before
                        ' CopyToDataTable, so the empty case does not throw.
                        If augtargetdetail.Any Then
                            Dim reportform As Form = New Form With {.Size = New Point(1800, 900),
                       .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                      }
                            Dim headerpanel = New Panel With {.Height = 34, .Dock = DockStyle.Top}
                            Dim name As New Label With {
                           .Text = $"{accountcode.Value} | {caption}", .AutoSize = False, .Dock = DockStyle.Fill, .Height = 35,
                         .Font = New Font("Tahoma", 10.75, FontStyle.Bold),
                        .ForeColor = Color.White, .BackColor = Color.FromArgb(26, 30, 59), .TextAlign = ContentAlignment.MiddleCenter
                        }
                            Dim print As New Button With {.Size = New Point(100, 35), .Text = "PRINT",
                           .FlatStyle = FlatStyle.Flat, .BackColor = Color.FromArgb(7, 180, 65), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75)}
                            headerpanel.Controls.Add(name)
                            headerpanel.Controls.Add(print)
                            print.BringToFront()
                            ' augtargetdgv is a class field, and each click replaces it.
                            augtargetdgv = New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                    .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                    .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                    .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                    .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                    }
                            augtargetdgv.RowTemplate.Height = 35
                            augtargetdgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                            augtargetdgv.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                            augtargetdgv.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                            augtargetdgv.DataSource = augtargetdetail.CopyToDataTable

                            Dim amountCols = New List(Of String) From {
                        "amount"
                        }
                            AddHandler augtargetdgv.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(augtargetdgv, amountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)

                            ' Four labelled columns are added here. The amount, status and logdate
                            ' columns come from the bound table and must exist for the width
                            ' settings below.
                            Add_GridText(augtargetdgv, "ACCOUNT", "accountdescription", 0, 800, DataGridViewContentAlignment.MiddleLeft)
                            Add_GridText(augtargetdgv, "ACCOUNT CODE", "accountcode", 0, 150, DataGridViewContentAlignment.MiddleLeft)
                            Add_GridText(augtargetdgv, "ARO NUMBER", "aronumber", 0, 150, DataGridViewContentAlignment.MiddleLeft)
                            Add_GridText(augtargetdgv, "OFFICE", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)
                            AddHandler reportform.Load, AddressOf FormLoad5
                            ' This timer is a local rather than the shared formloadtimer field, so
                            ' creating it leaves that field untouched.
                            Dim formloadtimer5 As New Timer With {.Interval = 1, .Enabled = False}
                            AddHandler formloadtimer5.Tick, AddressOf formloadtick5

                            formloadtimer5.Enabled = True
                            reportform.Controls.Add(headerpanel)
                            reportform.Controls.Add(augtargetdgv)
                            augtargetdgv.BringToFront()
                            ' These width and alignment lookups need amount, status and logdate in
                            ' the target detail rows. A missing one throws into the Catch.
                            augtargetdgv.Columns("amount").Width = 200
                            augtargetdgv.Columns("status").Width = 150
                            augtargetdgv.Columns("logdate").Width = 250
                            augtargetdgv.Columns("amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            augtargetdgv.Columns("status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            augtargetdgv.Columns("logdate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            augtargetdgv.Columns("status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            augtargetdgv.Columns("logdate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            bgfadeform = New Opaque With {.Size = Me.Size}
                            AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                            bgfadeform.Show()
                            reportform.ShowDialog()
                            reportform.Dispose()
                        End If
                    ' Mirrors AUG. TO for augmentation sources, using pbo_augsourcedetail,
                    ' AugFrom, augsourcedgv, FormLoad3 and formloadtick3. It shows a JUSTIFICATION
                    ' column instead of ARO NUMBER.
                    Case "AUG. FROM"
                        approid = grid.Rows(e.RowIndex).Cells("approid").Value

                        Dim augsourcedetail As EnumerableRowCollection(Of DataRow)
                        augsourcedetail = InitializeTables.pbo_augsourcedetail.Where(AddressOf AugFrom)
                        ' No match opens nothing, and Any guards CopyToDataTable against an empty
                        ' result.
                        If augsourcedetail.Any Then
                            Dim reportform As Form = New Form With {.Size = New Point(1800, 900),
                        .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                       }
                            Dim headerpanel = New Panel With {.Height = 34, .Dock = DockStyle.Top}
                            Dim name As New Label With {
                           .Text = $"{accountcode.Value} | {caption}", .AutoSize = False, .Dock = DockStyle.Fill, .Height = 35,
                         .Font = New Font("Tahoma", 10.75, FontStyle.Bold),
                        .ForeColor = Color.White, .BackColor = Color.FromArgb(26, 30, 59), .TextAlign = ContentAlignment.MiddleCenter
                        }
                            Dim print As New Button With {.Size = New Point(100, 35), .Text = "PRINT",
                           .FlatStyle = FlatStyle.Flat, .BackColor = Color.FromArgb(7, 180, 65), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75)}
                            headerpanel.Controls.Add(name)
                            headerpanel.Controls.Add(print)
                            print.BringToFront()
                            augsourcedgv = New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                    .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                    .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                    .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                    .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                    }
                            augsourcedgv.RowTemplate.Height = 35
                            augsourcedgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                            augsourcedgv.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                            augsourcedgv.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                            augsourcedgv.DataSource = augsourcedetail.CopyToDataTable

                            Dim amountCols = New List(Of String) From {
                        "amount"
                        }
                            AddHandler augsourcedgv.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(augsourcedgv, amountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)

                            Add_GridText(augsourcedgv, "ACCOUNT", "accountdescription", 0, 450, DataGridViewContentAlignment.MiddleLeft)
                            Add_GridText(augsourcedgv, "ACCOUNT CODE", "accountcode", 0, 150, DataGridViewContentAlignment.MiddleLeft)
                            Add_GridText(augsourcedgv, "JUSTIFICATION", "justification", 0, 500, DataGridViewContentAlignment.MiddleLeft)
                            Add_GridText(augsourcedgv, "OFFICE", "classification", 0, 100, DataGridViewContentAlignment.MiddleLeft)

                            AddHandler reportform.Load, AddressOf FormLoad3
                            Dim formloadtimer3 As New Timer With {.Interval = 1, .Enabled = False}
                            AddHandler formloadtimer3.Tick, AddressOf formloadtick3

                            formloadtimer3.Enabled = True
                            reportform.Controls.Add(headerpanel)
                            reportform.Controls.Add(augsourcedgv)
                            augsourcedgv.BringToFront()
                            ' Needs amount, status and logdate in the source detail rows, or the
                            ' lookup throws into the Catch.
                            augsourcedgv.Columns("amount").Width = 200
                            augsourcedgv.Columns("status").Width = 150
                            augsourcedgv.Columns("logdate").Width = 250
                            augsourcedgv.Columns("amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            augsourcedgv.Columns("status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            augsourcedgv.Columns("logdate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            augsourcedgv.Columns("status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            augsourcedgv.Columns("logdate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            bgfadeform = New Opaque With {.Size = Me.Size}
                            AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                            bgfadeform.Show()
                            reportform.ShowDialog()
                            reportform.Dispose()

                        End If

                    ' Lists supplemental records. Unlike the cached tables above,
                    ' pbo_supplementaldata is loaded from the database through MySQLCore on every
                    ' click before filtering.
                    Case "SUPPLEMENTAL"
                        Dim suppldao As New MySQLCore
                        Dim suppldata As DataTable = suppldao.MySQL_Datatable("pbo_supplementaldata")
                        approid = grid.Rows(e.RowIndex).Cells("approid").Value
                        Dim supplrows As EnumerableRowCollection(Of DataRow)
                        ' accounttypeid 1 filters with SupplementalRecordAllotment, and any other
                        ' value filters with SupplementalRecordProject.
                        If accounttypeid = 1 Then
                            supplrows = suppldata.Where(AddressOf SupplementalRecordAllotment)
                        Else
                            supplrows = suppldata.Where(AddressOf SupplementalRecordProject)
                        End If

                        ' When neither predicate matches, no window opens.
                        If supplrows.Any Then
                            Dim reportform As Form = New Form With {.Size = New Point(1800, 900),
                        .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                       }
                            Dim headerpanel = New Panel With {.Height = 34, .Dock = DockStyle.Top}
                            Dim name As New Label With {
                           .Text = $"{accountcode.Value} | {caption}", .AutoSize = False, .Dock = DockStyle.Fill, .Height = 35,
                         .Font = New Font("Tahoma", 10.75, FontStyle.Bold),
                        .ForeColor = Color.White, .BackColor = Color.FromArgb(26, 30, 59), .TextAlign = ContentAlignment.MiddleCenter
                        }
                            Dim print As New Button With {.Size = New Point(100, 35), .Text = "PRINT",
                           .FlatStyle = FlatStyle.Flat, .BackColor = Color.FromArgb(7, 180, 65), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75)}
                            headerpanel.Controls.Add(name)
                            headerpanel.Controls.Add(print)
                            print.BringToFront()
                            supplementaldgv = New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                    .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                    .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                    .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                    .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                    }
                            supplementaldgv.RowTemplate.Height = 35
                            supplementaldgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                            supplementaldgv.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                            supplementaldgv.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                            ' Binds a copy of the matching rows taken from the freshly loaded
                            ' table.
                            supplementaldgv.DataSource = supplrows.CopyToDataTable

                            Dim amountCols = New List(Of String) From {
                        "dvamount", "amount"
                        }
                            AddHandler supplementaldgv.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(supplementaldgv, amountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)

                            AddHandler reportform.Load, AddressOf FormLoad6
                            ' This timer ticks every 100 ms rather than every 1 ms, and it is a
                            ' local like the augmentation timers.
                            Dim formloadtimer6 As New Timer With {.Interval = 100, .Enabled = False}
                            AddHandler formloadtimer6.Tick, AddressOf formloadtick6

                            ' The grid is added before the header, which puts it in front in
                            ' z-order. Docking then lays out the Top header first and lets the
                            ' Fill grid take the rest, the same effect BringToFront gives in the
                            ' other windows.
                            reportform.Controls.Add(supplementaldgv)
                            reportform.Controls.Add(headerpanel)
                            bgfadeform = New Opaque With {.Size = Me.Size}
                            AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                            bgfadeform.Show()
                            ' The timer is enabled after the fading layer is shown, just before
                            ' the dialog. Its ticks start once ShowDialog's loop runs.
                            formloadtimer6.Enabled = True
                            reportform.ShowDialog()
                            reportform.Dispose()
                        End If

                    ' Follows the SUPPLEMENTAL pattern for savings. pbo_savingsdata is loaded
                    ' fresh on each click, filtered by SavingsRecordAllotment or
                    ' SavingsRecordProject, and shown with FormLoad7 and formloadtick7.
                    Case "SAVINGS"
                        Dim savingsdao As New MySQLCore
                        Dim savingsdata As DataTable = savingsdao.MySQL_Datatable("pbo_savingsdata")
                        approid = grid.Rows(e.RowIndex).Cells("approid").Value
                        Dim savingsrows As EnumerableRowCollection(Of DataRow)
                        If accounttypeid = 1 Then
                            savingsrows = savingsdata.Where(AddressOf SavingsRecordAllotment)
                        Else
                            savingsrows = savingsdata.Where(AddressOf SavingsRecordProject)
                        End If

                        If savingsrows.Any Then
                            Dim reportform As Form = New Form With {.Size = New Point(1800, 900),
                        .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                       }
                            Dim headerpanel = New Panel With {.Height = 34, .Dock = DockStyle.Top}
                            Dim name As New Label With {
                           .Text = $"{accountcode.Value} | {caption}", .AutoSize = False, .Dock = DockStyle.Fill, .Height = 35,
                         .Font = New Font("Tahoma", 10.75, FontStyle.Bold),
                        .ForeColor = Color.White, .BackColor = Color.FromArgb(26, 30, 59), .TextAlign = ContentAlignment.MiddleCenter
                        }
                            Dim print As New Button With {.Size = New Point(100, 35), .Text = "PRINT",
                           .FlatStyle = FlatStyle.Flat, .BackColor = Color.FromArgb(7, 180, 65), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75)}
                            headerpanel.Controls.Add(name)
                            headerpanel.Controls.Add(print)
                            print.BringToFront()
                            savingsdgv = New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                    .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                    .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                    .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                    .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                    }
                            savingsdgv.RowTemplate.Height = 35
                            savingsdgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                            savingsdgv.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                            savingsdgv.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                            savingsdgv.DataSource = savingsrows.CopyToDataTable

                            Dim amountCols = New List(Of String) From {
                        "dvamount", "amount"
                        }
                            AddHandler savingsdgv.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(savingsdgv, amountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)

                            AddHandler reportform.Load, AddressOf FormLoad7
                            Dim formloadtimer7 As New Timer With {.Interval = 100, .Enabled = False}
                            AddHandler formloadtimer7.Tick, AddressOf formloadtick7

                            formloadtimer7.Enabled = True
                            ' Added before the header panel so the Fill grid docks below the Top
                            ' panel. The BringToFront further down keeps that order.
                            reportform.Controls.Add(savingsdgv)
                            reportform.Controls.Add(headerpanel)

                            ' These alignment settings need amount, status and logdate in the
                            ' savings rows, or the lookup throws into the Catch.
                            savingsdgv.Columns("amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            savingsdgv.Columns("status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            savingsdgv.Columns("logdate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            savingsdgv.Columns("status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            savingsdgv.Columns("logdate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            savingsdgv.BringToFront()
                            bgfadeform = New Opaque With {.Size = Me.Size}
                            AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                            bgfadeform.Show()
                            reportform.ShowDialog()
                            reportform.Dispose()
                        End If
                    ' Both balance columns share one window layout, and headername picks which
                    ' three lines go into it.
                    Case "ALLOTMENT BALANCE", "UNOBLIGATED BALANCE"
                        Dim reportform As Form = New Form With {.Size = New Point(500, 500),
                         .StartPosition = FormStartPosition.CenterScreen, .MaximizeBox = False, .MinimizeBox = False
                        }
                        Dim header = New Label With {.Dock = DockStyle.Top, .BackColor = Color.FromArgb(26, 30, 59), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleCenter, .AutoSize = False, .Height = 40, .Text = $"{grid.Rows(e.RowIndex).Cells("ACCOUNT CODE").Value} | {grid.Rows(e.RowIndex).Cells("ACCOUNTS").Value}"}
                        Dim dgv As New DataGridView With {.Dock = DockStyle.Fill, .BackgroundColor = Color.White,
                         .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal,
                         .ColumnHeadersHeight = 30, .AllowUserToAddRows = False, .AllowUserToOrderColumns = False,
                         .RowHeadersVisible = False, .AllowUserToDeleteRows = False,
                         .AllowUserToResizeColumns = False, .AllowUserToResizeRows = False
                         }
                        dgv.RowTemplate.Height = 35
                        dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                        dgv.DefaultCellStyle.SelectionBackColor = Color.White
                        dgv.DefaultCellStyle.SelectionForeColor = Color.Black
                        dgv.AlternatingRowsDefaultCellStyle.SelectionBackColor = Color.LightGray
                        dgv.AlternatingRowsDefaultCellStyle.SelectionForeColor = Color.Black
                        dgv.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                        dgv.DefaultCellStyle.Font = New Font("Tahoma", 9.75)
                        Add_GridText(dgv, "DESCRIPTION", "description", 0, 300, DataGridViewContentAlignment.MiddleLeft)
                        Add_GridText(dgv, "AMOUNT", "amount", 1, 180, DataGridViewContentAlignment.MiddleRight)
                        Datagrid_NotSortable(dgv)
                        Dim selectedapproid = grid.Rows(e.RowIndex).Cells("approid").Value
                        Dim allotmentdict As New Dictionary(Of String, Object)
                        ' ALLOTMENT BALANCE shows allotment, disbursement and the balance.
                        ' UNOBLIGATED BALANCE shows allotment, obligation and the unobligated
                        ' balance.
                        If headername = "ALLOTMENT BALANCE" Then
                            Dim allotment = grid.Rows(e.RowIndex).Cells("ALLOTMENT").Value
                            ' The disbursement is negated so the lines read as a sum: allotment
                            ' 1000 and disbursement 400 show as 1000 and -400 above the balance.
                            Dim disbursement = -grid.Rows(e.RowIndex).Cells("DISBURSEMENT").Value
                            ' The balance is copied from the row's own cell, not computed from the
                            ' two lines above, so it matches what the report shows.
                            Dim allotbal = grid.Rows(e.RowIndex).Cells("ALLOTMENT BALANCE").Value
                            allotmentdict("ALLOTMENT") = allotment
                            allotmentdict("DISBURSEMENT") = disbursement
                            allotmentdict("ALLOTMENT BALANCE") = allotbal
                        Else
                            Dim allotment = grid.Rows(e.RowIndex).Cells("ALLOTMENT").Value
                            ' The obligation is negated the same way, so allotment 1000 and
                            ' obligation 250 show as 1000 and -250 above the unobligated balance.
                            Dim obligation = -grid.Rows(e.RowIndex).Cells("OBLIGATION").Value
                            Dim unobligated = grid.Rows(e.RowIndex).Cells("UNOBLIGATED BALANCE").Value
                            allotmentdict("ALLOTMENT") = allotment
                            allotmentdict("OBLIGATION") = obligation
                            allotmentdict("UNOBLIGATED BALANCE") = unobligated
                        End If

                        For Each kvp In allotmentdict
                            dgv.Rows.Add(kvp.Key, kvp.Value)
                        Next
                        reportform.Controls.Add(header)
                        reportform.Controls.Add(dgv)
                        dgv.BringToFront()
                        Dim amountCols = New List(Of String) From {
                        "amount"
                        }
                        AddHandler dgv.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(dgv, amountCols, ThousandSeparator:=False, PadDecimalPlaces:=True)
                        bgfadeform = New Opaque With {.Size = Me.Size}
                        AddHandler reportform.FormClosed, AddressOf RefreshAfterForm
                        bgfadeform.Show()
                        reportform.ShowDialog()
                        reportform.Dispose()

                End Select
            End If
        Catch ex As Exception
            ' In a Visual Basic Catch block the Err object holds the caught exception, so
            ' Err.Description carries the same message as ex.Message.
            MsgBox(Err.Description)
            ' Clearing Err keeps this failure from appearing in later checks of Err.
            Err.Clear()
            Return
        End Try
    End Sub


End Class
