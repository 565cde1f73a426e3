' Prepares the report form when it opens. It loads the obligation voucher tables, sets a default
' date range, and builds one titled panel per expense class, each holding a read-only grid and a
' footer label. It also binds the sector and account type lists and attaches every input handler.
' The two DateTimePickers hold the report range that the text boxes edit: ReportYr replaces the
' year in both pickers, while DateFrom and DateTo replace the month and day in the first and
' second picker and keep that picker's year. FilterText drives the OfficeDG pop-up list, and the
' four grids share one set of formatting, row-numbering and click handlers.
Imports OfficeOpenXml
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports Bunifu.Framework.UI

Partial Public Class ReportBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the form's Load event, and each handler in this method is attached here during that
    ''' call, so none of them exist before the form has loaded.
    ''' </summary>
    Private Sub ReportBuilder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SQLcon As New MySQLCore
        ' Both voucher tables are read into form fields here, before any control is set up.
        pbo_obligationvoucherdetail = SQLcon.MySQL_Datatable("pbo_obligationvoucherdetail", Nothing)
        pbo_obligationvoucher = SQLcon.MySQL_Datatable("pbo_obligationvoucher", Nothing)
        ' The default range runs from 1 January of the server's year to the server's current day.
        ' Building the end value from year, month and day alone drops any time of day that
        ' serverdate carries, so both ends are at midnight.
        DateTimePicker1.Value = New Date(serverdate.Year, 1, 1)
        DateTimePicker2.Value = New Date(serverdate.Year, serverdate.Month, serverdate.Day)
        '------------------------------------------------------- CREATE PANELS ----------------------------------------------------------
        pslabel.Text = "PERSONAL SERVICES"
        mooelabel.Text = "MAINTENANCE AND OTHER OPERATING EXPENSES"
        colabel.Text = "CAPITAL OUTLAY"
        felabel.Text = "FINANCIAL EXPENSES"
        ' The five lists are parallel by index: 0 is personal services, 1 maintenance and other
        ' operating expenses, 2 capital outlay and 3 financial expenses. A control added to one
        ' list must go at the same position in the other four, or the loop below will pair the
        ' wrong panel, grid, label and footer.
        Dim panels As List(Of Panel) = New List(Of Panel) From {pspanel, mooepanel, copanel, fepanel}
        Dim bottompanels As List(Of Panel) = New List(Of Panel) From {psbottompanel, mooebottompanel, cobottompanel, febottompanel}
        Dim grids As List(Of DataGridView) = New List(Of DataGridView) From {psgrid, mooegrid, cogrid, fegrid}
        Dim labels As List(Of Label) = New List(Of Label) From {pslabel, mooelabel, colabel, felabel}
        Dim bottomlabels As List(Of Label) = New List(Of Label) From {psbottomlabel, mooebottomlabel, cobottomlabel, febottomlabel}

        ' Each pass styles one category and nests its controls. The panel is the form's width less
        ' 40 and 500 high, with a header label docked at the top, a 30-pixel footer docked at the
        ' bottom and the grid filling the rest. The width is read once here, so these panels do
        ' not follow later resizes of the form.
        For i As Integer = 0 To panels.Count - 1
            panels(i).Width = Me.Width - 40
            panels(i).Height = 500
            bottompanels(i).Dock = DockStyle.Bottom
            bottompanels(i).Height = 30
            bottompanels(i).BorderStyle = BorderStyle.FixedSingle
            bottompanels(i).BackColor = Color.LightGray
            labels(i).Dock = DockStyle.Top
            labels(i).BackColor = Color.FromArgb(26, 30, 59)
            labels(i).ForeColor = Color.White
            labels(i).TextAlign = ContentAlignment.MiddleLeft
            labels(i).Font = New Font("Tahoma", 12, FontStyle.Bold)
            bottomlabels(i).AutoSize = False
            bottomlabels(i).Height = 30
            bottomlabels(i).Font = New Font("Tahoma", 8.75, FontStyle.Bold)
            bottomlabels(i).BackColor = Color.LightGray
            bottomlabels(i).TextAlign = ContentAlignment.MiddleLeft
            bottomlabels(i).ForeColor = Color.Black
            ' The 400 height does not last, because Dock Fill resizes the grid to whatever the
            ' header label and the 30-pixel footer leave of the panel's 500.
            grids(i).Height = 400
            grids(i).Dock = DockStyle.Fill
            grids(i).AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            grids(i).RowHeadersVisible = False
            grids(i).ScrollBars = ScrollBars.Vertical
            grids(i).RowTemplate.Height = 30
            grids(i).ColumnHeadersHeight = 40
            grids(i).ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9.75, FontStyle.Bold)
            grids(i).BackgroundColor = Color.White
            grids(i).BringToFront()
            grids(i).ReadOnly = True
            ' The add order matters. WinForms lays out docked children from the last added back to
            ' the first, so the footer and the label claim their strips before the grid, added
            ' first, fills what remains. Adding the grid last would let it take the whole panel.
            panels(i).Controls.Add(grids(i))
            panels(i).Controls.Add(labels(i))
            bottompanels(i).Controls.Add(bottomlabels(i))
            panels(i).Controls.Add(bottompanels(i))
            ' Panels join RegistryFlowPanel in list order, so the categories appear in the same
            ' order as the lists above.
            RegistryFlowPanel.Controls.Add(panels(i))
        Next
        ' Binds the sector and account type lists to the gl_sectors and gl_accounttype tables,
        ' naming the same column twice for each.
        Custom_ComboBoxDatasource(Sectors, gl_sectors, "sectorname", "sectorname", -1)
        Custom_ComboBoxDatasource(AcctType, gl_accounttype, "accounttype", "accounttype", -1)
        ' These twelve header names mark the columns that get two-decimal formatting. The same
        ' list is also passed to Datagrid_DisableColumn for every grid, so both calls work from
        ' one set of names.
        Dim AccountTableHeader As New List(Of String) From {"ORIGINAL APPROPRIATION", "ACTUAL APPROPRIATION", "ALLOTMENT", "OBLIGATION", "DISBURSEMENT", "AUG. TO", "AUG. FROM", "AUGMENTATION", "SUPPLEMENTAL", "SAVINGS", "ALLOTMENT BALANCE", "UNOBLIGATED BALANCE"}
        For Each g In grids
            ' Datagrid_TwoDecimalFormat is called once per grid and returns the handler itself,
            ' not a method address. Each grid therefore gets its own CellFormatting delegate,
            ' built with that grid and the header list.
            AddHandler g.CellFormatting, Datagrid_TwoDecimalFormat(g, AccountTableHeader, False, True, False)
            AddHandler g.RowPostPaint, AddressOf Datagrid_RowNumber
            Datagrid_DisableColumn(g, AccountTableHeader.ToArray)
        Next
        '-------------------------------------------------YEAR KEY DOWN----------------------------------------------------------
        AddHandler ReportYr.KeyDown, Sub(s, ee)
                                         ' Only Enter acts; other keys reach the text box as
                                         ' usual. Years from 2025 through 9997 are used as typed.
                                         ' Any other number falls back to the server's year and
                                         ' blanks the box. Text that is not a number only blanks
                                         ' the box and leaves both pickers as they were. For
                                         ' example, 2030 moves both pickers to 2030, while 2020
                                         ' moves them to the server's year.
                                         If ee.KeyCode = Keys.Enter Then
                                             Dim inputyear As Integer = 0 'Invalid year is also server year
                                             Dim validyear As Integer = 0
                                             If Integer.TryParse(ReportYr.Text, inputyear) Then
                                                 If inputyear <= 2024 OrElse inputyear >= 9998 Then
                                                     validyear = serverdate.Year
                                                     ReportYr.Text = ""
                                                 Else
                                                     validyear = inputyear
                                                 End If
                                                 ' Enter moves both pickers to the new year, as
                                                 ' leaving the field does; February 29 becomes the
                                                 ' 28th in a year that has none.
                                                 DateTimePicker1.Value = New Date(validyear, DateTimePicker1.Value.Month, Math.Min(DateTimePicker1.Value.Day, Date.DaysInMonth(validyear, DateTimePicker1.Value.Month)))
                                                 DateTimePicker2.Value = New Date(validyear, DateTimePicker2.Value.Month, Math.Min(DateTimePicker2.Value.Day, Date.DaysInMonth(validyear, DateTimePicker2.Value.Month)))
                                             Else
                                                 ReportYr.Text = ""
                                             End If
                                         End If
                                     End Sub
        '-------------------------------------------------YEAR LOST FOCUS---------------------------------------------------------
        AddHandler ReportYr.LostFocus, Sub(s, ee)
                                           ' Repeats the Enter logic each time the box loses
                                           ' focus, so leaving the box applies the year even
                                           ' without Enter. After Enter it runs again on the same
                                           ' text with the same result, or on an emptied box. An
                                           ' empty box fails TryParse, so it stays empty and the
                                           ' pickers keep their year.
                                           Dim inputyear As Integer = 0 'Invalid year is also server year
                                           Dim validyear As Integer = 0
                                           If Integer.TryParse(ReportYr.Text, inputyear) Then
                                               If inputyear <= 2024 OrElse inputyear >= 9998 Then
                                                   validyear = serverdate.Year
                                                   ReportYr.Text = ""
                                               Else
                                                   validyear = inputyear
                                               End If
                                               ' The month and day already in each picker are kept
                                               ' and only the year changes. For example, Mar 5
                                               ' becomes Mar 5 of the chosen year, and Feb 29 becomes
                                               ' Feb 28 in a year without it.
                                               DateTimePicker1.Value = New Date(validyear, DateTimePicker1.Value.Month, Math.Min(DateTimePicker1.Value.Day, Date.DaysInMonth(validyear, DateTimePicker1.Value.Month)))
                                               DateTimePicker2.Value = New Date(validyear, DateTimePicker2.Value.Month, Math.Min(DateTimePicker2.Value.Day, Date.DaysInMonth(validyear, DateTimePicker2.Value.Month)))
                                           Else
                                               ReportYr.Text = ""
                                           End If
                                       End Sub
        '-------------------------------------------------DATEFROM KEY DOWN-------------------------------------------------------
        AddHandler DateFrom.KeyDown, Sub(s, ee)
                                         ' Reads the text as month and day in MM-DD form and keeps
                                         ' the first picker's year. Text that does not split into
                                         ' exactly two parts is ignored on Enter, with no message.
                                         ' A pair within 1 to 12 and 1 to 31 is then checked
                                         ' against the real month length for that year. With the
                                         ' picker in a non-leap year, 02-29 shows the day error,
                                         ' and 02-30 does so in every year. Input such as 13-01 or
                                         ' 00-05 shows the format warning instead.
                                         If ee.KeyCode = Keys.Enter Then
                                             Dim parts As String() = DateFrom.Text.Split("-"c)
                                             If parts.Length = 2 Then
                                                 Dim m As Integer
                                                 Dim d As Integer
                                                 If Integer.TryParse(parts(0), m) AndAlso Integer.TryParse(parts(1), d) AndAlso m >= 1 AndAlso m <= 12 AndAlso d >= 1 AndAlso d <= 31 Then
                                                     Dim currentYear As Integer = DateTimePicker1.Value.Year
                                                     Dim maxDays As Integer = Date.DaysInMonth(currentYear, m)
                                                     If d <= maxDays Then
                                                         DateTimePicker1.Value = New Date(currentYear, m, d)
                                                     Else
                                                         MessageBox.Show("Invalid date! The selected month does not have this day.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                     End If
                                                 Else
                                                     MessageBox.Show("Invalid input! Enter MM-DD format with valid numbers.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                 End If
                                             End If
                                         End If
                                     End Sub
        '-------------------------------------------------DATEFROM LOST FOCUS-----------------------------------------------------
        AddHandler DateFrom.LostFocus, Sub(s, ee)
                                           ' Applies the same checks as Enter, but any failure
                                           ' also returns focus to DateFrom with its text
                                           ' selected, so the next keystroke replaces the bad
                                           ' value. Text with no dash, or with more than one, such
                                           ' as 0315, pulls focus back without any message.
                                           Dim parts As String() = DateFrom.Text.Split("-"c)
                                           If parts.Length = 2 Then
                                               Dim m As Integer
                                               Dim d As Integer
                                               If Integer.TryParse(parts(0), m) AndAlso Integer.TryParse(parts(1), d) AndAlso m >= 1 AndAlso m <= 12 AndAlso d >= 1 AndAlso d <= 31 Then
                                                   Dim currentYear As Integer = DateTimePicker1.Value.Year
                                                   Dim maxDays As Integer = Date.DaysInMonth(currentYear, m)
                                                   If d <= maxDays Then
                                                       DateTimePicker1.Value = New Date(currentYear, m, d)
                                                   Else
                                                       MessageBox.Show("Invalid date! The selected month does not have this day.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                       DateFrom.Focus()
                                                       DateFrom.SelectAll()
                                                   End If
                                               Else
                                                   MessageBox.Show("Invalid input! Enter MM-DD format with valid numbers.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                   DateFrom.Focus()
                                                   DateFrom.SelectAll()
                                               End If
                                           Else
                                               ' An empty box is the one case that lets focus leave
                                               ' without a valid date, and the first picker then
                                               ' keeps its current value.
                                               If DateFrom.Text = "" Then Return
                                               DateFrom.Focus()
                                               DateFrom.SelectAll()
                                           End If
                                       End Sub
        '-------------------------------------------------DATETO KEY DOWN--------------------------------------------------------
        AddHandler DateTo.KeyDown, Sub(s, ee)
                                       ' Mirrors DateFrom's Enter handler for the end date, taking
                                       ' the year from the second picker. The two ends can
                                       ' therefore differ in year only if the pickers already do.
                                       If ee.KeyCode = Keys.Enter Then
                                           Dim parts As String() = DateTo.Text.Split("-"c)
                                           If parts.Length = 2 Then
                                               Dim m As Integer
                                               Dim d As Integer
                                               If Integer.TryParse(parts(0), m) AndAlso Integer.TryParse(parts(1), d) AndAlso m >= 1 AndAlso m <= 12 AndAlso d >= 1 AndAlso d <= 31 Then
                                                   Dim currentYear As Integer = DateTimePicker2.Value.Year
                                                   Dim maxDays As Integer = Date.DaysInMonth(currentYear, m)
                                                   If d <= maxDays Then
                                                       DateTimePicker2.Value = New Date(currentYear, m, d)
                                                   Else
                                                       MessageBox.Show("Invalid date! The selected month does not have this day.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                   End If
                                               Else
                                                   MessageBox.Show("Invalid input! Enter MM-DD format with valid numbers.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                               End If
                                           End If
                                       End If
                                   End Sub
        '-------------------------------------------------DATETO LOST FOCUS------------------------------------------------------
        AddHandler DateTo.LostFocus, Sub(s, ee)
                                         ' Mirrors DateFrom's lost-focus rules for the end date.
                                         ' An invalid value returns focus to DateTo with its text
                                         ' selected, and an empty box leaves the second picker
                                         ' unchanged.
                                         Dim parts As String() = DateTo.Text.Split("-"c)
                                         If parts.Length = 2 Then
                                             Dim m As Integer
                                             Dim d As Integer
                                             If Integer.TryParse(parts(0), m) AndAlso Integer.TryParse(parts(1), d) AndAlso m >= 1 AndAlso m <= 12 AndAlso d >= 1 AndAlso d <= 31 Then
                                                 Dim currentYear As Integer = DateTimePicker2.Value.Year
                                                 Dim maxDays As Integer = Date.DaysInMonth(currentYear, m)
                                                 If d <= maxDays Then
                                                     DateTimePicker2.Value = New Date(currentYear, m, d)
                                                 Else
                                                     MessageBox.Show("Invalid date! The selected month does not have this day.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                     DateTo.Focus()
                                                     DateTo.SelectAll()
                                                 End If
                                             Else
                                                 MessageBox.Show("Invalid input! Enter MM-DD format with valid numbers.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                 DateTo.Focus()
                                                 DateTo.SelectAll()
                                             End If
                                         Else
                                             If DateTo.Text = "" Then Return
                                             DateTo.Focus()
                                             DateTo.SelectAll()
                                         End If
                                     End Sub
        '----------------------------------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------------
        AddHandler FilterText.TextChanged, AddressOf FilterText_TextChanged

        ' Enter clears the sector choice, then runs SortOffice_Click and hides the office list.
        ' Clearing a selected sector raises SelectedIndexChanged, and the handler attached at the
        ' end of this method is in place by then, so Sectors_SelectedIndexChanged runs before
        ' SortOffice_Click.
        AddHandler FilterText.KeyDown, Sub(s, ee)
                                           If ee.KeyCode = Keys.Enter Then
                                               Sectors.SelectedIndex = -1
                                               SortOffice_Click()
                                               OfficeDG.Visible = False
                                           End If
                                       End Sub
        '----------------------------------------------------------------------------------------------------------------
        AddHandler FilterText.GotFocus, Sub(s, ee)
                                            ' Selecting all the text lets typing replace the
                                            ' previous filter. The office list is shown again only
                                            ' when it already holds rows, so this handler never
                                            ' opens an empty list.
                                            FilterText.SelectAll()
                                            If OfficeDG.Rows.Count > 0 Then
                                                OfficeDG.Visible = True
                                            End If
                                        End Sub

        AddHandler FilterText.LostFocus, Sub(s, ee)
                                             ' The office list stays open when focus moves into
                                             ' it. Otherwise it would hide before a double-click
                                             ' on a row could reach OfficeDG_CellDoubleClick.
                                             ' Checked once focus has moved: Mono raises LostFocus
                                             ' before the list has it.
                                             BeginInvoke(Sub()
                                                             If Not OfficeDG.Focused Then
                                                                 OfficeDG.Visible = False
                                                             End If
                                                         End Sub)
                                         End Sub
        '----------------------------------------------------------------------------------------------------------------
        AddHandler OfficeDG.CellDoubleClick, AddressOf OfficeDG_CellDoubleClick
        ' This handler is attached only after the sector list was bound near the top of the
        ' method, so that binding does not reach Sectors_SelectedIndexChanged through this
        ' registration.
        AddHandler Sectors.SelectedIndexChanged, AddressOf Sectors_SelectedIndexChanged
        For Each g In grids
            ' All four grids share one GridClick handler, which receives the clicked grid as its
            ' sender.
            AddHandler g.CellClick, AddressOf GridClick
        Next
    End Sub
End Class
