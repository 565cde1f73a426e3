Imports OfficeOpenXml

''' <summary>
''' Opens the report form against the sample data with a fixed user office and LGU setting, and
''' checks its grids, totals, date boxes, drill-down windows and workbook export.
''' </summary>
Public Class ReportBuilderTests

    Public Sub New()
        ' Sample data is reloaded for each test, because one test inserts a voucher line.
        TestDatabase.LoadSample()
        ' The signed-in office is a shared global and must be set before the form loads.
        GlobalVariables.users_OfficeID = 103
        Accounting_Finance_Management.My.MySettings.Default.LGU = "Jalleren City Government"
    End Sub

    Private Shared Function Open() As ReportBuilder
        ' Large enough to lay out every grid and its totals panel; Pump lets the load handlers
        ' finish before anything is read.
        Dim report As New ReportBuilder With {.Size = New Size(1500, 850)}
        report.Show()
        Pump()
        Return report
    End Function

    ''' <summary>A report grid (psdg, mooedg, codg, fedg) as "ACCOUNT CODE=amount of the column" per row.</summary>
    Private Shared Function Rows(report As ReportBuilder, grid As String, Optional column As String = "ORIGINAL APPROPRIATION") As String()
        ' The 0.## format drops trailing zeros, so 1000000.00 reads 1000000 and 1500.25 stays as
        ' it is; TOTAL rows are included.
        Dim g = Find(Of DataGridView)(report, grid)
        Return RowsOf(g).Select(Function(r) $"{r.Cells("ACCOUNT CODE").Value}={CDec(r.Cells(column).Value):0.##}").ToArray()
    End Function

    ''' <summary>The grand totals under a grid, in column order.</summary>
    Private Shared Function Totals(report As ReportBuilder, grid As String) As String()
        ' Single requires exactly one Panel beside the grid; the label named 0 is skipped and the
        ' rest are ordered by their numeric names.
        Dim bottom = Find(Of DataGridView)(report, grid).Parent.Controls.OfType(Of Panel).Single()
        Return bottom.Controls.OfType(Of Label).Where(Function(l) l.Name <> "0").OrderBy(Function(l) CInt(l.Name)).Select(Function(l) l.Text).ToArray()
    End Function

    Private Shared Sub PickOffice(report As ReportBuilder, typed As String)
        ' Typing and then Enter picks the office the filter matches, which reruns the report.
        report.FilterText.Text = typed
        Key(report.FilterText, Keys.Enter)
    End Sub

    <Fact>
    Public Sub OfficeSectorAllAndAccountTypeRunsFillTheExpenseClassGrids()
        ' Any message box is answered OK; the final check shows none appears.
        Using boxes = Modals.Reply(DialogResult.OK), report = Open()
            report.FilterText.Text = "gover"
            ' Typing alone shows the office list, filtered to the matches.
            Assert.True(report.OfficeDG.Visible)
            Assert.Equal({"PGO"}, RowsOf(report.OfficeDG).Select(Function(r) r.Cells("officeaccronym").Value.ToString))
            Key(report.FilterText, Keys.Enter)
            Assert.Equal("PROVINCIAL GOVERNOR'S OFFICE", report.Office.Text)
            ' Personal services for PGO: one line plus its TOTAL row.
            Assert.Equal({"5-01-01-010=1000000", "TOTAL=1000000"}, Rows(report, "psdg"))
            Assert.Equal({"5-02-01-010=200000", "5-02-03-010=150000", "TOTAL=350000"}, Rows(report, "mooedg"))
            ' PGO has no capital outlay lines, so codg stays empty.
            Assert.Empty(Rows(report, "codg"))
            ' The grand totals leave out the TOTAL rows: ORIGINAL APPROPRIATION through UNOBLIGATED BALANCE.
            Assert.Equal({"350,000.00", "10,000.00", "10,000.00", "5,000.00", "0.00", "355,000.00", "180,000.00", "62,000.00", "5,000.00", "175,000.00", "118,000.00"}, Totals(report, "mooedg"))

            ' Choosing a sector reruns the report for that sector's offices in place of the picked
            ' office: social services has MOOE and capital outlay lines but no personal services.
            report.Sectors.SelectedIndex = report.Sectors.FindStringExact("SOCIAL SERVICES")
            Assert.Equal({"5-02-01-010=120000", "TOTAL=120000"}, Rows(report, "mooedg"))
            Assert.Equal({"1-07-05-030=503000", "TOTAL=503000"}, Rows(report, "codg", "ACTUAL APPROPRIATION"))
            Assert.Empty(Rows(report, "psdg"))

            Click(report.AllBtn)
            ' All offices add up per account: travel 200,000 + 120,000 = 320,000, and 320,000 +
            ' 150,000 = 470,000 in all.
            Assert.Equal({"5-02-01-010=320000", "5-02-03-010=150000", "TOTAL=470000"}, Rows(report, "mooedg"))
            Assert.Equal("CITY GOVERNMENT OFFICES", report.Office.Text)

            ' The list's double-click picks an office too; another account type reruns it.
            report.FilterText.Text = "health"
            ' Focus moves from the filter box into the list, as a click would, and the list must
            ' still be shown afterwards.
            report.FilterText.Focus()
            report.OfficeDG.Focus()
            Pump()
            Assert.True(report.OfficeDG.Visible)
            Dim cell = New DataGridViewCellEventArgs(0, 0)
            ' OnCellDoubleClick is protected, so reflection raises it for the first listed match;
            ' this picks the office and hides the list.
            GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(report.OfficeDG, {cell})
            Assert.False(report.OfficeDG.Visible)
            Assert.Equal({"1-07-05-030=500000", "TOTAL=500000"}, Rows(report, "codg"))
            PickOffice(report, "PGO")
            ' Changing the account type reruns the report for the picked office; program lines
            ' come without a TOTAL row.
            report.AcctType.SelectedIndex = report.AcctType.FindStringExact("PROGRAMS, PROJECTS AND ACTIVITIES")
            Assert.Equal({"3000-100-1=80000"}, Rows(report, "mooedg"))
            Assert.Equal({"3000-100-1=20000"}, Rows(report, "mooedg", "OBLIGATION"))
            Assert.Empty(Rows(report, "psdg"))

            ' Reset empties the grids and blanks every total label.
            Click(report.ResetBtn)
            Assert.Empty(Rows(report, "mooedg"))
            Assert.All(Totals(report, "mooedg"), Sub(t) Assert.Equal("", t))
            Assert.Empty(boxes.Said)
        End Using
    End Sub

    ''' <summary>
    ''' ReportYr sets both pickers' year on Enter or on leaving the box; 2024 is refused, clearing
    ''' the box and keeping the server year, while 2031 is taken.
    ''' </summary>
    <Fact>
    Public Sub YearAndMonthDayBoxesCheckWhatIsTypedAndApplyRerunsWithTheDates()
        Using boxes = Modals.Reply(DialogResult.OK), report = Open()
            Dim year = InitializeTables.serverdate.Year
            report.ReportYr.Text = "2024"
            Key(report.ReportYr, Keys.Enter)
            Assert.Equal("", report.ReportYr.Text)
            Assert.Equal(year, report.DateTimePicker1.Value.Year)
            report.ReportYr.Text = "2031"
            Key(report.ReportYr, Keys.Enter)
            Assert.Equal(2031, report.DateTimePicker1.Value.Year)
            Assert.Equal(2031, report.DateTimePicker2.Value.Year)
            LeaveFocus(report.ReportYr)
            Assert.Equal(2031, report.DateTimePicker2.Value.Year)
            report.ReportYr.Text = ""

            ' DateFrom and DateTo take MM-DD; a day the month lacks and a month above 12 give
            ' different messages.
            report.DateFrom.Text = "02-30"
            Key(report.DateFrom, Keys.Enter)
            report.DateFrom.Text = "13-01"
            Key(report.DateFrom, Keys.Enter)
            report.DateTo.Text = "04-31"
            Key(report.DateTo, Keys.Enter)
            Assert.Equal({"Invalid date! The selected month does not have this day.", "Invalid input! Enter MM-DD format with valid numbers.", "Invalid date! The selected month does not have this day."}, boxes.Said)
            report.DateFrom.Text = "03-15"
            Key(report.DateFrom, Keys.Enter)
            ' A valid date takes the current report year, 2031.
            Assert.Equal(New Date(2031, 3, 15), report.DateTimePicker1.Value.Date)
            ' February 29 of a leap year becomes the 28th in a report year without it.
            report.ReportYr.Text = "2028"
            Key(report.ReportYr, Keys.Enter)
            report.DateFrom.Text = "02-29"
            Key(report.DateFrom, Keys.Enter)
            report.ReportYr.Text = "2029"
            Key(report.ReportYr, Keys.Enter)
            Assert.Equal(New Date(2029, 2, 28), report.DateTimePicker1.Value.Date)
            report.ReportYr.Text = "2028"
            Key(report.ReportYr, Keys.Enter)
            ' Enter on the unchanged 02-29 reapplies it in 2028, so leaving the box at 2030 shows
            ' that leaving also moves it to the 28th.
            Key(report.DateFrom, Keys.Enter)
            report.ReportYr.Text = "2030"
            LeaveFocus(report.ReportYr)
            Assert.Equal(New Date(2030, 2, 28), report.DateTimePicker1.Value.Date)
            report.ReportYr.Text = ""

            report.DateFrom.Text = ""
            report.DateTo.Text = ""
            PickOffice(report, "gover")
            ' PGO obligations: 42,000 on travel and 20,000 on supplies, 62,000 in all.
            Assert.Equal({"5-02-01-010=42000", "5-02-03-010=20000", "TOTAL=62000"}, Rows(report, "mooedg", "OBLIGATION"))
            ' From January 2 on, the lines entered on January 1 fall out.
            report.DateFrom.Text = "01-02"
            ' ApplyDatebtn reruns the report with the boxes' dates, so every obligation row falls
            ' to 0.
            Click(report.ApplyDatebtn)
            Assert.Equal({"5-02-01-010=0", "5-02-03-010=0", "TOTAL=0"}, Rows(report, "mooedg", "OBLIGATION"))
            ' Still three, so the rerun raised no message.
            Assert.Equal(3, boxes.Said.Count)
        End Using
    End Sub

    ''' <summary>What a detail window shows: its caption line and each row of its grid, once filled.</summary>
    Private Shared Function Contents(f As Form) As String
        ' Gives the window time to fill its grid before reading.
        Pump(300)
        Dim grid = f.Controls.OfType(Of DataGridView).First()
        ' Takes only visible columns, in display order, so hidden columns never enter the text.
        Dim shown = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name).ToList()
        Return String.Join(" / ", RowsOf(grid).Select(Function(r) String.Join(",", shown.Select(Function(c) r.Cells(c).FormattedValue))))
    End Function

    ''' <summary>Keeps each detail window's contents and closes it; answers the others with OK.</summary>
    Private Shared Function Recording(windows As List(Of String)) As Modals
        Return New Modals(Sub(f)
                              ' Detail windows are exactly Form; any subclass gets OK instead.
                              If f.GetType() Is GetType(Form) Then
                                  windows.Add(Contents(f))
                                  f.Close()
                              Else
                                  f.DialogResult = DialogResult.OK
                              End If
                          End Sub)
    End Function

    ''' <summary>
    ''' Clicking an amount cell opens a window listing what makes up that amount; closing it must
    ''' bring back the report with no Opaque overlay left open.
    ''' </summary>
    <Fact>
    Public Sub EachAmountOpensItsBreakdownAndClosingBringsTheReportBack()
        Dim windows As New List(Of String)
        Using boxes = Recording(windows), report = Open()
            PickOffice(report, "gover")
            Dim mooe = Find(Of DataGridView)(report, "mooedg")
            Dim ps = Find(Of DataGridView)(report, "psdg")
            Dim travel = RowsOf(mooe).First(Function(r) r.Cells("ACCOUNT CODE").Value = "5-02-01-010").Index
            Dim supplies = RowsOf(mooe).First(Function(r) r.Cells("ACCOUNT CODE").Value = "5-02-03-010").Index
            ' These seven travel cells give windows 0 to 6, in this order.
            For Each column In {"ACTUAL APPROPRIATION", "ALLOTMENT", "OBLIGATION", "AUG. TO", "SUPPLEMENTAL", "ALLOTMENT BALANCE", "UNOBLIGATED BALANCE"}
                ClickCell(mooe, travel, column)
            Next
            ClickCell(mooe, supplies, "DISBURSEMENT")
            ClickCell(mooe, supplies, "AUG. FROM")
            ClickCell(ps, 0, "SAVINGS")
            ' The TOTAL row's obligation cell is clicked as well; eleven clicks yield ten windows,
            ' so one cell opens none.
            ClickCell(mooe, RowsOf(mooe).Last.Index, "OBLIGATION")
            ' Any Said entry that is neither a window's contents nor blank would be a stray
            ' message box.
            Assert.Empty(boxes.Said.Where(Function(s) Not windows.Contains(s) AndAlso s <> ""))
            Assert.Empty(Application.OpenForms.OfType(Of Opaque))
        End Using
        Assert.Equal(10, windows.Count)
        ' 200,000 + 10,000 augmentation + 5,000 supplemental = 215,000, with nothing moved out or
        ' saved.
        Assert.Equal("ORIGINAL APPROPRIATION,200000.00 / AUGMENTATION FROM,0.00 / AUGMENTATION TO,10000.00 / SAVINGS,0.00 / SUPPLEMENTAL,5000.00 / ACTUAL APPROPRIATION,215000.00", windows(0))
        ' Allotment 100,000 + 10,000 + 5,000 = 115,000.
        Assert.Equal("ARO 1 | ARO-002,100000.00 / AUGMENTATION FROM,0.00 / AUGMENTATION TO,10000.00 / SAVINGS,0.00 / SUPPLEMENTAL,5000.00 / TOTAL ALLOTMENT,115000.00", windows(1))
        Assert.StartsWith("PGO,JUAN DELA CRUZ,0001,12000.00,CLASSIFIED", windows(2))
        Assert.Contains("PGO,CARAVAN CATERING,0006,20000.00", windows(2))
        ' Three rows in all.
        Assert.Equal(3, windows(2).Split({" / "}, StringSplitOptions.None).Length)
        Assert.Equal("PGO,ARO-002,5-02-01-010,Traveling Expenses - Local,10000.00,APPROVED", windows(3).Substring(0, windows(3).LastIndexOf(",")))
        Assert.StartsWith(",,5000.00,APPROVED", windows(4))
        ' Nothing has been disbursed, so the allotment balance stays 115,000.
        Assert.Equal("ALLOTMENT,115000.00 / DISBURSEMENT,0.00 / ALLOTMENT BALANCE,115000.00", windows(5))
        ' 115,000 − 42,000 = 73,000, the same figure the export writes for travel.
        Assert.Equal("ALLOTMENT,115000.00 / OBLIGATION,(42000.00) / UNOBLIGATED BALANCE,73000.00", windows(6))
        Assert.StartsWith("PROVINCIAL GOVERNOR'S OFFICE,OFFICE WAREHOUSE INC.,0002,", windows(7))
        Assert.Contains("Office Supplies Expenses", windows(7))
        Assert.StartsWith("PGO,Realignment for more travel,5-02-03-010,Office Supplies Expenses,10000.00,APPROVED", windows(8))
        Assert.StartsWith(",,20000.00,APPROVED", windows(9))
    End Sub

    ''' <summary>
    ''' Obligation breakdowns are limited to the sector's offices, not just matched by account code.
    ''' </summary>
    <Fact>
    Public Sub ASectorsObligationsAreThoseOfItsOfficesOnly()
        Dim windows As New List(Of String)
        Using boxes = Recording(windows), report = Open()
            report.Sectors.SelectedIndex = report.Sectors.FindStringExact("SOCIAL SERVICES")
            ' The travel lines are PGO's, of the other sector: none opens.
            ClickCell(Find(Of DataGridView)(report, "mooedg"), 0, "OBLIGATION")
            ClickCell(Find(Of DataGridView)(report, "codg"), 0, "OBLIGATION")
        End Using
        ' Exactly one window opens, from the capital outlay cell.
        Assert.StartsWith("PHO,MEDTECH SUPPLY,0003,45000.00", Assert.Single(windows))
    End Sub

    <Fact>
    Public Sub AProjectsDisbursementOpensItsVoucherLinesWithTheirOBRs()
        ' Adds a voucher line tied to a program; InitializeTables.Main runs again after the
        ' insert, as in the other tests that add rows.
        Exec("INSERT INTO pbo_obligationvoucherdetail (obrvoucherid, obrqueueid, acctid, officeid, registryid, accounttypeid, transidprogram, accountdetails, dvamount, status) " &
             "VALUES (1, 5, 2, 101, 2, 2, 7, 'Traveling Expenses - Local', 3000, 'CLASSIFIED')")
        InitializeTables.Main()
        Dim windows As New List(Of String)
        Using boxes = Recording(windows), report = Open()
            PickOffice(report, "gover")
            report.AcctType.SelectedIndex = report.AcctType.FindStringExact("PROGRAMS, PROJECTS AND ACTIVITIES")
            ClickCell(Find(Of DataGridView)(report, "mooedg"), 0, "DISBURSEMENT")
            ' Every Said entry is a recorded window, so no message box appeared.
            Assert.Equal(windows.Count, boxes.Said.Count)
        End Using
        ' The window lists the voucher lines together with the OBR each draws on.
        Assert.StartsWith("PROVINCIAL GOVERNOR'S OFFICE,CARAVAN CATERING,0006,", Assert.Single(windows))
    End Sub

    <Fact>
    Public Sub ExportWritesTheShownReportToAWorkbook()
        ' Exports go to the desktop folder, which is created in case the host has none.
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        IO.Directory.CreateDirectory(desktop)
        ' Removes earlier exports so that each Single below finds only this run's file.
        For Each old In IO.Directory.GetFiles(desktop, "PGO *.xlsx").Concat(IO.Directory.GetFiles(desktop, "PROVINCIAL CAPITOL OFFICES *.xlsx"))
            IO.File.Delete(old)
        Next
        Accounting_Finance_Management.My.MySettings.Default.Logo = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "icons", "templogo.png")
        Accounting_Finance_Management.My.MySettings.Default.LGU = "Alleria Provincial Government"
        ' The desktop's opener, as a script that writes down what it was handed.
        Dim bin = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "afm-opener")).FullName
        Dim handed = IO.Path.Combine(bin, "handed")
        ' A shell script named xdg-open, placed first on PATH, appends each path it is handed to a
        ' file instead of opening it.
        IO.File.WriteAllText(IO.Path.Combine(bin, "xdg-open"), $"#!/bin/sh{vbLf}echo ""$1"" >> '{handed}'{vbLf}")
        ' chmod makes the script runnable, and WaitForExit stops the export from running before
        ' that is done.
        Process.Start("chmod", $"+x ""{IO.Path.Combine(bin, "xdg-open")}""").WaitForExit()
        IO.File.Delete(handed)
        Dim path = Environment.GetEnvironmentVariable("PATH")
        ' PATH is restored in Finally so later tests get the real opener.
        Environment.SetEnvironmentVariable("PATH", bin & IO.Path.PathSeparator & path)
        Try
            Using boxes = Modals.Reply(DialogResult.OK), report = Open()
                PickOffice(report, "gover")
                Click(report.ExportBtn)
                ' All offices are named after the LGU, not the office picked before.
                Click(report.AllBtn)
                Click(report.ExportBtn)
                Assert.Empty(boxes.Said)
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Dim file = IO.Directory.GetFiles(desktop, "PGO *.xlsx").Single()
        Dim all = IO.Directory.GetFiles(desktop, "PROVINCIAL CAPITOL OFFICES *.xlsx").Single()
        ' The opener runs separately from the test, so this waits up to five seconds for both
        ' paths to be written.
        Dim until = Date.Now.AddSeconds(5)
        While Not (IO.File.Exists(handed) AndAlso IO.File.ReadAllLines(handed).Length = 2) AndAlso Date.Now < until
            Threading.Thread.Sleep(50)
        End While
        ' Sorted, because the two paths may be handed over in either order.
        Assert.Equal({file, all}, IO.File.ReadAllLines(handed).OrderBy(Function(l) l))
        Using pkg As New ExcelPackage(New IO.FileInfo(file))
            Dim sheet = pkg.Workbook.Worksheets(1)
            ' Rows 1 to 3 hold the heading, with the LGU setting on row 2; the column headers are
            ' on row 8.
            Assert.Equal("Republic of the Philippines", sheet.Cells(1, 1).Value)
            Assert.Equal("Alleria Provincial Government", sheet.Cells(2, 1).Value)
            Assert.Equal("PROVINCIAL ACCOUNTING OFFICE", sheet.Cells(3, 1).Value)
            Assert.Equal({"YEAR", "ACCOUNTS", "ACCOUNT CODE", "ORIGINAL APPROPRIATION"}, Enumerable.Range(1, 4).Select(Function(c) sheet.Cells(8, c).Value.ToString))
            Assert.Equal("UNOBLIGATED BALANCE", sheet.Cells(8, 14).Value)
            ' Each expense class starts with a name row, followed by its lines, a TOTAL row and a
            ' GRAND TOTAL row; the last cell checked is travel's unobligated balance.
            Assert.Equal("PERSONAL SERVICES", sheet.Cells(9, 1).Value)
            Assert.Equal("5-01-01-010", sheet.Cells(10, 3).Value)
            Assert.Equal(1000000D, CDec(sheet.Cells(10, 4).Value))
            Assert.Equal("TOTAL", sheet.Cells(11, 3).Value)
            Assert.Equal("GRAND TOTAL", sheet.Cells(12, 3).Value)
            Assert.Equal(1000000D, CDec(sheet.Cells(12, 4).Value))
            Assert.Equal("MAINTENANCE AND OTHER OPERATING EXPENSES", sheet.Cells(13, 1).Value)
            Assert.Equal(73000D, CDec(sheet.Cells(14, 14).Value))
        End Using
    End Sub
End Class
