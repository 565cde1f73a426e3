''' <summary>
''' Drives the augmentation browser and the OBR disbursement window through real clicks and typed
''' cells, checking the grids, labels and totals they show. Each test reloads the sample data, may
''' add rows of its own and call InitializeTables.Main so the cached tables see them, then opens a
''' form inside a Modals scope that answers any dialog. An empty boxes.Said shows that a run raised
''' no message box. Obligationdata gets a one-row clone of the cached OBR query.
''' </summary>
Public Class AugmentationAndObligationDataTests

    Public Sub New()
        ' xUnit builds a new instance for every test, so rows inserted by one test don't reach the
        ' next.
        TestDatabase.LoadSample()
    End Sub

    ''' <summary>An OBR of budget year 2024, with one line and its account's allotment released that year.</summary>
    Friend Const OldYearOBR As String =
        "INSERT INTO pbo_appropriation (id, budgetyear, officeid, accounttypeid, registryid, acctid, transid, transidprogram, transidproject, sourceid, orgid, PPAs, aipcode, amount, logdate) VALUES (7, 2024, 101, 1, 2, 3, 0, 0, 0, 0, 0, '', '', 90000, '2024-01-01');
         INSERT INTO pbo_allotment (approid, aronumber, amount, datereleased) VALUES (7, 'ARO-2024', 40000, '2024-01-01');
         INSERT INTO pbo_obligation (id, obligationid, transid, officeid, budgetyear, obrnumber, payee, particulars, totalamount, status, logdate) VALUES (7, 7, 5007, 101, '2024-01-01', '0098', 'OLD SUPPLIER', 'Supplies of 2024', 1000, 'CLASSIFIED', '2024-01-02');
         INSERT INTO pbo_obligationqueue (id, obrqueueid, obligationid, acctid, registryid, officeid, budgetyear, obrnumber, accountdetails, amount, status, logdate) VALUES (6, 6, 7, 3, 2, 101, 2024, '0098', 'Office Supplies Expenses', 1000, 'CLASSIFIED', '2024-01-02');"

    <Fact>
    Public Sub AugmentationViewListsRecordsAndOpensTheirSourceAndDestinationLines()
        Using boxes = Modals.Reply(DialogResult.OK), view As New AugmentationView
            view.Show()
            Pump()
            Dim records = RowsOf(view.AugmentationDG)
            Assert.Equal({"PGO", "PHO"}, records.Select(Function(r) r.Cells("office").Value.ToString))
            Assert.Equal(1, view.AugmentationDG.Columns("office").Index)
            Assert.Equal("YEAR", view.AugmentationDG.Columns("augmentyr").HeaderText)

            ' Opening the first record fills both side grids with one detail line each, shown as
            ' office and "code - description" account text.
            ClickCell(view.AugmentationDG, 0, "openbtn")
            Assert.Equal("SOURCE OF FUND/S", view.SourceLabel.Text)
            Assert.Equal("DESTINATION OF FUND/S", view.TargetLabel.Text)
            Assert.Equal({"PGO|5-02-03-010 - Office Supplies Expenses"}, RowsOf(view.SourceDG).Select(Function(r) $"{r.Cells("office").Value}|{r.Cells("account").Value}"))
            Assert.Equal({"PGO|5-02-01-010 - Traveling Expenses - Local"}, RowsOf(view.TargetDG).Select(Function(r) $"{r.Cells("office").Value}|{r.Cells("account").Value}"))

            ' A record with no source lines blanks that side.
            ClickCell(view.AugmentationDG, 1, "openbtn")
            Assert.Equal("", view.SourceLabel.Text)
            Assert.Empty(RowsOf(view.SourceDG))
            Assert.Equal({"PHO|1-07-05-030 - ICT Equipment"}, RowsOf(view.TargetDG).Select(Function(r) $"{r.Cells("office").Value}|{r.Cells("account").Value}"))
            ' Reopening must not add a second office column to the target grid, so the test counts
            ' that column after the second open.
            Assert.Equal(1, view.TargetDG.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Name = "office"))
            Assert.Empty(boxes.Said)
            Click(view.ExitBtn)
            Assert.True(view.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub AugmentationViewShowsNAForAnOfficeOrAccountNoLongerListed()
        ' Record 3 uses office ids 199 and 198 and accounts 99 and 98, which the offices and
        ' accounts lookups don't hold. YEAR(NOW()) dates it to the current year.
        TestDatabase.Exec("INSERT INTO pbo_augmentationid (id, augmentyr, justification, totalamount, status, officeid) VALUES (3, YEAR(NOW()), 'Moved funds', 500, 'APPROVED', 199);
            INSERT INTO pbo_augsourcedetail (augmentationid, officeid, detailid, accountid, registryid, amount, status) VALUES (3, 199, 3, 99, 2, 500, 'APPROVED');
            INSERT INTO pbo_augtargetdetail (augmentationid, officeid, detailid, accountid, registryid, amount, status) VALUES (3, 198, 2, 98, 2, 500, 'APPROVED');")
        Using boxes = Modals.Reply(DialogResult.OK), view As New AugmentationView
            view.Show()
            Pump()
            ' The unknown office shows as N/A in the list, and both detail grids show N/A for
            ' office and account.
            Assert.Equal({"PGO", "PHO", "N/A"}, RowsOf(view.AugmentationDG).Select(Function(r) r.Cells("office").Value.ToString))
            ClickCell(view.AugmentationDG, 2, "openbtn")
            Assert.Equal({"N/A|N/A"}, RowsOf(view.SourceDG).Select(Function(r) $"{r.Cells("office").Value}|{r.Cells("account").Value}"))
            Assert.Equal({"N/A|N/A"}, RowsOf(view.TargetDG).Select(Function(r) $"{r.Cells("office").Value}|{r.Cells("account").Value}"))
            Assert.Empty(boxes.Said)
        End Using
    End Sub

    <Fact>
    Public Sub ObligationdataShowsTheOBRItsLinesBalancesNewAmountTotalAndVouchers()
        Dim obr = InitializeTables.pbo_obligation_query.Clone()
        obr.ImportRow(InitializeTables.pbo_obligation_query.Select("id = 2")(0))
        Dim windows As New List(Of String)
        ' For each modal window, the handler records the row counts of its DataGrids joined by
        ' commas, then closes the window so the test goes on.
        Using boxes = New Modals(Sub(f)
                                     windows.Add(String.Join(",", f.Controls.OfType(Of DataGrid).Select(Function(g) CType(g.DataSource, DataTable).Rows.Count)))
                                     f.Close()
                                 End Sub), view As New Obligationdata With {.Obligationdt = obr}
            view.Show()
            Pump()
            Assert.Equal("OFFICE WAREHOUSE INC.", view.Payee.Text)
            Assert.Equal("0002", view.OBR.Text)
            Assert.Equal("0002", view.DVOBRBtn.ButtonText)
            Assert.Equal(InitializeTables.serverdate.Year.ToString, view.BudgetYear.Text)
            Dim lines = RowsOf(view.DisbursementDG)
            Assert.Equal(2, lines.Count)
            ' The Office Supplies line (acctid 3) shows the same 60,000 balance that
            ' ObligationQueue shows for this line.
            Assert.Equal(60000D, CDec(lines.First(Function(r) r.Cells("acctid").Value = 3).Cells("balance").Value))
            Assert.False(view.DisbursementDG.Columns("id").Visible)

            ' Typing 1000 and 250.50 into the two lines' disbursement cells makes the total box
            ' read 1,250.50.
            TypeAndEnter(view.DisbursementDG, 0, "disbursementamt", "1000")
            TypeAndEnter(view.DisbursementDG, 1, "disbursementamt", "250.50")
            Assert.Equal("1,250.50", view.TotalDVAmt.Text)

            ' The button captioned with the OBR number lists its vouchers. Opening DV-001 raises
            ' one window whose single grid has one row, hence the lone "1".
            Click(view.DVOBRBtn)
            Assert.Equal({"DV-001"}, RowsOf(view.VoucherDG).Select(Function(r) r.Cells("dvnumber").Value.ToString))
            ClickCell(view.VoucherDG, 0, "openbtn")
            Assert.Equal({"1"}, windows)
            Click(view.ExitBtn)
            Assert.True(view.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ObligationdataBalanceCoversTheOBRsOwnBudgetYear()
        ' The 2024 OBR goes straight to the database, so Main must reload the cache before the
        ' query holds row 7.
        TestDatabase.Exec(OldYearOBR)
        InitializeTables.Main()
        Dim obr = InitializeTables.pbo_obligation_query.Clone()
        obr.ImportRow(InitializeTables.pbo_obligation_query.Select("id = 7")(0))
        Using boxes = Modals.Reply(DialogResult.OK), view As New Obligationdata With {.Obligationdt = obr}
            view.Show()
            Pump()
            ' The budget year comes from the OBR's own date, 2024, not the server year. The
            ' balance is that year's 40,000 allotment, and the OBR's 1,000 line is not deducted
            ' from it.
            Assert.Equal("2024", view.BudgetYear.Text)
            Assert.Equal(40000D, CDec(RowsOf(view.DisbursementDG).Single.Cells("balance").Value))
            Assert.Empty(boxes.Said)
        End Using
    End Sub
End Class
