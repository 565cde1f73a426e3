''' <summary>
''' Drives the obligation screen inside a real form against the sample database. It covers the OBR
''' list and its search, tagging OBRs for a combined voucher, the per-OBR queue window and the
''' multi-voucher window. Each test hosts the screen with Host, acts through Tick, Click, Key and
''' ClickCell, and reads grids back by column name. Modal windows go to a Modals callback, which
''' works the window under test and gives every other prompt a fixed DialogResult. The Shared obrID
''' and multiDV dictionaries carry tagged OBRs from the screen to the voucher window.
''' </summary>
Public Class ObligationScreenTests

    Public Sub New()
        ' Reloads the sample data so that rows written by an earlier test, such as a saved voucher
        ' or a returned status, cannot change the counts asserted here.
        TestDatabase.LoadSample()
        ' obrID and multiDV are Shared and outlive each screen instance; without clearing them,
        ' tags ticked in one test would appear as extra tags or voucher OBRs in the next.
        Obligation.obrID.Clear()
        Obligation.multiDV.Clear()
    End Sub

    ''' <summary>
    ''' Returns the visible host form with the docked screen; callers dispose Item1, and disposing
    ''' the form also disposes the screen it contains.
    ''' </summary>
    Private Shared Function Host() As Tuple(Of Form, Obligation)
        Dim form As New Form With {.Size = New Size(1400, 800)}
        Dim screen As New Obligation With {.Dock = DockStyle.Fill}
        form.Controls.Add(screen)
        form.Show()
        ' Processes pending window messages so the screen's load-time work has filled its grid
        ' before any test reads it.
        Pump()
        Return Tuple.Create(form, screen)
    End Function

    ''' <summary>
    ''' First throws when no row has that OBR number, so a missing row fails the test instead of
    ''' yielding Nothing.
    ''' </summary>
    Private Shared Function RowOf(grid As DataGridView, obr As String) As DataGridViewRow
        Return RowsOf(grid).First(Function(r) r.Cells("obrnumber").Value.ToString = obr)
    End Function

    <Fact>
    Public Sub ListsThisYearsOfficeOBRsAndFindsByNumber()
        Dim h = Host()
        Using h.Item1
            Dim grid = h.Item2.ObligationDG
            ' The numbers are sorted so the check does not depend on grid order; the PHO row
            ' alongside PGO rows shows more than one office is listed.
            Assert.Equal({"0001", "0002", "0003", "0006"}, RowsOf(grid).Select(Function(r) r.Cells("obrnumber").Value.ToString).OrderBy(Function(x) x))
            Assert.Equal("PHO", RowOf(grid, "0003").Cells("officedesc").Value)
            ' The column position and header are part of the layout under test, so moving or
            ' renaming the column fails here.
            Assert.Equal(2, grid.Columns("officedesc").Index)
            Assert.Equal("OBR Number", grid.Columns("obrnumber").HeaderText)

            ' Enter runs the search on the typed text; a DV number narrows the list to the OBR
            ' carrying it, 0002 here.
            h.Item2.ScanFind.Text = "DV-001"
            Key(h.Item2.ScanFind, Keys.Enter)
            Assert.Equal({"0002"}, RowsOf(grid).Select(Function(r) r.Cells("obrnumber").Value.ToString))
            ' An unmatched search raises a message box, which Reply answers OK and records in
            ' Said.
            Using boxes = Modals.Reply(DialogResult.OK)
                h.Item2.ScanFind.Text = "no-such"
                Key(h.Item2.ScanFind, Keys.Enter)
                Assert.Equal({"There is no record found no-such"}, boxes.Said)
            End Using
            ' Escape empties the search box and brings back all four rows.
            Key(h.Item2.ScanFind, Keys.Escape)
            Assert.Equal(4, RowsOf(grid).Count)
            Assert.Equal("", h.Item2.ScanFind.Text)

            ' A new year with no OBRs yet reloads to an empty list.
            Exec("UPDATE pbo_obligation SET budgetyear = MAKEDATE(YEAR(NOW()) - 1, 1)")
            ' Every OBR now sits in last year's budget, so an empty result from this second Escape
            ' shows it queries the database again rather than restoring the earlier list.
            Key(h.Item2.ScanFind, Keys.Escape)
            Assert.Empty(RowsOf(grid))
        End Using
    End Sub

    ''' <summary>
    ''' Ticking chkbtn toggles a tag: each ticked OBR adds an "OBR nnnn" button to OBRFlow, its
    ''' number to the comma-joined OBRLists and its id to obrID, and a second tick removes all
    ''' three.
    ''' </summary>
    <Fact>
    Public Sub TickingTagsOBRsRefusesTheBudgetOfficesAndClearRemovesAll()
        Dim h = Host()
        ' OK answers the refusal message so the test does not block on it.
        Using boxes = Modals.Reply(DialogResult.OK), window = h.Item1
            Dim screen = h.Item2
            Dim grid = screen.ObligationDG
            ' Reads the tag captions afresh on each call, in the order the buttons sit in OBRFlow.
            Dim tags = Function() screen.OBRFlow.Controls.OfType(Of Button).Select(Function(b) b.Text).ToList()
            Tick(grid, RowOf(grid, "0001").Index, "chkbtn")
            Tick(grid, RowOf(grid, "0002").Index, "chkbtn")
            Assert.Equal({"OBR 0001", "OBR 0002"}, tags())
            Assert.Equal("OBR 0001, OBR 0002", screen.OBRLists.Text)
            ' obrID is keyed by the OBR's id (1 and 2 for 0001 and 0002), not by its number.
            Assert.Equal({1, 2}, Obligation.obrID.Keys.OrderBy(Function(k) k))

            Tick(grid, RowOf(grid, "0001").Index, "chkbtn")
            Assert.Equal({"OBR 0002"}, tags())
            Assert.Equal("OBR 0002", screen.OBRLists.Text)
            Assert.Equal({2}, Obligation.obrID.Keys)

            ' 0003 is refused with a message and adds no tag, so 0002 stays the only one.
            Tick(grid, RowOf(grid, "0003").Index, "chkbtn")
            Assert.Equal({"The OBR document is still in progress  by the Budget Office."}, boxes.Said)
            Assert.Equal({"OBR 0002"}, tags())

            ' ClearOBR resets every tag store and unticks each row; an untouched check cell can
            ' hold Nothing, so the check reads Nothing as False.
            Click(screen.ClearOBR)
            Assert.Empty(tags())
            Assert.Equal("", screen.OBRLists.Text)
            Assert.Empty(Obligation.obrID)
            Assert.All(RowsOf(grid), Sub(r) Assert.False(CBool(If(r.Cells("chkbtn").Value, False))))
        End Using
    End Sub

    ''' <summary>
    ''' Open shows the OBR in a modal queue window, and a return made there must show up in the
    ''' screen's row once the window closes.
    ''' </summary>
    <Fact>
    Public Sub OpenShowsTheOBRAndItsChangesComeBackToTheRow()
        Dim h = Host()
        Dim opened As New List(Of String)
        ' Set per case after Modals is built; the callback reads it only when the queue window
        ' appears, and Nothing means just close.
        Dim work As Action(Of ObligationQueue) = Nothing
        ' Any modal that is not the queue window is answered OK; the queue window is recorded,
        ' worked on, then closed with its own button.
        Using boxes = New Modals(Sub(f)
                                     Dim q = TryCast(f, ObligationQueue)
                                     If q Is Nothing Then
                                         f.DialogResult = DialogResult.OK
                                     Else
                                         ' One entry per opening: OBR number, payee, office name
                                         ' and number, transaction number and the formatted total,
                                         ' joined by bars.
                                         opened.Add($"{q.OBRNumber.Text}|{q.PayeeText.Text}|{q.OfficeName.Text}|{q.OfficeNumber.Text}|{q.TransNumber.Text}|{q.TotalAmountText.Text}")
                                         work?.Invoke(q)
                                         Click(q.CloseBtn)
                                     End If
                                 End Sub), window = h.Item1
            Dim grid = h.Item2.ObligationDG
            ' Ticks the first queue line for return and presses Return, the change that should
            ' flow back to the screen's grid.
            work = Sub(q)
                       Tick(q.ObligationDG, 0, "returnchk")
                       Click(q.ReturnBtn)
                   End Sub
            ClickCell(grid, RowOf(grid, "0001").Index, "openbtn")
            Assert.Equal({"0001|JUAN DELA CRUZ|PROVINCIAL GOVERNOR'S OFFICE|1011|5001|12,000.00"}, opened)
            Assert.Equal("RETURNED", RowOf(grid, "0001").Cells("status").Value)
            ' No Opaque overlay may stay open after the modal closes.
            Assert.Empty(Application.OpenForms.OfType(Of Opaque))

            ' Opening another OBR and closing it changes nothing on its row.
            work = Nothing
            ' With work cleared the window is only opened and closed, so 0006 keeps its CLASSIFIED
            ' status and empty DV number.
            ClickCell(grid, RowOf(grid, "0006").Index, "openbtn")
            Assert.Equal(2, opened.Count)
            Assert.Equal("CLASSIFIED", RowOf(grid, "0006").Cells("status").Value)
            Assert.Equal("", RowOf(grid, "0006").Cells("dvnumber").Value)
        End Using
    End Sub

    ''' <summary>
    ''' Tagging 0001 and 0002 and pressing CreateVoucherBtn opens one CreateMultiVouchers window;
    ''' saving there stores a single voucher for both OBRs and writes its DV number into both rows.
    ''' </summary>
    <Fact>
    Public Sub CreateVoucherMakesOneVoucherForTheTaggedOBRsAndWritesItsNumberBack()
        Dim h = Host()
        Dim seen As New List(Of String)
        ' Prompts other than the voucher window get Yes, so the save confirmation goes through.
        Using boxes = New Modals(Sub(f)
                                     Dim m = TryCast(f, CreateMultiVouchers)
                                     If m Is Nothing Then
                                         f.DialogResult = DialogResult.Yes
                                         Return
                                     End If
                                     Dim grid = m.TransactVoucherDG
                                     ' Records every voucher line as OBR:balance before anything
                                     ' is typed: one line for 0001, two for 0002, then a TOTAL row
                                     ' with an empty balance.
                                     seen.Add(String.Join(";", RowsOf(grid).Select(Function(r) $"{r.Cells("obrnumber").Value}:{r.Cells("balance").Value}")))
                                     ' The flow panel's buttons carry the bare number; clicking
                                     ' 0002 loads that OBR's header and its two lines into
                                     ' ObligationDG.
                                     Click(m.ObrFlowPanel.Controls.OfType(Of Button).Single(Function(b) b.Text = "0002"))
                                     seen.Add($"{m.OBRNumber.Text}|{m.PayeeText.Text}|{m.OfficeName.Text}|{RowsOf(m.ObligationDG).Count}")
                                     m.DVNumber.Text = "DV-MULTI-1"
                                     m.DVDate.Text = "0401"
                                     ' Each disbursement is typed into its row and committed with
                                     ' Enter, which updates that row's balance and the voucher
                                     ' total.
                                     TypeAndEnter(grid, 0, "disbursement", "12000")
                                     TypeAndEnter(grid, 1, "disbursement", "1500.25")
                                     ' Worked: total 12,000 + 1,500.25 = 13,500.25; TOTAL balance
                                     ' (12,000 − 12,000) + (15,000 − 1,500.25) + 10,000 =
                                     ' 23,499.75.
                                     seen.Add($"{m.TotalVoucherAmount.Text}|{RowsOf(grid).Last.Cells("balance").Value}")
                                     Click(m.SaveBtn)
                                     Click(m.CloseBtn)
                                 End Sub), window = h.Item1
            Dim screen = h.Item2
            Tick(screen.ObligationDG, RowOf(screen.ObligationDG, "0001").Index, "chkbtn")
            Tick(screen.ObligationDG, RowOf(screen.ObligationDG, "0002").Index, "chkbtn")
            Click(screen.CreateVoucherBtn)
            Assert.Equal("DV-MULTI-1", RowOf(screen.ObligationDG, "0001").Cells("dvnumber").Value)
            Assert.Equal("DV-MULTI-1", RowOf(screen.ObligationDG, "0002").Cells("dvnumber").Value)
            ' multiDV is left empty once the voucher has been created.
            Assert.Empty(Obligation.multiDV)
        End Using
        ' Checked after the window has closed, because the callback gathers these entries while it
        ' runs.
        Assert.Equal({"0001:12000;0002:15000;0002:10000;TOTAL:", "0002|OFFICE WAREHOUSE INC.|PROVINCIAL GOVERNOR'S OFFICE|2", "13,500.25|23,499.75"}, seen)
        Dim voucher = TestDatabase.Query("SELECT * FROM pbo_obligationvoucher WHERE dvnumber = 'DV-MULTI-1'").Rows(0)
        ' The voucher keeps the ids of its OBRs comma-joined, and its total is the sum of the two
        ' typed disbursements.
        Assert.Equal("1,2", voucher("obrmultivoucherid"))
        Assert.Equal(13500.25D, CDec(voucher("totalamount")))
        ' Only the lines given a disbursement get a voucher line; queue and OBR amounts add up.
        Assert.Equal({"1:Traveling Expenses - Local:12000.00", "2:Office Supplies Expenses:1500.25"}, TestDatabase.Query($"SELECT obrqueueid, accountdetails, dvamount FROM pbo_obligationvoucherdetail WHERE obrvoucherid = {voucher("id")} ORDER BY obrqueueid").AsEnumerable.Select(Function(r) $"{r(0)}:{r(1)}:{r(2)}"))
        ' Queue 3, given no disbursement, stays at 0.00; queue 2 ends at 6,500.25, so the 1,500.25
        ' is added to what it already held.
        Assert.Equal({"12000.00", "6500.25", "0.00"}, TestDatabase.Query("SELECT dvamount FROM pbo_obligationqueue WHERE id IN (1, 2, 3) ORDER BY id").AsEnumerable.Select(Function(r) r(0).ToString))
        ' Each OBR's audited amount equals the amount on its queue lines: 12,000 for OBR 1 and
        ' 6,500.25 for OBR 2.
        Assert.Equal({"12000.00", "6500.25"}, TestDatabase.Query("SELECT auditedamount FROM pbo_obligation WHERE id IN (1, 2) ORDER BY id").AsEnumerable.Select(Function(r) r(0).ToString))
    End Sub

    ''' <summary>
    ''' The window rejects a bad DV date and a disbursement above a line's balance and saves
    ''' nothing, while Button1 prints one line per OBR to the console.
    ''' </summary>
    <Fact>
    Public Sub MultiVoucherChecksTheDateAndBalancesAndPrintsPerOBRTotals()
        Dim h = Host()
        Dim seen As New List(Of String)
        Dim printed As New IO.StringWriter
        Using boxes = New Modals(Sub(f)
                                     Dim m = TryCast(f, CreateMultiVouchers)
                                     If m Is Nothing Then
                                         f.DialogResult = DialogResult.OK
                                         Return
                                     End If
                                     Dim grid = m.TransactVoucherDG
                                     Click(m.ObrFlowPanel.Controls.OfType(Of Button).Single(Function(b) b.Text = "0002"))
                                     ' Account id and allotment balance for each of 0002's lines.
                                     seen.Add(String.Join(";", RowsOf(m.ObligationDG).Select(Function(r) $"{r.Cells("acctid").Value}:{r.Cells("balance").Value}")))
                                     m.DVNumber.Text = "DV-X"
                                     ' An impossible date turns DVDateLabel to ERROR! at once; a
                                     ' valid one brings back the DV DATE caption.
                                     m.DVDate.Text = "1332"
                                     seen.Add(m.DVDateLabel.Text)
                                     ' 15,000.01 against a 15,000 balance leaves −0.01, which is
                                     ' shown in red.
                                     TypeAndEnter(grid, 1, "disbursement", "15000.01")
                                     seen.Add($"{CDbl(grid.Rows(1).Cells("balance").Value):F2}|{grid.Rows(1).Cells("disbursement").Style.ForeColor.Name}")
                                     ' Both saves are refused: first for the date, then, with the
                                     ' date fixed, for the negative balance.
                                     Click(m.SaveBtn)
                                     m.DVDate.Text = "0102"
                                     seen.Add(m.DVDateLabel.Text)
                                     Click(m.SaveBtn)
                                     TypeAndEnter(grid, 1, "disbursement", "15000")
                                     ' Output is redirected only around Button1 so printed holds
                                     ' just its lines; the original writer is put back before
                                     ' closing.
                                     Dim console = System.Console.Out
                                     System.Console.SetOut(printed)
                                     Click(m.Button1)
                                     System.Console.SetOut(console)
                                     ' Closed without a successful save, so no DV-X voucher is
                                     ' written.
                                     m.Close()
                                 End Sub), window = h.Item1
            Dim screen = h.Item2
            Tick(screen.ObligationDG, RowOf(screen.ObligationDG, "0001").Index, "chkbtn")
            Tick(screen.ObligationDG, RowOf(screen.ObligationDG, "0002").Index, "chkbtn")
            Click(screen.CreateVoucherBtn)
            ' Skip(1) leaves out the first message; the rest are the two refusals, in order.
            Assert.Equal({"You have errors to fix on date.", "One or more transactions would result in a negative balance. Please review the entries."}, boxes.Said.Skip(1))
        End Using
        ' Office Supplies' allotment balance from the report; Traveling's.
        Assert.Equal({"3:60000.00;2:115000.00", "ERROR!", "-0.01|Red", "DV DATE"}, seen)
        ' Splitting on both line endings keeps the check independent of the platform's newline.
        Assert.Equal({"1 | 0001 | 12000.00 | 0.00 | 12000", "2 | 0002 | 30000.00 | 15000 | 10000"},
                     printed.ToString.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries))
        Assert.Equal(0, CInt(TestDatabase.Query("SELECT COUNT(*) FROM pbo_obligationvoucher WHERE dvnumber = 'DV-X'").Rows(0)(0)))
    End Sub

    ''' <summary>
    ''' An OBR with no queue lines can be tagged together with one that has lines; the window lists
    ''' only the existing lines and accepts a hand-typed total.
    ''' </summary>
    <Fact>
    Public Sub MultiVoucherTakesAnOBRWithNoLinesAndASaveWithOnlyTheTotalTyped()
        ' 0007 is CLASSIFIED and dated in the current budget year, so it appears on the screen
        ' once InitializeTables.Main runs again after the insert.
        TestDatabase.Exec("INSERT INTO pbo_obligation (id, obligationid, transid, officeid, budgetyear, obrnumber, payee, particulars, totalamount, status) VALUES (7, 7, 5007, 101, MAKEDATE(YEAR(NOW()), 1), '0007', 'NO LINES YET', 'Lines to follow', 100, 'CLASSIFIED')")
        InitializeTables.Main()
        Dim h = Host()
        Dim seen As New List(Of String)
        Using boxes = New Modals(Sub(f)
                                     Dim m = TryCast(f, CreateMultiVouchers)
                                     If m Is Nothing Then
                                         ' Every prompt gets No, so the save confirmation is
                                         ' declined.
                                         f.DialogResult = DialogResult.No
                                         Return
                                     End If
                                     ' Only 0001's line and the TOTAL row, since 0007 has no
                                     ' lines.
                                     seen.Add(String.Join(";", RowsOf(m.TransactVoucherDG).Select(Function(r) r.Cells("obrnumber").Value)))
                                     Click(m.ObrFlowPanel.Controls.OfType(Of Button).Single(Function(b) b.Text = "0007"))
                                     seen.Add($"{m.OBRNumber.Text}|{m.PayeeText.Text}|{RowsOf(m.ObligationDG).Count}")
                                     m.DVNumber.Text = "DV-7"
                                     m.DVDate.Text = "0401"
                                     m.TotalVoucherAmount.Text = "100"
                                     Click(m.SaveBtn)
                                     ' Zero Opaque forms shows the declined save leaves no overlay
                                     ' behind.
                                     seen.Add(Application.OpenForms.OfType(Of Opaque).Count.ToString)
                                     m.Close()
                                 End Sub), window = h.Item1
            Dim screen = h.Item2
            Tick(screen.ObligationDG, RowOf(screen.ObligationDG, "0001").Index, "chkbtn")
            Tick(screen.ObligationDG, RowOf(screen.ObligationDG, "0007").Index, "chkbtn")
            Click(screen.CreateVoucherBtn)
            ' After the first message, the only one is the save question, which No declines.
            Assert.Equal({"Do you want to save this new Disbursement Voucher?"}, boxes.Said.Skip(1))
        End Using
        Assert.Equal({"0001;TOTAL", "0007|NO LINES YET|0", "0"}, seen)
    End Sub

    ''' <summary>
    ''' An OBR from an earlier budget year gets its allotment balance from that year: 40,000.00 on
    ''' account 3, where the current-year test sees 60,000.00.
    ''' </summary>
    <Fact>
    Public Sub MultiVoucherBudgetBalanceCoversTheOBRsOwnBudgetYear()
        TestDatabase.Exec(AugmentationAndObligationDataTests.OldYearOBR)
        InitializeTables.Main()
        ' Seeds obrID and the flow panel directly, as tagging on the screen would, so the window
        ' opens without the obligation screen.
        Obligation.obrID(7) = New Button With {.Text = "OBR 0098"}
        Using m As New CreateMultiVouchers
            m.ObrFlowPanel.Controls.Add(New Button With {.Text = "0098"})
            m.Show()
            Pump()
            ' Single fails unless the seeded button is the panel's only one.
            Click(m.ObrFlowPanel.Controls.OfType(Of Button).Single)
            Assert.Equal({"3:40000.00"}, RowsOf(m.ObligationDG).Select(Function(r) $"{r.Cells("acctid").Value}:{r.Cells("balance").Value}"))
        End Using
    End Sub
End Class
