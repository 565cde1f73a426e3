''' <summary>
''' Drives one OBR's ObligationQueue window through clicks, ticks and typed cells. It covers line
''' balances, adding and editing vouchers, returning lines, marking for cancellation, reloading, and
''' the statuses that refuse these actions. Each test starts from the sample data and opens the
''' window with the cached OBR row's details, as the obligations screen does. A save is checked in
''' the window, in the database rows and in the cached InitializeTables tables that other screens
''' read.
''' </summary>
Public Class ObligationQueueTests

    Public Sub New()
        TestDatabase.LoadSample()
        ' These shared fields outlive a form, so a value left by one test could satisfy the next
        ' test's asserts.
        Obligation.dvnumber = Nothing
        Obligation.dvdate = Nothing
        Obligation.updatedstatus = Nothing
    End Sub

    ''' <summary>The OBR's window, opened with its details as the obligations screen hands them.</summary>
    Private Shared Function Open(id As Integer) As ObligationQueue
        ' The OBR must already be in the cached query, so a test that inserts rows calls
        ' InitializeTables.Main before opening.
        Dim obr = InitializeTables.pbo_obligation_query.Select($"id = {id}")(0)
        ' Each detail is read from that cached row, with Trans# and logdate passed as text.
        Dim form As New ObligationQueue(id, New ObligationQueue.ObrDetails With {
            .Payee = obr("payee"), .Particulars = obr("particulars"), .OBR = obr("obrnumber"), .Trans = obr("Trans#").ToString,
            .Status = obr("status"), .TotalAmount = obr("totalamount"), .Note = obr("note"), .DateOfEntry = obr("logdate").ToString})
        form.Show()
        Pump()
        Return form
    End Function

    <Fact>
    Public Sub ShowsTheLinesWithTheirAllotmentBalanceAndTheVouchersWithTheirTotal()
        Using boxes = Modals.Reply(DialogResult.OK), q = Open(2)
            Dim lines = RowsOf(q.ObligationDG)
            Assert.Equal(2, lines.Count)
            ' Office Supplies: allotment 75,000 less augmentation from 10,000, less the 5,000 voucher.
            Assert.Equal(60000D, CDec(lines.First(Function(r) r.Cells("acctid").Value = 3).Cells("balance").Value))
            ' OBR 2 shows the regular-accounts caption in the code box, while OBR 6 below shows a
            ' program's name and code.
            Assert.Equal("Regular Transaction Accounts", q.PPAsCode.Text)
            Assert.Equal({"DV-001"}, RowsOf(q.VoucherDG).Select(Function(r) r.Cells("dvnumber").Value.ToString))
            ' The total is DV-001 alone, the OBR's only voucher.
            Assert.Equal("5,000.00", q.TotalDVAmt.Text)
        End Using
        Using boxes = Modals.Reply(DialogResult.OK), q = Open(6)
            Assert.Equal("HEALTH CARAVAN", q.PPAsLabel.Text)
            Assert.Equal("3000-100-1", q.PPAsCode.Text)
            ' A reload whose program has no appropriation keeps the labels and closes its overlay.
            TestDatabase.Exec("UPDATE pbo_obligationqueue SET transidprogram = 8 WHERE id = 5")
            Click(q.ReloadBtn)
            Assert.Equal("HEALTH CARAVAN", q.PPAsLabel.Text)
            Assert.Empty(Application.OpenForms.OfType(Of Opaque))
        End Using
        ' An OBR with no lines yet opens with an empty list.
        Using boxes = Modals.Reply(DialogResult.OK), q = Open(5)
            ' Opening an OBR with no lines must not close the window.
            Assert.Empty(RowsOf(q.ObligationDG))
            Assert.False(q.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub TheBalanceOfAnEarlierBudgetYearCountsFromThatYearsStart()
        ' OBR 5 gets a 2024 Office Supplies line, backed by its own 2024 appropriation and a
        ' 40,000 allotment.
        TestDatabase.Exec("INSERT INTO pbo_appropriation (id, budgetyear, officeid, registryid, acctid, amount, logdate) VALUES (7, 2024, 101, 2, 3, 50000, '2024-01-01');
            INSERT INTO pbo_allotment (approid, aronumber, amount, datereleased) VALUES (7, 'ARO-2024', 40000, '2024-01-02');
            INSERT INTO pbo_obligationqueue (obrqueueid, obligationid, acctid, registryid, officeid, budgetyear, obrnumber, accountdetails, amount, status, logdate) VALUES (6, 5, 3, 2, 101, 2024, '0099', 'Office Supplies Expenses', 500, 'CLASSIFIED', '2024-01-03')")
        Using boxes = Modals.Reply(DialogResult.OK), q = Open(5)
            ' The balance is the 2024 allotment alone. The current year's allotment, augmentations
            ' and vouchers on this account aren't counted, and neither is the line's own 500.
            Assert.Equal(40000D, CDec(RowsOf(q.ObligationDG)(0).Cells("balance").Value))
            ' A reload must compute the balance the same way as the first load.
            Click(q.ReloadBtn)
            Assert.Equal(40000D, CDec(RowsOf(q.ObligationDG)(0).Cells("balance").Value))
        End Using
    End Sub

    <Fact>
    Public Sub AddAVoucherChecksTheBalanceAndDateThenSavesItEverywhere()
        Using boxes = Modals.Reply(DialogResult.Yes), q = Open(2)
            ' A date typed before the voucher is started.
            q.DVDate.Text = "0315"
            Assert.Equal("DV DATE", q.DVDateLabel.Text)
            ' Add fills the voucher grid with the OBR's two lines and starts the voucher as
            ' CLASSIFIED.
            Click(q.AddBtn)
            Dim grid = q.TransactVoucherDG
            Assert.Equal(2, RowsOf(grid).Count)
            Assert.Equal("CLASSIFIED", q.VoucherStatus.Text)
            Dim supplies = RowsOf(grid).First(Function(r) r.Cells("acctid").Value = 3).Index
            Dim travel = RowsOf(grid).First(Function(r) r.Cells("acctid").Value = 2).Index
            ' Office Supplies starts at 15,000: its 20,000 line less the 5,000 already on DV-001.
            Assert.Equal(15000.0, grid.Rows(supplies).Cells("finalbalance").Value)

            ' Over the line's balance: red and marked.
            TypeAndEnter(grid, supplies, "dvamount", "16000")
            Assert.Equal(-1000.0, grid.Rows(supplies).Cells("finalbalance").Value)
            Assert.Equal(Color.Red, grid.Rows(supplies).Cells("dvamount").Style.ForeColor)
            Assert.NotEqual("", grid.Rows(supplies).Cells("accountdetails").ErrorText)
            q.DVNumber.Text = "DV-002"
            ' 0230 would be February 30, which is no date, so it shows as 02-30 and the label
            ' reads ERROR!.
            q.DVDate.Text = "0230"
            LeaveFocus(q.DVDate)
            Assert.Equal("ERROR!", q.DVDateLabel.Text)
            Assert.Equal("02-30", q.DVDate.Text)
            ' Saving is refused twice, in order. First the date blocks it; then, with 0315 back,
            ' the −1,000 balance does. Neither refusal asks for confirmation.
            Click(q.SaveBtn)
            q.DVDate.Text = "0315"
            Assert.Equal("DV DATE", q.DVDateLabel.Text)
            Click(q.SaveBtn)
            Assert.Equal({"You have errors to fix on date.", "One or more transactions would result in a negative balance. Please review the entries."}, boxes.Said)

            TypeAndEnter(grid, supplies, "dvamount", "4000")
            TypeAndEnter(grid, travel, "dvamount", "2500.50")
            ' 15,000 − 4,000 = 11,000, which clears the error. The total is 4,000 + 2,500.50 =
            ' 6,500.50.
            Assert.Equal(11000.0, grid.Rows(supplies).Cells("finalbalance").Value)
            Assert.Equal("", grid.Rows(supplies).Cells("accountdetails").ErrorText)
            Assert.Equal("6,500.50", q.TotalVoucherAmount.Text)
            ' This time the confirmation is answered Yes, and the new voucher joins DV-001 in the
            ' list.
            Click(q.SaveBtn)
            Assert.Equal("Do you want to save this new Disbursement Voucher?", boxes.Said.Last)
            Assert.Equal("New Disbursement Voucher has been saved successfully.", q.StatusLabel.Text)
            Assert.Equal({"DV-001", "DV-002"}, RowsOf(q.VoucherDG).Select(Function(r) r.Cells("dvnumber").Value.ToString))
            Assert.Equal("DV-002", Obligation.dvnumber)
        End Using

        Dim year = InitializeTables.serverdate.Year
        Dim voucher = TestDatabase.Query("SELECT * FROM pbo_obligationvoucher WHERE dvnumber = 'DV-002'").Rows(0)
        Assert.Equal(6500.5D, CDec(voucher("totalamount")))
        ' A date typed as month and day takes the server's year.
        Assert.Equal(New Date(year, 3, 15), voucher("dvdate"))
        Assert.Equal(2, voucher("obligationid"))
        Dim details = TestDatabase.Query($"SELECT obrqueueid, accountdetails, dvamount, budgetyear FROM pbo_obligationvoucherdetail WHERE obrvoucherid = {voucher("id")} ORDER BY obrqueueid")
        Assert.Equal({"Office Supplies Expenses 4000.00", "Traveling Expenses - Local 2500.50"}, details.AsEnumerable.Select(Function(r) $"{r("accountdetails")} {r("dvamount")}"))
        Assert.Equal(year, details.Rows(0)("budgetyear"))
        ' Office Supplies' queue dvamount grows to 5,000 + 4,000 = 9,000, and Traveling gets
        ' 2,500.50.
        Assert.Equal({"9000.00", "2500.50"}, TestDatabase.Query("SELECT dvamount FROM pbo_obligationqueue WHERE obligationid = 2 ORDER BY id").AsEnumerable.Select(Function(r) r("dvamount").ToString))
        Dim obr = TestDatabase.Query("SELECT auditedamount, dvnumber, dvdate FROM pbo_obligation WHERE id = 2").Rows(0)
        ' The OBR's audited amount becomes the voucher total, and the OBR records the new DV
        ' number.
        Assert.Equal(6500.5D, CDec(obr("auditedamount")))
        Assert.Equal("DV-002", obr("dvnumber"))
        ' The cached tables got the same changes.
        Assert.Equal(9000D, CDec(InitializeTables.pbo_obligationqueue.Select("id = 2")(0)("dvamount")))
        Assert.Equal(voucher("id"), InitializeTables.pbo_obligationvoucher.Select("dvnumber = 'DV-002'")(0)("id"))
        Assert.Equal(2, InitializeTables.pbo_obligationvoucherdetail.Select($"obrvoucherid = {voucher("id")}").Length)
    End Sub

    <Fact>
    Public Sub OpenAVoucherAndUpdateItToZeroCancelsIt()
        ' A second voucher on the same line, which the cancellation leaves standing.
        TestDatabase.Exec("INSERT INTO pbo_obligationvoucher (id, obligationid, budgetyear, dvdate, dvnumber, totalamount, status) VALUES (3, 2, YEAR(NOW()), NOW(), 'DV-003', 1000, 'CLASSIFIED')")
        TestDatabase.Exec("INSERT INTO pbo_obligationvoucherdetail (obrvoucherid, obrqueueid, acctid, officeid, registryid, accountdetails, dvamount) VALUES (3, 2, 3, 101, 2, 'Office Supplies Expenses', 1000)")
        ' The line's dvamount is raised to 6,000 = 5,000 + 1,000 to cover both vouchers, and Main
        ' reloads the cache.
        TestDatabase.Exec("UPDATE pbo_obligationqueue SET dvamount = 6000 WHERE id = 2")
        InitializeTables.Main()
        Using boxes = Modals.Reply(DialogResult.Yes), q = Open(2)
            ' Opening a voucher, then starting a new one, then opening it again.
            ClickCell(q.VoucherDG, 0, "voucherbtn")
            Click(q.AddBtn)
            ' After Add the grid holds the OBR's two lines. The next open must still load DV-001
            ' into edit mode.
            Assert.Equal(2, RowsOf(q.TransactVoucherDG).Count)
            ClickCell(q.VoucherDG, 0, "voucherbtn")
            Assert.Equal("You are now in Edit Mode.", q.StatusLabel.Text)
            Assert.Equal("DV-001", q.DVNumber.Text)
            Dim grid = q.TransactVoucherDG
            Assert.Equal(20000D, CDec(RowsOf(grid)(0).Cells("amount").Value))
            ' 25,000 is more than the line's 20,000, so the first update is refused with a message
            ' and asks nothing.
            TypeAndEnter(grid, 0, "dvamount", "25000")
            Click(q.UpdateBtn)
            ' Zero is then confirmed. DV-001 turns CANCELLED, its detail falls to 0.00, and the
            ' line's dvamount drops 6,000 − 5,000 = 1,000. That leaves DV-003's 1,000 as the
            ' total.
            TypeAndEnter(grid, 0, "dvamount", "0")
            Click(q.UpdateBtn)
            Assert.Equal({"Sorry, but the disbursement amount is greater than the obligation amount.", "Save changes to the Disbursement Voucher amount?"}, boxes.Said)
            Assert.Equal("1,000.00", q.TotalDVAmt.Text)
        End Using
        Assert.Equal("CANCELLED", TestDatabase.Query("SELECT status FROM pbo_obligationvoucher WHERE id = 1").Rows(0)(0))
        Assert.Equal("Office Supplies Expenses 0.00", TestDatabase.Query("SELECT CONCAT(accountdetails, ' ', dvamount) FROM pbo_obligationvoucherdetail WHERE id = 1").Rows(0)(0))
        Assert.Equal("1000.00", TestDatabase.Query("SELECT dvamount FROM pbo_obligationqueue WHERE id = 2").Rows(0)(0).ToString)
        Assert.Equal("CANCELLED", InitializeTables.pbo_obligationvoucher.Select("id = 1")(0)("status"))
    End Sub

    <Fact>
    Public Sub AnUpdateIsRefusedWhileAnyLineExceedsItsAmount()
        TestDatabase.Exec("INSERT INTO pbo_obligationvoucherdetail (obrvoucherid, obrqueueid, acctid, officeid, registryid, accountdetails, dvamount) VALUES (1, 3, 2, 101, 2, 'Traveling Expenses - Local', 0)")
        InitializeTables.Main()
        Using boxes = Modals.Reply(DialogResult.Yes), q = Open(2)
            ClickCell(q.VoucherDG, 0, "voucherbtn")
            Dim grid = q.TransactVoucherDG
            TypeAndEnter(grid, 0, "dvamount", "25000")
            TypeAndEnter(grid, 1, "dvamount", "100")
            Click(q.UpdateBtn)
            ' One line over its amount blocks the whole update without asking, and DV-001's first
            ' detail keeps its 5,000.
            Assert.Equal({"Sorry, but the disbursement amount is greater than the obligation amount."}, boxes.Said)
        End Using
        Assert.Equal("5000.00", TestDatabase.Query("SELECT dvamount FROM pbo_obligationvoucherdetail WHERE id = 1").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub ReturnForCancellationReloadAndTheBlockedStatuses()
        Using boxes = Modals.Reply(DialogResult.Yes), q = Open(2)
            Click(q.ReturnBtn)
            ' Return needs at least one ticked line; with none it shows this message and changes
            ' nothing.
            Assert.Equal({"Please select at least one account to return."}, boxes.Said)
            Tick(q.ObligationDG, 0, "returnchk")
            ' The Yes confirmation is the only new message. Only the ticked first line becomes
            ' RETURNED. The window, the shared field and the cached query all take the OBR's new
            ' status.
            Click(q.ReturnBtn)
            Assert.Equal(1, boxes.Said.Count)
            Assert.Equal("RETURNED", q.StatusText.Text)
            Assert.Equal("RETURNED", Obligation.updatedstatus)
            Assert.Equal({"RETURNED", "CLASSIFIED"}, TestDatabase.Query("SELECT status FROM pbo_obligationqueue WHERE obligationid = 2 ORDER BY id").AsEnumerable.Select(Function(r) r(0).ToString))
            Assert.Equal("RETURNED", InitializeTables.pbo_obligation_query.Select("id = 2")(0)("status"))

            ' For Cancellation marks the OBR and every one of its lines, and leaves no Opaque
            ' overlay open.
            Click(q.forCancellationBtn)
            Assert.Equal("Continue to change status 'For Cancellation'?", boxes.Said.Last)
            Assert.Empty(Application.OpenForms.OfType(Of Opaque))
            Assert.Equal("FOR CANCELLATION", q.StatusText.Text)
            Assert.Equal("FOR CANCELLATION", TestDatabase.Query("SELECT status FROM pbo_obligation WHERE id = 2").Rows(0)(0))
            Assert.Equal(0, CInt(TestDatabase.Query("SELECT COUNT(*) FROM pbo_obligationqueue WHERE obligationid = 2 AND status <> 'FOR CANCELLATION'").Rows(0)(0)))

            ' Reload reads the database again: the line shows the new 21,000, but the balance
            ' stays 60,000 because the line amount isn't part of it.
            TestDatabase.Exec("UPDATE pbo_obligationqueue SET amount = 21000 WHERE id = 2")
            Click(q.ReloadBtn)
            Dim line = RowsOf(q.ObligationDG).First(Function(r) r.Cells("id").Value = 2)
            Assert.Equal(21000D, CDec(line.Cells("amount").Value))
            Assert.Equal(60000D, CDec(line.Cells("balance").Value))

            Click(q.ReloadLinkVoucher)
            Hover(q.ReturnBtn)
            ' The hover captions carry the OBR number.
            Assert.Equal("Return OBR 0002", q.ButtonLabel.Text)
            Hover(q.AddBtn)
            Assert.Equal("Create a new voucher document for OBR 0002.", q.ButtonsLabelVouchers.Text)
            Assert.Equal(2, boxes.Said.Count)
            Click(q.CloseBtn)
            Assert.True(q.IsDisposed)
        End Using
        ' An OBR still with the Budget Office takes no voucher, return, cancellation or reload.
        Using boxes = Modals.Reply(DialogResult.OK), q = Open(3)
            Click(q.AddBtn)
            Click(q.ReturnBtn)
            Click(q.forCancellationBtn)
            Click(q.ReloadBtn)
            ' For the PENDING OBR, each of the four buttons shows the same in-progress message
            ' once, and the status stays PENDING.
            Assert.Equal(4, boxes.Said.Count)
            Assert.All(boxes.Said, Sub(m) Assert.Equal("The OBR document is still in progress  by the Budget Office.", m))
            Assert.Equal("PENDING", TestDatabase.Query("SELECT status FROM pbo_obligation WHERE id = 3").Rows(0)(0))
        End Using
    End Sub
End Class
