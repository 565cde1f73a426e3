''' <summary>
''' Shows one obligation record, lists its queued account lines with their current allotment
''' balances, lets the user type new disbursement amounts and total them, and lists the vouchers
''' filed under the obligation with a drill-down into each voucher's details. The caller must fill
''' Obligationdt with at least one row before the form loads, because Load reads only its first row
''' and fails on an empty table. Load fills the header fields, binds the grid, queries balances and
''' wires every handler. The OBR text it sets is what the voucher button later filters by, and the
''' voucher grid's button column drives the detail dialog.
''' </summary>
Public Class Obligationdata
    Public Property Obligationdt As New DataTable
    Private Sub Obligationdata_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim sqlcon As New MySQLCore

        Payee.Text = _obligationdt.Rows(0)("payee")
        Particulars.Text = _obligationdt.Rows(0)("particulars")
        OBR.Text = _obligationdt.Rows(0)("obrnumber")
        DVOBRBtn.ButtonText = _obligationdt.Rows(0)("obrnumber")
        TotalAmount.Text = _obligationdt.Rows(0)("totalamount")
        Status.Text = _obligationdt.Rows(0)("status")
        Note.Text = (_obligationdt.Rows(0)("note").ToString)
        ' The stored budget year must parse as a date; only its year is shown, e.g. "2025-01-01"
        ' shows 2025. This text is also sent as the budget-year parameter below, and the balances
        ' are taken from January 1 of that year.
        BudgetYear.Text = CDate(_obligationdt.Rows(0)("budgetyear").ToString).Year

        DisbursementDG.DataSource = _obligationdt

        ' Keeps only the shared queue rows that belong to this obligation. When none match, the
        ' grid stays bound to the obligation row itself, and filteredDT remains a new table with
        ' no columns.
        Dim filteredqueue = InitializeTables.pbo_obligationqueue.AsEnumerable().Where(Function(data) data("obligationid") = _obligationdt.Rows(0)(("obligationid")))
        Dim acctid As New List(Of Integer)
        Dim filteredDT = New DataTable

        If filteredqueue.Any() Then
            filteredDT = filteredqueue.CopyToDataTable()
            DisbursementDG.DataSource = filteredDT
            ' Collects the account ids present in the grid so that the report loop below skips
            ' balances for accounts not shown.
            For Each row As DataRow In filteredDT.Rows
                acctid.Add(row("acctid"))
            Next
        End If
        ' The date range runs from January 1 of the budget year to the server's current date. For
        ' example, year 2025 gives "2025-1-1" up to today's date.
        Dim parameters1 As New Dictionary(Of String, Object) From {
            {"_officeid", _obligationdt.Rows(0)("officeid")},
            {"_budgetyear", BudgetYear.Text},
            {"accounttypeid", 1},
            {"_datefrom", $"{BudgetYear.Text}-1-1"},
            {"_dateto", To_mysql_Date(serverdate)}
        }
        Dim dt = sqlcon.MySQL_Datatable("reports_pbo_saob_sortoffices", parameters1)
        ' The report may return nothing. In that case the balance cells keep whatever the source
        ' data held.
        If dt IsNot Nothing Then
            For Each row As DataRow In dt.Rows
                ' Skips the report's summary row, whose account code is the literal "TOTAL".
                If row("ACCOUNT CODE") <> "TOTAL" Then
                    If acctid.Contains(row("acctid")) Then
                        ' Cells("acctid") and Cells("balance") require those columns in the bound
                        ' data. An unknown column name throws.
                        For Each dgr As DataGridViewRow In DisbursementDG.Rows
                            ' Every grid row with a matching acctid gets that account's allotment
                            ' balance.
                            If dgr.Cells("acctid").Value = row("acctid") Then
                                dgr.Cells("balance").Value = row("ALLOTMENT BALANCE")
                            End If
                        Next
                    End If
                End If
            Next
        End If

        DisbursementDG.Columns("status").DisplayIndex = 11
        ' Adds an unbound "disbursementamt" column for the amounts the user types; it is not part
        ' of the bound data.
        Add_GridText(DisbursementDG, "NEW DV AMOUNT", "disbursementamt", 13, 150, DataGridViewContentAlignment.MiddleLeft, True, DataGridViewAutoSizeColumnMode.None)
        ' Locks every column taken from the queue data, then reopens only the new amount column,
        ' so that is the only editable cell. With no queue match, the list comes from a table that
        ' has no columns.
        Dim columns As List(Of String) = Get_DatatableColumns(filteredDT)
        Datagrid_DisableColumn(DisbursementDG, columns.ToArray)

        Datagrid_EnableColumn(DisbursementDG, {"disbursementamt"})

        Dim Decimallist As New List(Of String) From {
            "amount", "balance", "disbursementamt"
        }
        ' The helper returns the formatting handler, which is attached here so the amount, balance
        ' and new-amount columns display two decimals.
        AddHandler DisbursementDG.CellFormatting, Datagrid_TwoDecimalFormat(DisbursementDG, Decimallist, False, False, True)

        AddHandler DVOBRBtn.Click, AddressOf DVOBRBtn_Click
        ' Hiding, sizing, renaming and aligning are deferred to the first tick, about 50 ms after
        ' Load, and run once because the tick disables the timer. Until then the grid shows its
        ' raw columns.
        Dim executor As New Timer With {
            .Interval = 50,
            .Enabled = False
        }
        AddHandler executor.Tick, Sub(ss, ee)

                                      Dim hidecolumns As New List(Of String) From {
                                          "id", "obligationid", "transid", "allotmentid", "userid", "acctid", "officeid", "transidprogram", "budgetyear", "registryid", "dvamount", "audited", "logdate"}
                                      Datagrid_HideColumn(DisbursementDG, hidecolumns.ToArray)
                                      Dim dgw As New Dictionary(Of String, Integer) From {
                                          {"accountdetails", 500},
                                          {"status", 100},
                                          {"amount", 150},
                                          {"balance", 150}}
                                      Datagrid_WidthColumn(DisbursementDG, dgw)

                                      Dim dgname As New Dictionary(Of String, String) From {
                                          {"accountdetails", "Accounts"},
                                          {"amount", "Obligation Amount"},
                                          {"balance", "Balance"},
                                          {"status", "Status"}
                                      }
                                      Datagrid_RenameColumn(DisbursementDG, dgname)
                                      Dim dgaligntext As New Dictionary(Of String, DataGridViewContentAlignment) From {
                                          {"amount", DataGridViewContentAlignment.MiddleCenter},
                                          {"balance", DataGridViewContentAlignment.MiddleCenter}
                                      }
                                      Datagrid_HeaderAlignmentColumn(DisbursementDG, dgaligntext)
                                      executor.Enabled = False
                                  End Sub
        ' The grid reuses its editing TextBox across cells. Removing the handler before adding it
        ' keeps a single subscription, so one Enter press updates the total only once.
        AddHandler DisbursementDG.EditingControlShowing, Sub(ss, ee)
                                                             Dim tb = TryCast(ee.Control, TextBox)
                                                             If tb IsNot Nothing Then
                                                                 RemoveHandler tb.PreviewKeyDown, AddressOf Disbursement_KeyDown
                                                                 AddHandler tb.PreviewKeyDown, AddressOf Disbursement_KeyDown
                                                             End If
                                                         End Sub
        AddHandler VoucherDG.CellClick, AddressOf VoucherDG_CellClick

        executor.Enabled = True
    End Sub

    ''' <summary>
    ''' Recomputes the total of the new amounts when the user presses Enter inside a cell editor.
    ''' Other keys are ignored.
    ''' </summary>
    Private Sub Disbursement_KeyDown(ByVal sender As Object, e As PreviewKeyDownEventArgs)

        If e.KeyCode = Keys.Enter Then
            ' Commit the pending edit first so the total includes the value just typed. Not only
            ' when the cell is dirty: Mono never marks a typed cell so.
            DisbursementDG.CommitEdit(DataGridViewDataErrorContexts.Commit)

            TotalDVAmt.Text = Datagrid_SummarizeTotal(DisbursementDG, "disbursementamt")
        End If
    End Sub
    Private Sub DVOBRBtn_Click(sender As Object, e As EventArgs)
        Dim sqlcon As New MySQLCore
        ' Fetches the whole voucher table and filters it in memory by the OBR number shown on the
        ' form.
        Dim dt = sqlcon.MySQL_Datatable("pbo_obligationvoucher", Nothing)
        Dim filtereddt = dt.AsEnumerable.Where(Function(data) data("obrnumber") = OBR.Text)

        If filtereddt.Any Then
            VoucherDG.DataSource = filtereddt.CopyToDataTable
        Else
            If VoucherDG.Columns.Count > 0 Then VoucherDG.Columns.Clear()
            Create_DatagridviewColumns(VoucherDG, dt)
        End If
        ' Appends the "Open" button column after the data columns. VoucherDG_CellClick identifies
        ' it by the name "openbtn".
        Add_GridButton(VoucherDG, "Open", "", "openbtn", VoucherDG.Columns.Count, 60, FlatStyle.Flat, Color.Green)
        Dim hidecolums As New List(Of String) From {
            "id", "obligationid", "userid", "officeid", "registryid", "fundid", "spcfundid", "receiveofficerid", "reviewofficerid", "accounttypeid", "logdate"}
        Datagrid_HideColumn(VoucherDG, hidecolums.ToArray)
        Dim width As New Dictionary(Of String, Integer) From {
            {"budgetyear", 100},
            {"particulars", 300},
            {"dvdate", 80},
            {"dvnumber", 150},
            {"note", 200},
            {"status", 60},
            {"obrnumber", 120},
            {"dvamount", 150},
            {"datetimeupdated", 150}
            }
        Datagrid_WidthColumn(VoucherDG, width)
        Dim rename As New Dictionary(Of String, String) From {
            {"budgetyear", "Budget Year"},
            {"particulars", "Particulars"},
            {"obrnumber", "OBR"},
            {"dvdate", "DV Date"},
            {"dvnumber", "DV/CAFOA Number"},
            {"dvamount", "Total Amount"},
            {"note", "Voucher Note"},
            {"status", "Status"},
            {"datetimeupdated", "Last Update"}
        }
        Datagrid_RenameColumn(VoucherDG, rename)
        Dim alignment As New Dictionary(Of String, DataGridViewContentAlignment) From {
            {"totalamount", DataGridViewContentAlignment.MiddleCenter}
        }
        Datagrid_HeaderAlignmentColumn(VoucherDG, alignment)
    End Sub
    ''' <summary>
    ''' Opens the details of the voucher whose "Open" button was clicked. Header clicks (row -1) and
    ''' clicks on non-button cells do nothing.
    ''' </summary>
    Sub VoucherDG_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        Dim dg = TryCast(sender, DataGridView)
        If e.RowIndex >= 0 AndAlso e.ColumnIndex > -1 Then
            If TypeOf dg.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewButtonCell Then
                Select Case e.ColumnIndex
                    ' Select Case compares the clicked column index with the current index of the
                    ' "openbtn" column, so the match holds wherever that column sits.
                    Case dg.Columns("openbtn").Index

                        ' The clicked row's "id" links to "obrvoucherid" in the detail table,
                        ' which is loaded whole and filtered in memory.
                        Dim id = dg.Rows(e.RowIndex).Cells("id").Value
                        Dim sqlcon As New MySQLCore
                        Dim dt = sqlcon.MySQL_Datatable("pbo_obligationvoucherdetail", Nothing)
                        Dim filtereddt = dt.AsEnumerable.Where(Function(data) data("obrvoucherid") = id)
                        ' When the voucher has no detail rows, no dialog is shown and the click
                        ' has no visible effect.
                        If filtereddt.Any Then
                            Dim form As New Form With {
                                .Size = New Point(400, 400),
                                .StartPosition = FormStartPosition.CenterScreen
                                }
                            Dim dgrid As New DataGrid With {
                                .Dock = DockStyle.Fill
                                }
                            dgrid.DataSource = filtereddt.CopyToDataTable
                            form.Controls.Add(dgrid)
                            ' ShowDialog blocks until the user closes the window, so the form is
                            ' disposed only after it closes.
                            form.ShowDialog()
                            form.Dispose()
                        End If

                End Select
            End If
        End If
    End Sub


    Private Sub ExitBtn_Click(sender As Object, e As EventArgs) Handles ExitBtn.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub
End Class
