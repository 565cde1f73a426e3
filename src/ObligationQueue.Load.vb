' Builds the obligation queue screen and fills it with data. On load, the queue lines of
' obligation obid go into ObligationDG, the program label is looked up in pbo_appropriation, and
' the linked vouchers go into VoucherDG. A report query then writes each account's budget balance
' into the lines, and the hover, formatting and click handlers are attached. AddBtn_Click copies
' those lines into TransactVoucherDG to start a new voucher. ShowVoucherBtn_Click refills the same
' grid with a saved voucher's details for editing, and the two share TransObligationID,
' voucherCellFormatting, voucherid and editmode.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Bunifu.Framework.UI
Imports Bunifu.Framework.Lib
Imports OfficeOpenXml
Partial Public Class ObligationQueue
    Inherits Form

    ''' <summary>
    ''' ObligationDG has to be filled here before either click handler runs, because both read its
    ''' columns and rows by name.
    ''' </summary>
    Private Sub ObligationQueue_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The whole pbo_obligationqueue table is fetched with no parameters, and the rows for obid
        ' are picked out in memory below.
        Dim mysql As New MySQLCore
        Dim datatable_list As DataTable = mysql.MySQL_Datatable("pbo_obligationqueue", Nothing)

        ' Holds the account ids of the obligation lines, so the balance report below only touches
        ' accounts this obligation uses.
        Dim acctlist As New List(Of Integer)
        ' The query is deferred, so each Any and CopyToDataTable call below enumerates
        ' datatable_list again.
        Dim loadQueue_rw = From data In datatable_list.AsEnumerable
                           Where data("obligationid") = obid
        If loadQueue_rw.Any Then
            'LOAD THE DATATABLES TO THE DATAGRID
            ObligationDG.DataSource = loadQueue_rw.CopyToDataTable

            ' The RETURN checkbox column is appended after the bound columns, at index
            ' Columns.Count, 80 pixels wide.
            CustomSubs.Add_GridCheckBox(ObligationDG, "RETURN", "returnchk", ObligationDG.Columns.Count, 80)

            ' Only returnchk is passed here; its ticks are committed at once by the
            ' CurrentCellDirtyStateChanged handler further down.
            CustomSubs.Datagrid_EnableColumn(ObligationDG, {"returnchk"})

            ' Only the first queue row is examined. A DBNull transidprogram means regular
            ' transaction accounts, and the label is emptied.
            If loadQueue_rw.CopyToDataTable.Rows(0)("transidprogram") Is DBNull.Value Then
                PPAsLabel.Text = ""
                PPAsCode.Text = "Regular Transaction Accounts"
            Else
                Dim loadQueue_dt2 As DataTable = loadQueue_rw.CopyToDataTable
                ' The appropriation row must match on five keys: transid, transidprogram,
                ' transidproject, sourceid against fundsourceid, and orgid. VB's And evaluates all
                ' five comparisons.
                Dim ppaDatarow As DataRow = InitializeTables.pbo_appropriation.AsEnumerable.
                    Where(Function(data) data("transid") = loadQueue_dt2.Rows(0)("transid") And data("transidprogram") = loadQueue_dt2.Rows(0)("transidprogram") And data("transidproject") = loadQueue_dt2.Rows(0)("transidproject") And data("sourceid") = loadQueue_dt2.Rows(0)("fundsourceid") And data("orgid") = loadQueue_dt2.Rows(0)("orgid")).
                    FirstOrDefault
                ' With no matching appropriation row, both labels keep whatever text they already
                ' had.
                If ppaDatarow IsNot Nothing Then
                    PPAsLabel.Text = ppaDatarow("PPAs")
                    PPAsCode.Text = ppaDatarow("aipcode")
                End If
            End If

            ' Account ids are read from the bound grid rows, and rows with a DBNull acctid are
            ' skipped.
            For Each row As DataGridViewRow In ObligationDG.Rows
                If IsDBNull(row.Cells("acctid").Value) = False Then
                    acctlist.Add(row.Cells("acctid").Value)
                End If
            Next

            ' acctid is hidden from view but is still read from the cells for the balance matching
            ' below.
            Dim hidecolumns As New List(Of String) From {"id", "obligationid", "transid", "userid", "allotmentid", "acctid",
            "registryid", "transidprogram", "officeid", "budgetyear", "audited",
            "logdate", "datetimeupdated"}
            CustomSubs.Datagrid_HideColumn(ObligationDG, hidecolumns.ToArray)

            Dim columnheader_names As New Dictionary(Of String, String) From {
            {"accountdetails", "ACCOUNT DETAILS"}, {"amount", "AMOUNT"}, {"dvamount", "VOUCHER TOTAL"},
            {"balance", "BUDGET BALANCE"}, {"status", "STATUS"}}
            CustomSubs.Datagrid_RenameColumn(ObligationDG, columnheader_names)

            Dim column_widths As New Dictionary(Of String, Integer) From {
            {"accountdetails", 380}, {"amount", 120}, {"dvamount", 120}, {"balance", 120}, {"status", 80}}
            CustomSubs.Datagrid_WidthColumn(ObligationDG, column_widths)
        End If

        ' A voucher belongs to obid when its obligationid equals obid or when obid appears in its
        ' comma-separated obrmultivoucherid. For example, with obid 12, the list "5, 12,30" splits
        ' into "5", " 12" and "30", and the trimmed " 12" matches. DBNull values become 0 and an
        ' empty string.
        Dim loadVoucher = InitializeTables.pbo_obligationvoucher.AsEnumerable.Where(
            Function(data)
                Dim voucher_obligationid As Integer? = If(IsDBNull(data("obligationid")), 0, Convert.ToInt32(data("obligationid")))
                Dim voucher_multiobligationid As String = If(IsDBNull(data("obrmultivoucherid")), "", data("obrmultivoucherid").ToString())
                ' When obid is 0, only the multi-obligation list is tested, so a DBNull
                ' obligationid, which was turned into 0, cannot match by itself.
                If obid = 0 Then
                    Return voucher_multiobligationid.Split(","c).Any(Function(x) x.Trim() = obid.ToString())
                Else
                    Return voucher_obligationid = obid OrElse voucher_multiobligationid.Split(","c).Any(Function(x) x.Trim() = obid.ToString())
                End If
            End Function)

        If loadVoucher.Any Then
            ' The grid columns are built from the pbo_obligationvoucher schema, so the ItemArray
            ' values added below land in their matching columns by position.
            Dim filterColumns As List(Of String) = ColumnDT.Get_DatatableColumns(InitializeTables.pbo_obligationvoucher)
            ColumnDT.Read_DatatableColumns(VoucherDG, filterColumns, False)
            For Each row As DataRow In loadVoucher
                VoucherDG.Rows.Add(row.ItemArray)
            Next
            VoucherDG.ClearSelection()
        Else
            ' With no vouchers, the columns are still created from the table, so the renames,
            ' hides, widths and the OPEN button below have columns to work on.
            CustomSubs.Create_DatagridviewColumns(VoucherDG, InitializeTables.pbo_obligationvoucher)
        End If
        ' The OPEN button column is appended after the data columns. ShowVoucherBtn_Click reacts
        ' only to cells of this button type.
        CustomSubs.Add_GridButton(VoucherDG, "OPEN", "", "voucherbtn", VoucherDG.Columns.Count, 60, FlatStyle.Flat, Color.FromArgb(7, 140, 65))

        Dim columnheader_alignment As New Dictionary(Of String, DataGridViewContentAlignment) From {{"totalamount", DataGridViewContentAlignment.MiddleRight}}
        CustomSubs.Datagrid_HeaderAlignmentColumn(VoucherDG, columnheader_alignment)

        Dim hidecolumns2 As New List(Of String) From {"id", "obligationid", "obrmultivoucherid", "userid",
            "officeid", "registryid", "receiveofficerid", "payee", "linkvoucher", "accounttypeid", "fundid", "spcfundid",
            "reviewofficerid", "obrnumber", "note", "datetimeupdated", "logdate"}
        CustomSubs.Datagrid_HideColumn(VoucherDG, hidecolumns2.ToArray)

        Dim columnheader_names2 As New Dictionary(Of String, String) From {
            {"budgetyear", "YEAR"}, {"particulars", "PARTICULARS"}, {"dvdate", "DV DATE"}, {"dvnumber", "DV NUM/CAFOA"},
            {"totalamount", "TOTAL AMOUNT"}, {"status", "STATUS"}}
        CustomSubs.Datagrid_RenameColumn(VoucherDG, columnheader_names2)

        Dim column_widths2 As New Dictionary(Of String, Integer) From {
            {"budgetyear", 50}, {"particulars", 400}, {"dvdate", 80}, {"dvnumber", 100}, {"status", 100}}
        CustomSubs.Datagrid_WidthColumn(VoucherDG, column_widths2)

        ' An obligation with no queue rows has no lines to balance.
        If loadQueue_rw.Any Then
            ' Uses a second MySQLCore instance for the sorted-offices report.
            Dim mysql2 As New MySQLCore
            ' Office and budget year are taken from the first obligation row. The report runs
            ' from January 1 of that budget year up to the server date.
            Dim params As New Dictionary(Of String, Object) From {
                {"_officeid", ObligationDG.Rows(0).Cells("officeid").Value},
                {"_budgetyear", ObligationDG.Rows(0).Cells("budgetyear").Value},
                {"accounttypeid", 1}, {"_datefrom", $"{ObligationDG.Rows(0).Cells("budgetyear").Value}-1-1"},
                {"_dateto", DynamicFunctions.To_mysql_Date(InitializeTables.serverdate)}}

            ' Rows whose ACCOUNT CODE is TOTAL are skipped. For every other row whose acctid is in
            ' acctlist, ALLOTMENT BALANCE is written into the balance cell of each grid line with
            ' that acctid, so two lines on one account show the same balance.
            Dim startDT As DataTable = mysql2.MySQL_Datatable("reports_pbo_saob_sortoffices", params)
            ' If the report returns Nothing, the balance column keeps the values it was loaded
            ' with.
            If startDT IsNot Nothing Then
                For Each sdt_row As DataRow In startDT.Rows
                    If sdt_row("ACCOUNT CODE") <> "TOTAL" Then
                        If acctlist.Contains(sdt_row("acctid")) Then
                            For Each rw As DataGridViewRow In ObligationDG.Rows
                                If Not IsDBNull(rw.Cells("acctid").Value) AndAlso rw.Cells("acctid").Value = sdt_row("acctid") Then
                                    rw.Cells("balance").Value = sdt_row("ALLOTMENT BALANCE")
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        End If

        'TRANSACTION
        AddHandler ReturnBtn.MouseHover, Sub() ReturnBtn.BackColor = Color.DarkBlue
        ' Each button gets a pair of handlers: hovering sets a highlight color and leaving
        ' restores the resting color.
        AddHandler ReturnBtn.MouseLeave, Sub() ReturnBtn.BackColor = Color.FromArgb(0, 51, 102)

        AddHandler ReloadBtn.MouseHover, Sub() ReloadBtn.BackColor = Color.Gray
        AddHandler ReloadBtn.MouseLeave, Sub() ReloadBtn.BackColor = Color.Silver

        AddHandler forCancellationBtn.MouseHover, Sub() forCancellationBtn.BackColor = Color.Gray
        AddHandler forCancellationBtn.MouseLeave, Sub() forCancellationBtn.BackColor = Color.Silver

        AddHandler AddBtn.MouseHover, Sub() AddBtn.ForeColor = Color.Gainsboro
        AddHandler AddBtn.MouseLeave, Sub() AddBtn.ForeColor = Color.White

        AddHandler RefreshBtn.MouseHover, Sub() RefreshBtn.ForeColor = Color.Gainsboro
        AddHandler RefreshBtn.MouseLeave, Sub() RefreshBtn.ForeColor = Color.White

        'FORMAT CELL
        Dim doubleCellFormat As New List(Of String) From {"amount", "dvamount", "balance"}
        ' Datagrid_TwoDecimalFormat returns a handler. It is attached once here for the amount,
        ' voucher total and balance columns.
        AddHandler ObligationDG.CellFormatting, CustomAddHandlers.Datagrid_TwoDecimalFormat(ObligationDG, doubleCellFormat, False, False, True)

        ' A DataGridView does not commit a checkbox change until the cell loses focus, so a tick
        ' in returnchk is committed immediately and its value is current when read.
        AddHandler ObligationDG.CurrentCellDirtyStateChanged,
            Sub(ss, ee)
                If TypeOf ObligationDG.CurrentCell Is DataGridViewCheckBoxCell Then
                    If ObligationDG.Columns(ObligationDG.CurrentCell.ColumnIndex).Name = "returnchk" Then
                        ObligationDG.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    End If
                End If
            End Sub

        ' Every cell click is routed to ShowVoucherBtn_Click, which ignores header rows and cells
        ' that are not buttons.
        AddHandler VoucherDG.CellClick, AddressOf ShowVoucherBtn_Click
        ' Total amounts get number formatting in bold Tahoma, and DV dates get date formatting.
        ' Other columns are left to the grid's defaults.
        AddHandler VoucherDG.CellFormatting, Sub(s, ee)
                                                 Select Case VoucherDG.Columns(ee.ColumnIndex).Name
                                                     Case "totalamount"
                                                         CustomAddHandlers.FormatNumberCell(ee)

                                                         ee.CellStyle.Font = New Font("Tahoma", 8.75F, FontStyle.Bold)
                                                     Case "dvdate"
                                                         CustomAddHandlers.FormatDateCell(ee)
                                                 End Select
                                             End Sub

        ' The icon dictionary is rebuilt on every paint call. Custom_CellImage draws the
        ' Submit-02.png icon from the icons folder beside the executable onto the voucherbtn
        ' cells.
        AddHandler VoucherDG.CellPainting,
            Sub(s, ee)
                Dim bindingimage As New Dictionary(Of String, String) From {
                        {"voucherbtn", Application.StartupPath & "\icons\Submit-02.png"}}
                DatagridPainting.Custom_CellImage(VoucherDG, ee, bindingimage, 1, "NONE")
            End Sub

        ''OBLIGATION MODULE
        AddHandler AddBtn.Click, AddressOf AddBtn_Click
        ' AddBtn_Click and RefreshBtn_Click take no parameters, and VB's relaxed delegate
        ' conversion lets them handle Click anyway.
        AddHandler RefreshBtn.Click, AddressOf RefreshBtn_Click
        ' The date is shown as month and day only, for example 03-15. Text that is not a date is
        ' left as typed, for DVDate_TextChanged to mark.
        AddHandler DVDate.LostFocus,
            Sub()
                Dim typed As Date
                If Date.TryParse(DVDate.Text, typed) Then DVDate.Text = typed.ToString("MM-dd")
            End Sub

        ' The total is the sum of the totalamount column. The label's Left is the combined width
        ' of the budgetyear, particulars, dvdate and dvnumber columns, and its Width matches
        ' totalamount, so it sits under that column when those four are the columns before it.
        TotalDVAmt.Text = CustomSubs.Datagrid_SummarizeTotal(VoucherDG, "totalamount")
        TotalDVAmt.Left = VoucherDG.Columns("budgetyear").Width + VoucherDG.Columns("particulars").Width + VoucherDG.Columns("dvdate").Width + VoucherDG.Columns("dvnumber").Width
        TotalDVAmt.Width = VoucherDG.Columns("totalamount").Width

    End Sub
    ''' <summary>
    ''' Starts a new voucher by copying the obligation lines into TransactVoucherDG. An Opaque form
    ''' the size of this form is shown during the work and disposed on both exit paths.
    ''' </summary>
    Sub AddBtn_Click()
        Dim openform As New Opaque With {.Size = Me.Size}
        openform.Show()

        'The status text is from the obligation
        Dim unFinishedList As New List(Of String) From {"SUBMITTED", "PENDING", "APPROVED", "VERIFIED", "RETURNED"}
        ' The test is a substring match on the status text, so any status containing one of the
        ' five words, such as "FOR APPROVED REVIEW", blocks the add.
        If unFinishedList.Any(Function(s) StatusText.Text.Contains(s)) Then
            MsgBox("The OBR document is still in progress  by the Budget Office.")
            openform.Dispose()
            ' Activate brings this form forward again after the overlay is disposed.
            Me.Activate()
        Else

            ' The grid is rebuilt from nothing, and TransObligationID is emptied, so every
            ' obligation line is copied again below.
            TransactVoucherDG.Rows.Clear()
            TransactVoucherDG.Columns.Clear()

            TransObligationID.Clear()

            RefreshBtn_Click()

            ' Every ObligationDG column is copied by name, including hidden ones and returnchk, so
            ' the copy loop below can match cells by column name.
            For Each col As DataGridViewColumn In ObligationDG.Columns
                TransactVoucherDG.Columns.Add(col.Name, col.Name)
            Next

            Dim column4Add As New List(Of DataGridViewColumn) From {
                New DataGridViewTextBoxColumn With {
                    .Name = "finalbalance", .HeaderText = "finalbalance"
                    }
                }
            ' finalbalance is added after the copied columns and receives the computed balance of
            ' each line.
            CustomSubs.Add_GridColumns(TransactVoucherDG, column4Add, True)

            Dim columnheader_names As New Dictionary(Of String, String) From {
                {"accountdetails", "ACCOUNT DETAILS"}, {"amount", "AMOUNT"}, {"dvamount", "DISBURSEMENT"}, {"finalbalance", "BALANCE"}}
            Dim hidecolumns3 As New List(Of String) From {
                "id", "obligationid", "obrqueueid", "transid", "userid", "allotmentid", "acctid", "returnchk",
                "transidprogram", "fundid", "registryid", "officeid", "subofficeid", "budgetyear", "status",
                "audited", "balance", "logdate", "datetimeupdated"}
            CustomSubs.Datagrid_RenameColumn(TransactVoucherDG, columnheader_names)
            CustomSubs.Datagrid_HideColumn(TransactVoucherDG, hidecolumns3.ToArray)

            ' Only dvamount is passed here; it is where the disbursement for each line is typed.
            CustomSubs.Datagrid_EnableColumn(TransactVoucherDG, {"dvamount"})

            Dim doubleCellFormat As New List(Of String) From {"amount", "dvamount", "balance", "finalbalance"}

            Dim columnsize As New Dictionary(Of String, Integer) From {{"accountdetails", 400}}
            CustomSubs.Datagrid_WidthColumn(TransactVoucherDG, columnsize)

            ' The handlers of an earlier add or open are removed first, so only one of each runs.
            RemoveHandler TransactVoucherDG.CellFormatting, voucherCellFormatting
            voucherCellFormatting = CustomAddHandlers.Datagrid_TwoDecimalFormat(TransactVoucherDG, doubleCellFormat, False, False, True)
            AddHandler TransactVoucherDG.CellFormatting, voucherCellFormatting

            RemoveHandler TransactVoucherDG.EditingControlShowing, AddressOf Voucher_EditingControlShowing
            AddHandler TransactVoucherDG.EditingControlShowing, AddressOf Voucher_EditingControlShowing

            ' Each obligation line becomes one voucher row. Values are copied by matching column
            ' name, and the balance fields are then overwritten.
            For Each row As DataGridViewRow In ObligationDG.Rows
                If row.IsNewRow Then Continue For

                ' TransObligationID prevents adding the same obligation line id twice.
                If TransObligationID.Contains(row.Cells("id").Value) Then Continue For
                ' The array has one slot per TransactVoucherDG column, and slots without a
                ' matching source column stay Nothing.
                Dim row_value(TransactVoucherDG.Columns.Count - 1) As Object
                Dim dvColumnIndex = ObligationDG.Columns("dvamount").Index
                Dim balanceColumnIndex = TransactVoucherDG.Columns("balance").Index
                Dim finalbalanceColumnIndex = TransactVoucherDG.Columns("finalbalance").Index
                For Each oblicol As DataGridViewColumn In ObligationDG.Columns
                    If TransactVoucherDG.Columns.Contains(oblicol.Name) Then
                        Dim Item_Index = TransactVoucherDG.Columns(oblicol.Name).Index
                        row_value(Item_Index) = row.Cells(oblicol.Name).Value
                    End If
                Next
                'GET THE Obligation and Disbursement AMOUNTS
                Dim obl_amount As Double = 0
                Dim disb_amount As Double = 0
                ' Commas are removed before parsing, so "1,250.50" reads as 1250.5. A DBNull or
                ' unparsable value leaves 0. For example, an amount of 10,000 and a dvamount of
                ' 2,500 give 7500 for both balance and finalbalance.
                If IsDBNull(row.Cells("amount").Value) = False Then Double.TryParse(row.Cells("amount").Value.ToString.Replace(",", ""), obl_amount)
                If IsDBNull(row.Cells("dvamount").Value) = False Then Double.TryParse(row.Cells("dvamount").Value.ToString.Replace(",", ""), disb_amount)
                Dim finalBalance As Double = obl_amount - disb_amount
                row_value(balanceColumnIndex) = finalBalance
                ' A Double, as Mono's grid parses what is typed into the cell's own type.
                row_value(dvColumnIndex) = 0.0
                row_value(finalbalanceColumnIndex) = finalBalance

                ' The row is added as a whole array, one value per column in column order.
                TransactVoucherDG.Rows.Add(row_value)

                TransObligationID.Add(row.Cells("id").Value)
            Next

            'LINK DROPDOWN
            For Each row As DataGridViewRow In VoucherDG.Rows
                ' The link dropdown is offered the DV number of every voucher already listed for
                ' this obligation.
                LinkDropDown.AddItem(row.Cells("dvnumber").Value)
            Next

            ' The form switches to create mode: status CLASSIFIED, Save shown and Update hidden,
            ' with particulars and payee taken from the obligation.
            VoucherStatus.Text = "CLASSIFIED"
            VoucherPayee.Focus()
            SaveBtn.Visible = True
            UpdateBtn.Visible = False
            VoucherParticulars.Text = ParticularsText.Text
            VoucherPayee.Text = PayeeText.Text
            StatusLabel.BackColor = Color.SteelBlue
            StatusLabel.ForeColor = Color.White
            StatusLabel.Text = "You are now creating a new Disbursement Voucher."

            openform.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Handles clicks on VoucherDG and acts only on button cells in data rows. A row index of -1,
    ''' which is the header, is ignored.
    ''' </summary>
    Sub ShowVoucherBtn_Click(sender As Object, e As DataGridViewCellEventArgs)
        Dim datagrid = CType(sender, DataGridView)
        If e.RowIndex >= 0 AndAlso TypeOf datagrid.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewButtonCell Then
            Dim colname As String = datagrid.Columns(e.ColumnIndex).Name
            Select Case colname
                Case "voucherbtn"
                    TransactVoucherDG.Rows.Clear()
                    TransactVoucherDG.Columns.Clear()

                    ' Columns follow the pbo_obligationvoucherdetail schema, so each detail row's
                    ' ItemArray fills them by position. The extra amount column comes last and
                    ' stays empty until the loop below fills it.
                    For Each col As DataColumn In InitializeTables.pbo_obligationvoucherdetail.Columns
                        TransactVoucherDG.Columns.Add(col.ColumnName, col.ColumnName)
                    Next
                    TransactVoucherDG.Columns.Add("amount", "amount")
                    ' Setting DisplayIndex to dvamount's index shows amount in dvamount's place
                    ' and moves dvamount one step right. Amount is also in the hidden list below.
                    TransactVoucherDG.Columns("amount").DisplayIndex = TransactVoucherDG.Columns("dvamount").Index

                    Dim columnheader_names As New Dictionary(Of String, String) From {
                        {"accountdetails", "ACCOUNT DETAILS"}, {"amount", "AMOUNT"}, {"dvamount", "DISBURSEMENT"}}
                    Dim hidecolumns3 As New List(Of String) From {
                        "id", "transid", "obrqueueid", "obrvoucherid", "userid", "acctid", "officeid",
                    "registryid", "accounttypeid", "transidprogram", "spcfundid", "fundid",
                    "receiveofficerid", "reviewofficerid", "subofficeid", "budgetyear", "status",
                    "dvdate", "datetimeupdated", "amount", "logdate", "returnchk"}
                    CustomSubs.Datagrid_RenameColumn(TransactVoucherDG, columnheader_names)
                    CustomSubs.Datagrid_HideColumn(TransactVoucherDG, hidecolumns3.ToArray)

                    Dim doubleCellFormat As New List(Of String) From {"amount", "dvamount"}

                    Dim columnsize As New Dictionary(Of String, Integer) From {{"accountdetails", 500}}
                    CustomSubs.Datagrid_WidthColumn(TransactVoucherDG, columnsize)

                    ' The handlers of an earlier add or open are removed first, so only one of each runs.
                    RemoveHandler TransactVoucherDG.CellFormatting, voucherCellFormatting
                    voucherCellFormatting = CustomAddHandlers.Datagrid_TwoDecimalFormat(TransactVoucherDG, doubleCellFormat, False, False, True)
                    AddHandler TransactVoucherDG.CellFormatting, voucherCellFormatting

                    RemoveHandler TransactVoucherDG.EditingControlShowing, AddressOf Voucher_EditingControlShowing
                    AddHandler TransactVoucherDG.EditingControlShowing, AddressOf Voucher_EditingControlShowing

                    Dim sqlquery As New MySQLCore
                    ' The whole detail table is fetched and filtered in memory by the clicked
                    ' voucher's id.
                    Dim datatable_list As DataTable = sqlquery.MySQL_Datatable("pbo_obligationvoucherdetail", Nothing)

                    Dim loadDetails = From data In datatable_list.AsEnumerable
                                      Where data("obrvoucherid") = CType(datagrid.Rows(e.RowIndex).Cells("id").Value, Integer)
                    If loadDetails.Any Then
                        ' Writes the number of matching detail rows to the console.
                        Console.WriteLine(loadDetails.CopyToDataTable.Rows.Count)
                        TransactVoucherDG.Rows.Clear()
                        For Each row As DataRow In loadDetails.CopyToDataTable.Rows
                            Dim rowarray As Object() = row.ItemArray.Clone
                            TransactVoucherDG.Rows.Add(rowarray)
                        Next
                        ' Mono begins editing the first cell while Rows.Add is still filling it; this ends that
                        ' edit, so no cell is left in edit showing an amount with group separators.
                        TransactVoucherDG.CancelEdit()

                        ' When an account has no matching obligation row, FirstOrDefault gives
                        ' Nothing and only that row keeps an empty amount.
                        Try
                            'Fll the amount cell used for computing the obr to differentiate the dvamount to the obligation balance
                            For Each row As DataGridViewRow In TransactVoucherDG.Rows
                                ' Each detail row takes the amount of the first ObligationDG line
                                ' with the same acctid. The ?. operator gives Nothing when no line
                                ' matches.
                                row.Cells("amount").Value = (From datarow As DataGridViewRow In ObligationDG.Rows
                                                             Where Not IsDBNull(datarow.Cells("acctid").Value) AndAlso datarow.Cells("acctid").Value = row.Cells("acctid").Value
                                                             ).FirstOrDefault?.Cells("amount").Value
                            Next
                        Catch ex As Exception
                            ' An exception in the loop is cleared, and the rows after the failing
                            ' one keep an empty amount.
                            Err.Clear()
                        End Try

                        ' voucherid keeps the id of the voucher being edited, alongside editmode
                        ' set below.
                        voucherid = datagrid.Rows(e.RowIndex).Cells("id").Value
                        VoucherParticulars.Text = datagrid.Rows(e.RowIndex).Cells("particulars").Value
                        DVNumber.Text = datagrid.Rows(e.RowIndex).Cells("dvnumber").Value
                        DVDate.Text = CType(datagrid.Rows(e.RowIndex).Cells("dvdate").Value, DateTime).ToString("MM-dd")
                        VoucherStatus.Text = datagrid.Rows(e.RowIndex).Cells("status").Value.ToString
                        ' N2 formatting gives group separators and two decimals; under an en-US
                        ' culture, 1234.5 shows as 1,234.50.
                        TotalVoucherAmount.Text = CType(datagrid.Rows(e.RowIndex).Cells("totalamount").Value, Double).ToString("N2")
                        VoucherNote.Text = datagrid.Rows(e.RowIndex).Cells("note").Value.ToString
                        VoucherPayee.Text = datagrid.Rows(e.RowIndex).Cells("payee").Value.ToString

                        'LINK DROPDOWN
                        LinkDropDown.Clear()
                        If IsDBNull(datagrid.Rows(e.RowIndex).Cells("linkvoucher").Value) = False Then
                            LinkDropDown.AddItem(datagrid.Rows(e.RowIndex).Cells("linkvoucher").Value.ToString)
                            LinkDropDown.selectedIndex = 0
                        End If

                        ' The form switches to edit mode: Update shown, Save hidden, editmode
                        ' True, and a red status banner.
                        SaveBtn.Visible = False
                        UpdateBtn.Visible = True
                        editmode = True
                        StatusLabel.BackColor = Color.Red
                        StatusLabel.ForeColor = Color.White
                        StatusLabel.Text = "You are now in Edit Mode."
                    End If
                ' A click on any other button column turns edit mode off without changing the
                ' grid.
                Case Else
                    editmode = False
            End Select
        End If
    End Sub 'Click the Voucher Number
End Class
