''' <summary>
''' Tests MySQLCore and InitializeTables against the test database without forms. An insert or
''' update must reach both the database and a cached DataTable with the same values. A failing
''' statement must show one message box and return Nothing. Main must fill every shared cached table
''' and the server date. The SAOB report procedure must give the expected amounts for one office,
''' year and date range. Each test starts with TestDatabase.Point and inserts only the rows it
''' needs.
''' </summary>
Public Class DataLayerTests

    Public Sub New()
        TestDatabase.Point()
    End Sub

    <Fact>
    Public Sub InsertGivesTheLastIdAndMirrorsTheRowWithIt()
        Dim core As New MySQLCore
        Dim cache = TestDatabase.Query("SELECT * FROM pbo_obligationvoucher")
        Dim values As New Dictionary(Of String, Object) From {
            {"obligationid", 4}, {"budgetyear", 2026}, {"dvdate", "2026-03-15"}, {"dvnumber", "DV-'1"},
            {"totalamount", "1250.50"}, {"linkvoucher", Nothing}, {"status", "CLASSIFIED"}}
        ' The same values are inserted twice, once through the long overload, so ReturnLastID must
        ' give the second row's id, 2.
        core.MySql_ExecuteNonQueryString("pbo_obligationvoucher", values, Nothing, True, Nothing, Nothing, False, Nothing)
        core.MySql_ExecuteNonQueryString("pbo_obligationvoucher", values, Nothing, True)
        Dim id = core.ReturnLastID()
        Assert.Equal(2L, id)
        Dim saved = TestDatabase.Query("SELECT * FROM pbo_obligationvoucher WHERE id = 2").Rows(0)
        ' The quote in DV-'1 comes back as typed, the text 1250.50 is stored as a decimal, and
        ' Nothing becomes NULL.
        Assert.Equal("DV-'1", saved("dvnumber"))
        Assert.Equal(1250.5D, CDec(saved("totalamount")))
        Assert.True(IsDBNull(saved("linkvoucher")))

        ' The cache was read while the table was empty, so its new row lands at index 0. That row
        ' takes the last inserted id, 2, and the date text becomes a Date.
        core.Execute_DatatableNewRow(cache, values)
        Assert.Equal(2, cache.Rows(0)("id"))
        Assert.Equal(New Date(2026, 3, 15), cache.Rows(0)("dvdate"))
        ' Values that carry their own id keep it.
        values("id") = 9
        core.Execute_DatatableNewRow(cache, values)
        Assert.Equal(9, cache.Rows(1)("id"))
    End Sub

    <Fact>
    Public Sub UpdateChangesOnlyTheRowsOfTheWhereTextInTheDatabaseAndTheCache()
        TestDatabase.Exec("INSERT INTO pbo_obligation (id, obligationid, budgetyear, obrnumber) VALUES (1, 1, '2026-01-01', '0001'), (2, 2, '2026-01-01', '0002')")
        Dim core As New MySQLCore
        ' The cache is read after both rows exist; the cache update is keyed by the id as text
        ' ("2"), and the database update by a WHERE text.
        Dim cache = core.MySQL_Datatable("pbo_obligation")
        Dim change As New Dictionary(Of String, Object) From {{"status", "RETURNED"}, {"auditedamount", "300.25"}}
        core.MySql_ExecuteNonQueryString("pbo_obligation", change, "id = 2")
        core.Execute_DatatableUpdateRow(cache, change, "2")

        ' The optional third argument is skipped, and the fourth carries a whole WHERE clause,
        ' keyword included.
        Dim rows = core.MySql_SelectString("id, status, auditedamount", "pbo_obligation", , "WHERE obligationid = 2")
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal("RETURNED", rows.Rows(0)("status"))
        Assert.Equal(300.25D, CDec(rows.Rows(0)("auditedamount")))
        ' Row 1 keeps its untouched status, so the WHERE text limited the change to row 2 in both
        ' places.
        Assert.Equal("", TestDatabase.Query("SELECT status FROM pbo_obligation WHERE id = 1").Rows(0)(0))
        Assert.Equal({"", "RETURNED"}, cache.AsEnumerable.Select(Function(r) r("status").ToString))
        Assert.Equal(300.25D, CDec(cache.Rows(1)("auditedamount")))
    End Sub

    <Fact>
    Public Sub AFailingQueryTellsTheUserWhyAndGivesNothing()
        Dim core As New MySQLCore
        ' Each of the three bad statements must raise exactly one message box, answered with OK,
        ' and the two reads must then give Nothing.
        Using boxes = Modals.Reply(DialogResult.OK)
            Assert.Null(core.MySQL_Datatable("no_such_table"))
            Assert.Null(core.MySql_SelectString("nothing", "pbo_obligation"))
            core.MySql_ExecuteNonQueryString("pbo_obligation", New Dictionary(Of String, Object) From {{"nothing", 1}}, "id = 1")
            Assert.Equal(3, boxes.Said.Count)
            ' The first message names the missing table and the third names the unknown column.
            Assert.Contains("no_such_table", boxes.Said(0))
            Assert.Contains("nothing", boxes.Said(2))
        End Using
    End Sub

    <Fact>
    Public Sub MainLoadsEveryCachedTableAndTheServerDate()
        TestDatabase.Exec("INSERT INTO gl_offices (officeid, officeaccronym, officedescription) VALUES (101, 'PGO', 'Governor')")
        TestDatabase.Exec("INSERT INTO pbo_obligation (obligationid, transid, budgetyear, obrnumber, officeid) VALUES (1, 7001, '2026-01-01', '0001', 101)")
        InitializeTables.Main()
        ' The server date must fall within the minute before the database's own NOW(), which is
        ' read after Main returns.
        Dim serverNow As Date = TestDatabase.Query("SELECT NOW()").Rows(0)(0)
        Assert.InRange(InitializeTables.serverdate, serverNow.AddMinutes(-1), serverNow)
        Assert.Equal("PGO", InitializeTables.gl_offices.Rows(0)("officeaccronym"))
        Assert.Equal("0001", InitializeTables.pbo_obligation_query.Rows(0)("obrnumber"))
        ' The query exposes transid under the alias Trans#, which the OBR windows read.
        Assert.Equal(7001, InitializeTables.pbo_obligation_query.Rows(0)("Trans#"))
        ' gl_accounttype holds two rows even though this test inserts none.
        Assert.Equal(2, InitializeTables.gl_accounttype.Rows.Count)
        For Each table In {InitializeTables.gl_users, InitializeTables.gl_accounts, InitializeTables.gl_sectors,
                           InitializeTables.pbo_obligationqueue, InitializeTables.pbo_obligationqueue_query,
                           InitializeTables.pbo_obligationvoucher, InitializeTables.pbo_obligationvoucherdetail,
                           InitializeTables.pbo_appropriation, InitializeTables.pbo_augmentation, InitializeTables.pbo_augmentationid,
                           InitializeTables.pbo_augsourcedetail, InitializeTables.pbo_augtargetdetail}
            ' The other tables need only have columns, which shows Main loaded each one whether or
            ' not it has rows.
            Assert.True(table.Columns.Count > 0)
        Next
    End Sub

    <Fact>
    Public Sub ReportProcedureComputesEachAmountForTheOfficeYearAndRange()
        TestDatabase.Exec("INSERT INTO gl_offices (officeid, officeaccronym, officedescription) VALUES (101, 'PGO', 'Governor'), (102, 'PHO', 'Health')")
        TestDatabase.Exec("INSERT INTO gl_accounts (id, accountcode, accountdescription) VALUES (1, '5-02-01-010', 'Traveling Expenses')")
        TestDatabase.Exec("INSERT INTO pbo_appropriation (id, budgetyear, officeid, registryid, acctid, amount) VALUES (1, 2026, 101, 2, 1, 50000), (2, 2026, 102, 2, 1, 9000), (3, 2025, 101, 2, 1, 7000)")
        TestDatabase.Exec("INSERT INTO pbo_allotment (approid, aronumber, amount, datereleased) VALUES (1, 'ARO-1', 30000, '2026-02-01'), (1, 'ARO-2', 5000, '2026-11-01'), (1, 'ARO-3', 4000, NULL)")
        TestDatabase.Exec("INSERT INTO pbo_augtargetdetail (augmentationid, officeid, detailid, accountid, amount, logdate) VALUES (1, 101, 1, 1, 700, '2026-02-10')")
        TestDatabase.Exec("INSERT INTO pbo_augsourcedetail (augmentationid, officeid, detailid, accountid, amount, logdate) VALUES (2, 101, 1, 1, 200, '2026-03-10')")
        TestDatabase.Exec("INSERT INTO pbo_supplementaldata (approid, officeid, amount) VALUES (1, 101, 1000)")
        TestDatabase.Exec("INSERT INTO pbo_savingsdata (approid, officeid, amount) VALUES (1, 101, 300)")
        TestDatabase.Exec("INSERT INTO pbo_obligationqueue (id, obrqueueid, obligationid, acctid, registryid, officeid, budgetyear, obrnumber, amount, logdate) VALUES (1, 1, 1, 1, 2, 101, 2026, '0001', 5000, '2026-03-01'), (2, 2, 2, 1, 2, 101, 2026, '0002', 800, '2026-12-01')")
        TestDatabase.Exec("INSERT INTO pbo_obligationvoucherdetail (obrvoucherid, obrqueueid, acctid, officeid, registryid, dvamount, logdate) VALUES (1, 1, 1, 101, 2, 1200, '2026-03-05')")

        ' The call asks for office 101, budget year 2026, account type 1, from 1 January to 30
        ' June. Office 102's appropriation and the 2025 one must be left out.
        Dim report = New MySQLCore().MySQL_Datatable("reports_pbo_saob_sortoffices", New Dictionary(Of String, Object) From {
            {"_officeid", 101}, {"_budgetyear", "2026"}, {"accounttypeid", 1}, {"_datefrom", "2026-1-1"}, {"_dateto", "2026-06-30"}})
        ' The result is one account row plus a TOTAL row, which repeats the amounts because there
        ' is only one account.
        Assert.Equal(2, report.Rows.Count)
        Dim row = report.Rows(0)
        Assert.Equal("5-02-01-010", row("ACCOUNT CODE"))
        Assert.Equal("Traveling Expenses", row("ACCOUNTS"))
        Assert.Equal(1, row("approid"))
        Assert.Equal(2, row("registryid"))
        ' Actual appropriation is 50,000 + 700 (to) − 200 (from) + 1,000 (supplemental) − 300
        ' (savings) = 51,200. Allotment counts only ARO-1's 30,000: ARO-2 falls in November and
        ' ARO-3 has no release date. With the same four adjustments that gives 31,200. Obligation
        ' keeps March's 5,000 and drops December's 800. Allotment balance is 31,200 − 1,200
        ' disbursed = 30,000. Unobligated balance is 31,200 − 5,000 = 26,200.
        Dim expected As New Dictionary(Of String, Decimal) From {
            {"ORIGINAL APPROPRIATION", 50000}, {"AUG. TO", 700}, {"AUG. FROM", 200}, {"SUPPLEMENTAL", 1000},
            {"SAVINGS", 300}, {"ACTUAL APPROPRIATION", 51200}, {"ALLOTMENT", 31200}, {"OBLIGATION", 5000},
            {"DISBURSEMENT", 1200}, {"ALLOTMENT BALANCE", 30000}, {"UNOBLIGATED BALANCE", 26200}}
        For Each amount In expected
            Assert.Equal(amount.Value, CDec(row(amount.Key)))
            Assert.Equal(amount.Value, CDec(report.Rows(1)(amount.Key)))
        Next
        Assert.Equal("TOTAL", report.Rows(1)("ACCOUNT CODE"))
        ' The TOTAL row leaves the expense account empty, while the account row fills it.
        Assert.True(IsDBNull(report.Rows(1)("EXPENSE ACCT.")))
        Assert.False(IsDBNull(row("EXPENSE ACCT.")))
        ' The column order the report grids rely on: the amounts come last, from ORIGINAL APPROPRIATION.
        Assert.Equal(report.Columns.Count - 11, report.Columns("ORIGINAL APPROPRIATION").Ordinal)
    End Sub
End Class
