' Handles the disbursement-voucher side of an obligation: creating a voucher with its detail
' lines, editing an existing voucher's amounts, and returning queue entries. Most writes go first
' to the MySQL server through MySQLCore and then to a matching in-memory DataTable such as
' pbo_obligationvoucher or pbo_obligationqueue. Amounts typed into TransactVoucherDG are checked
' when Enter is pressed. That check colours the row, sets error text and sets the AllowSaveChanges
' flag, which the update button reads. Creating a voucher adds each line's amount onto its queue
' row, while updating recomputes queue amounts from the cached detail rows. After a create,
' RefreshBtn_Click clears the entry fields and leaves the form in update mode.
Partial Public Class ObligationQueue
    Inherits System.Windows.Forms.Form

#Region "UPDATE DV"
    Private Sub UpdateBtn_Click(sender As Object, e As EventArgs) Handles UpdateBtn.Click
        ' An Opaque overlay the size of this form is shown while the save runs; each exit path
        ' below disposes it.
        Dim LoadingForm = New Opaque With {.Size = Me.Size, .StartPosition = FormStartPosition.CenterScreen}
        LoadingForm.Show() 'Display loading form

        ' VoucherPreviewKeyDown clears AllowSaveChanges in edit mode when a row's dvamount exceeds
        ' its amount, and sets it again only once no row carries error text, so a blocked save
        ' needs the offending rows corrected and confirmed with Enter.
        If AllowSaveChanges = False Then
            MsgBox("Sorry, but the disbursement amount is greater than the obligation amount.")
            LoadingForm.Dispose() 'Dispose loading form
            Activate()
            Return
        End If

        Dim saveEntry As MsgBoxResult = MsgBox("Save changes to the Disbursement Voucher amount?", MsgBoxStyle.YesNo, "Accounting Entries")
        If saveEntry = MsgBoxResult.Yes Then
            ' The voucher being edited is the current VoucherDG row; its obligationid, officeid,
            ' registryid and budgetyear are reused as they are, and its totalamount cell is
            ' refreshed in the detail loop below.
            Dim voucherDatagridSelectedRow = VoucherDG.Rows(VoucherDG.CurrentRow.Index)
            Dim obligationid = voucherDatagridSelectedRow.Cells("obligationid").Value
            Dim totalDVAmount As Double

            Dim vstatus As String
            ' Status follows the summed dvamount of all transaction rows after removing group
            ' separators: a total of "0.00" parses to 0 and gives CANCELLED, while "1,250.50"
            ' becomes 1250.50 and gives CLASSIFIED; a total that does not parse aborts before
            ' anything is written.
            If Double.TryParse(Replace(Datagrid_SummarizeTotal(TransactVoucherDG, "dvamount"), ",", ""), totalDVAmount) Then
                If totalDVAmount = 0 Then
                    vstatus = "CANCELLED"
                Else
                    vstatus = "CLASSIFIED"
                End If
            Else
                MsgBox("Entry is invalid.")
                LoadingForm.Dispose() 'Dispose loading form
                Return
            End If

            ' The date is built from the server's year joined by a hyphen to the text in the
            ' DVDate mask, so the year is not taken from user input.
            Dim fullDVDate = $"{serverdate.Year}-{DVDate.Text}"
            ' With nothing selected in LinkDropDown, linkvoucher is stored as Nothing rather than
            ' as text.
            Dim LinkedVoucher As String = If(LinkDropDown.selectedIndex = -1, Nothing, LinkDropDown.selectedValue.ToString)

            Dim SQL As New MySQLCore
            Dim obligationVoucherUpdateData = New Dictionary(Of String, Object) From {
                {"obligationid", obligationid},
                {"userid", users_ID},
                {"officeid", voucherDatagridSelectedRow.Cells("officeid").Value},
                {"registryid", voucherDatagridSelectedRow.Cells("registryid").Value},
                {"budgetyear", voucherDatagridSelectedRow.Cells("budgetyear").Value},
                {"particulars", VoucherParticulars.Text},
                {"payee", VoucherPayee.Text},
                {"linkvoucher", LinkedVoucher},
                {"obrnumber", OBRNumber.Text},
                {"dvdate", fullDVDate},
                {"dvnumber", DVNumber.Text},
                {"totalamount", Replace(Datagrid_SummarizeTotal(TransactVoucherDG, "dvamount"), ",", "")},
                {"note", VoucherNote.Text},
                {"status", vstatus}
            }
            ' The parent obligation's auditedamount is overwritten with this voucher's summed
            ' total, alongside its DV number and date.
            Dim obligationUpdateData = New Dictionary(Of String, Object) From {
                {"auditedamount", Replace(Datagrid_SummarizeTotal(TransactVoucherDG, "dvamount"), ",", "")},
                {"dvnumber", DVNumber.Text},
                {"dvdate", fullDVDate}
            }

            ' Each change is written twice: first to the server row chosen by the condition, then
            ' to the cached DataTable row keyed by the same id.
            SQL.MySql_ExecuteNonQueryString("pbo_obligationvoucher", obligationVoucherUpdateData, $"id = {voucherid}", False, Nothing, Nothing, False, Nothing)
            SQL.Execute_DatatableUpdateRow(pbo_obligationvoucher, obligationVoucherUpdateData, $"{voucherid}")

            SQL.MySql_ExecuteNonQueryString("pbo_obligation", obligationUpdateData, $"id = {obligationid}", False, Nothing, Nothing, False, Nothing)
            SQL.Execute_DatatableUpdateRow(pbo_obligation, obligationUpdateData, $"{obligationid}")

            For Each transactDatagridRow As DataGridViewRow In TransactVoucherDG.Rows
                Dim obligationVoucherDetail = New Dictionary(Of String, Object) From {
                    {"userid", users_ID},
                    {"officeid", transactDatagridRow.Cells("officeid").Value},
                    {"registryid", transactDatagridRow.Cells("registryid").Value},
                    {"acctid", transactDatagridRow.Cells("acctid").Value},
                    {"accountdetails", transactDatagridRow.Cells("accountdetails").Value},
                    {"dvamount", Replace(transactDatagridRow.Cells("dvamount").Value, ",", "")},
                    {"status", vstatus}
                }
                ' Server detail rows are matched by voucher id together with obrqueueid, while the
                ' cached row is keyed by the grid row's own id cell.
                SQL.MySql_ExecuteNonQueryString("pbo_obligationvoucherdetail", obligationVoucherDetail, $"id > 0 And obrvoucherid = {voucherid} And obrqueueid = {transactDatagridRow.Cells("obrqueueid").Value}", False, Nothing, Nothing, False, Nothing)
                SQL.Execute_DatatableUpdateRow(pbo_obligationvoucherdetail, obligationVoucherDetail, $"{transactDatagridRow.Cells("id").Value}")

                ' Reassigned on every pass with the same grid-wide sum; what remains is the
                ' formatted total of all dvamount cells.
                voucherDatagridSelectedRow.Cells("totalamount").Value = Datagrid_SummarizeTotal(TransactVoucherDG, "dvamount")
            Next

            For Each obligationDatagridRow As DataGridViewRow In ObligationDG.Rows
                ' For each queue row, the amount is recomputed from the cached detail rows of every
                ' voucher on it. If no detail row matches, that queue row keeps its old dvamount.
                Dim getdvdata As EnumerableRowCollection(Of DataRow) = From getdata In pbo_obligationvoucherdetail Where getdata.Field(Of Integer)("obrqueueid") = Convert.ToInt32(obligationDatagridRow.Cells("id").Value)
                ' CopyToDataTable throws on an empty sequence, so the Any check must come before
                ' the sum.
                If getdvdata.Any Then
                    Dim amountTotal As String = Replace(Datatable_SummarizeTotal(getdvdata.CopyToDataTable, "dvamount"), ",", "")
                    Dim obligationQueueUpdate = New Dictionary(Of String, Object) From {
                        {"dvamount", amountTotal}
                    }
                    ' The grid cell keeps the formatted sum with separators, while the server and
                    ' the cache receive the stripped string computed above.
                    obligationDatagridRow.Cells("dvamount").Value = Datatable_SummarizeTotal(getdvdata.CopyToDataTable, "dvamount")
                    SQL.MySql_ExecuteNonQueryString("pbo_obligationqueue", obligationQueueUpdate, $"id = {obligationDatagridRow.Cells("id").Value}", False, Nothing, Nothing, False, Nothing)
                    SQL.Execute_DatatableUpdateRow(pbo_obligationqueue, obligationQueueUpdate, $"{obligationDatagridRow.Cells("id").Value}")
                End If
            Next

            StatusLabel.Text = "Changes to the Disbursement Voucher have been saved."
            StatusLabel.BackColor = Color.DarkOrange

            ' TotalDVAmt sums totalamount over all vouchers in VoucherDG, including the cell just
            ' refreshed in the detail loop.
            TotalDVAmt.Text = Datagrid_SummarizeTotal(VoucherDG, "totalamount")

            LoadingForm.Dispose() 'Dispose loading form
        Else
            LoadingForm.Dispose() 'Dispose loading form
        End If

    End Sub
#End Region

#Region "Voucher Datagrid"

    Private Sub Voucher_EditingControlShowing(s As Object, e As DataGridViewEditingControlShowingEventArgs)
        ' Only text-box editors are hooked; other editor types are left alone.
        Dim txt = TryCast(e.Control, TextBox)
        If txt IsNot Nothing Then
            ' The grid reuses one editing control across cells, so the handler is removed before
            ' being added to keep it from running more than once per key press.
            RemoveHandler txt.PreviewKeyDown, AddressOf VoucherPreviewKeyDown
            AddHandler txt.PreviewKeyDown, AddressOf VoucherPreviewKeyDown
            ' Mono parses an amount without group separators only, and can't leave a cell whose
            ' edit shows "12,000.00": the edit shows it as 12000.00.
            If IsNumeric(TransactVoucherDG.CurrentCell.Value) Then txt.Text = txt.Text.Replace(",", "")
        End If
    End Sub

    ''' <summary>
    ''' On Enter the edit is committed and the current row's amounts are rechecked; other keys pass
    ''' through untouched.
    ''' </summary>
    Private Sub VoucherPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Enter Then
            TransactVoucherDG.EndEdit()

            Dim transactionAmount As Double = 0.0 'Transaction Entry
            Dim dvAmount As Double = 0.0 'Transaction Entry
            Dim queueBalance As Double = 0.0 'Available Balance

            ' A cell that fails to parse leaves its variable at 0, so an empty dvamount counts as
            ' zero.
            Double.TryParse(TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index).Cells("amount").Value, transactionAmount) 'Transaction Entry
            Double.TryParse(TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index).Cells("dvamount").Value, dvAmount) 'Transaction Entry

            ' Outside edit mode the entered amount is checked against the queue's available
            ' balance; in edit mode it is checked against the row's original amount, and only that
            ' branch touches AllowSaveChanges.
            If Not editmode Then 'Add Transaction into Disbursement Voucher
                Double.TryParse(TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index).Cells("balance").Value, queueBalance) 'Available Balance
                With TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index)
                    If queueBalance < dvAmount Then
                        .Cells("dvamount").Style.ForeColor = Color.Red
                        .Cells("finalbalance").Style.ForeColor = Color.Red
                        .Cells("accountdetails").ErrorText = "Please enter a voucher amount that does Not exceed the available balance."
                        ' finalbalance is written in both branches: a balance of 5000 with a
                        ' dvamount of 6000 gives -1000 in red, which SaveBtn_Click later refuses
                        ' because it is negative; 5000 with 4500 gives 500 in black.
                        .Cells("finalbalance").Value = (queueBalance - dvAmount)
                    Else
                        .Cells("finalbalance").Value = (queueBalance - dvAmount)
                        .Cells("dvamount").Style.ForeColor = Color.Black
                        .Cells("finalbalance").Style.ForeColor = Color.Black
                        .Cells("accountdetails").ErrorText = ""
                    End If
                End With
            Else
                With TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index) 'For Cancelling DV
                    If dvAmount > transactionAmount Then
                        .Cells("dvamount").Style.ForeColor = Color.Red
                        .Cells("accountdetails").ErrorText = "Please enter a voucher amount that does Not exceed the available balance."
                        AllowSaveChanges = False
                    Else
                        .Cells("dvamount").Style.ForeColor = Color.Black
                        .Cells("accountdetails").ErrorText = ""
                        ' The flag allows saving only while no row is still marked as exceeding
                        ' its amount.
                        AllowSaveChanges = TransactVoucherDG.Rows.Cast(Of DataGridViewRow).All(Function(r) r.Cells("accountdetails").ErrorText = "")
                    End If
                End With
            End If


            ' After Enter on the last row, the grid is left with no current cell.
            If TransactVoucherDG.CurrentRow.Index = TransactVoucherDG.Rows.Count - 1 Then
                TransactVoucherDG.CurrentCell = Nothing
            End If

            ' The footer total is refreshed after every confirmed edit, in either mode.
            TotalVoucherAmount.Text = Datagrid_SummarizeTotal(TransactVoucherDG, "dvamount")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Clears the entry panel: the transaction grid and TransObligationID are cleared only when the
    ''' grid has rows, and every voucher field and the status label are emptied.
    ''' </summary>
    Sub RefreshBtn_Click()
        If TransactVoucherDG.Rows.Count > 0 Then
            TransactVoucherDG.Rows.Clear()
            TransObligationID.Clear()
        End If

        VoucherParticulars.Clear()
        VoucherPayee.Clear()
        DVNumber.Clear()
        DVDate.Clear()
        VoucherStatus.Clear()
        TotalVoucherAmount.Clear()
        VoucherNote.Clear()
        LinkDropDown.Clear()
        LinkDropDown.ResetText()

        ' Hiding SaveBtn and showing UpdateBtn puts the form in update mode after each reset.
        SaveBtn.Visible = False
        UpdateBtn.Visible = True

        StatusLabel.Text = ""
        StatusLabel.BackColor = Color.Transparent
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        ' Closed, not only disposed, so that the opener's FormClosed handler runs.
        Close()
    End Sub

    '' CREATE DISBURSEMENT VOUCHER
    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        Dim LoadingForm = New Opaque With {.Size = Me.Size, .StartPosition = FormStartPosition.CenterScreen}
        LoadingForm.Show() 'Display loading form

        ' A pending date error blocks the save before any other check runs.
        If dateError Then
            MsgBox("You have errors to fix on date.")
            LoadingForm.Dispose() 'Dispose loading form
            Return
        End If

        ' Passes only when DVNumber has text, DVDate's mask is completely filled and
        ' TotalVoucherAmount is not empty; any one of them missing cancels the save.
        If Not (DVNumber.TextLength > 0 AndAlso DVDate.MaskFull) OrElse Not TotalVoucherAmount.TextLength > 0 Then
            LoadingForm.Show() 'Display loading form
            MsgBox("All required fields must be completed: DV Number, DV Date, and Voucher Amount.")
            LoadingForm.Dispose() 'Dispose loading form
            Return
        End If

        For Each TransactDGbalanceRow As DataGridViewRow In TransactVoucherDG.Rows
            Dim finalBalance As Double
            ' A row whose finalbalance does not parse is let through; only a parsed value below
            ' zero, such as -1000, stops the save.
            If Double.TryParse(TransactDGbalanceRow.Cells("finalbalance").Value.ToString(), finalBalance) AndAlso finalBalance < 0 Then
                MsgBox("One or more transactions would result in a negative balance. Please review the entries.")
                LoadingForm.Dispose() 'Dispose loading form
                Return
            End If
        Next

        Dim saveEntry As MsgBoxResult = MsgBox("Do you want to save this new Disbursement Voucher?", MsgBoxStyle.YesNo, "Accounting Entries")
        If saveEntry = MsgBoxResult.Yes Then
            With TransactVoucherDG
                ' The voucher header (obligation, office, registry and budget year) comes from the
                ' first transaction row only, so the grid must hold at least one row here.
                Dim firstRow As DataGridViewRow = .Rows(0)
                Dim obligationid As Object = firstRow.Cells("obligationid").Value
                Dim fullDVDate As String = $"{serverdate.Year}-{DVDate.Text}"
                Dim LinkedVoucher As String = If(LinkDropDown.selectedIndex = -1, Nothing, LinkDropDown.selectedValue.ToString)

                Dim voucherInsertData = New Dictionary(Of String, Object) From {
                    {"obligationid", obligationid},
                    {"userid", users_ID},
                    {"officeid", firstRow.Cells("officeid").Value},
                    {"registryid", firstRow.Cells("registryid").Value},
                    {"budgetyear", firstRow.Cells("budgetyear").Value},
                    {"particulars", VoucherParticulars.Text},
                    {"payee", VoucherPayee.Text},
                    {"linkvoucher", LinkedVoucher},
                    {"obrnumber", OBRNumber.Text},
                    {"dvdate", fullDVDate},
                    {"dvnumber", DVNumber.Text},
                    {"totalamount", Replace(Datagrid_SummarizeTotal(TransactVoucherDG, "dvamount"), ",", "")},
                    {"note", VoucherNote.Text},
                    {"status", VoucherStatus.Text}
                }
                Dim SQL As New MySQLCore

                SQL.MySql_ExecuteNonQueryString("pbo_obligationvoucher", voucherInsertData, Nothing, True, Nothing, Nothing, False, Nothing) 'Insert into server
                ' NewID is read straight after the voucher insert and before any other query on
                ' SQL; every detail row below links to it through obrvoucherid.
                Dim NewID As Integer = SQL.ReturnLastID
                SQL.Execute_DatatableNewRow(pbo_obligationvoucher, voucherInsertData) 'Insert into datatable
                ' The cached voucher row is added first so that this lookup includes it: ObrTotal
                ' sums totalamount over every cached voucher with the same obligation and DV
                ' number, so an earlier 3000 plus this 1500 gives 4500; with no match it stays 0.
                Dim getdvdata As EnumerableRowCollection(Of DataRow) = From getdata In pbo_obligationvoucher Where getdata.Field(Of Integer)("obligationid") = obligationid AndAlso getdata.Field(Of String)("dvnumber") = DVNumber.Text
                Dim ObrTotal As Double
                If getdvdata.Any Then
                    Double.TryParse(Replace(Datatable_SummarizeTotal(getdvdata.CopyToDataTable, "totalamount"), ",", ""), ObrTotal)
                End If

                Dim obligationUpdateData = New Dictionary(Of String, Object) From {
                    {"auditedamount", ObrTotal},
                    {"dvnumber", DVNumber.Text},
                    {"dvdate", fullDVDate}
                }
                ' Unlike the update path, only the obligation's server row is written here; no
                ' cached pbo_obligation row is touched.
                SQL.MySql_ExecuteNonQueryString("pbo_obligation", obligationUpdateData, $"id = {obligationid}", False, Nothing, Nothing, False, Nothing)

                Dim accounttypeid As Integer = 0
                ' An empty PPAsLabel gives accounttypeid 1 and any text gives 2; the value is
                ' stamped on every detail row of this voucher.
                If PPAsLabel.Text = "" Then
                    accounttypeid = 1
                Else
                    accounttypeid = 2
                End If

                For Each TransactRow As DataGridViewRow In .Rows
                    Dim obligationVoucherDetail = New Dictionary(Of String, Object) From {
                        {"obrvoucherid", NewID},
                        {"obrqueueid", TransactRow.Cells("id").Value},
                        {"transid", TransactRow.Cells("transid").Value},
                        {"transidprogram", TransactRow.Cells("transidprogram").Value},
                        {"accounttypeid", accounttypeid},
                        {"userid", users_ID},
                        {"officeid", TransactRow.Cells("officeid").Value},
                        {"registryid", TransactRow.Cells("registryid").Value},
                        {"acctid", TransactRow.Cells("acctid").Value},
                        {"accountdetails", TransactRow.Cells("accountdetails").Value},
                        {"dvamount", TransactRow.Cells("dvamount").Value},
                        {"status", VoucherStatus.Text}
                    }
                    SQL.MySql_ExecuteNonQueryString("pbo_obligationvoucherdetail", obligationVoucherDetail, Nothing, True, Nothing, Nothing, False, Nothing) 'Insert into server
                    SQL.Execute_DatatableNewRow(pbo_obligationvoucherdetail, obligationVoucherDetail) 'Insert into datatable

                    ' The queue row is found by comparing ObligationDG's id with the transaction's
                    ' obrqueueid as strings; when no row matches, no queue amount changes.
                    Dim queueRow = ObligationDG.Rows.OfType(Of DataGridViewRow)().FirstOrDefault(Function(row) row.Cells("id").Value.ToString() = TransactRow.Cells("obrqueueid").Value.ToString())
                    If queueRow IsNot Nothing Then
                        Dim queuedAmount As Double = 0
                        Dim addedAmount As Double = 0
                        Double.TryParse(Convert.ToString(TransactRow.Cells("dvamount").Value), addedAmount)
                        Double.TryParse(Convert.ToString(queueRow.Cells("dvamount").Value), queuedAmount)

                        ' The new line amount is added to what the queue row already had, so 3000
                        ' queued plus 1500 gives 4500, which is written to the grid, the server
                        ' and the cache; values that do not parse count as 0.
                        queueRow.Cells("dvamount").Value = (queuedAmount + addedAmount)
                        Dim obligationQueueUpdate = New Dictionary(Of String, Object) From {
                            {"dvamount", (queuedAmount + addedAmount)}
                        }
                        SQL.MySql_ExecuteNonQueryString("pbo_obligationqueue", obligationQueueUpdate, $"id = {Convert.ToInt32(queueRow.Cells("id").Value)}", False, Nothing, Nothing, False, Nothing)
                        SQL.Execute_DatatableUpdateRow(pbo_obligationqueue, obligationQueueUpdate, $"{Convert.ToString(queueRow.Cells("id").Value)}")
                    End If
                Next

                ' VoucherDG is rebuilt in table order from the cached vouchers of obligation obid,
                ' and the last row's DV number and date are copied to Obligation, with the date
                ' reformatted as a short date.
                Dim obligationVouchers As EnumerableRowCollection(Of DataRow) = From getdata In pbo_obligationvoucher Where getdata("obligationid") = obid
                If obligationVouchers.Any Then
                    VoucherDG.Rows.Clear()
                    For Each transaction As DataRow In obligationVouchers
                        VoucherDG.Rows.Add(transaction.ItemArray)
                    Next
                    Obligation.dvnumber = VoucherDG.Rows(VoucherDG.Rows.Count - 1).Cells("dvnumber").Value.ToString()
                    Obligation.dvdate = CDate(VoucherDG.Rows(VoucherDG.Rows.Count - 1).Cells("dvdate").Value.ToString()).ToShortDateString()
                End If

                ' This reset leaves VoucherDG untouched, so the total read below still counts the
                ' new voucher.
                RefreshBtn_Click()

                LoadingForm.Dispose() 'Dispose loading form

                TotalDVAmt.Text = Datagrid_SummarizeTotal(VoucherDG, "totalamount")

                StatusLabel.Text = "New Disbursement Voucher has been saved successfully."
                StatusLabel.BackColor = Color.Green
            End With
        Else
            LoadingForm.Dispose() 'Dispose loading form
            ' The voucher total is recalculated even when the save is declined.
            TotalDVAmt.Text = Datagrid_SummarizeTotal(VoucherDG, "totalamount")
        End If

    End Sub

    ''' <summary>
    ''' Refills LinkDropDown with the DV number of each voucher currently in VoucherDG, so a voucher
    ''' saved since the last fill appears only after this reload.
    ''' </summary>
    Private Sub ReloadLinkVoucher_Click(sender As Object, e As EventArgs) Handles ReloadLinkVoucher.Click
        LinkDropDown.Clear()
        For Each s As DataGridViewRow In VoucherDG.Rows
            LinkDropDown.AddItem(s.Cells("dvnumber").Value)
        Next
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Dim loadingform = New Opaque With {.Size = Me.Size}
        loadingform.Show()

        Dim statusValue As List(Of String) = New List(Of String) From {
            "SUBMITTED",
            "PENDING",
            "APPROVED",
            "VERIFIED"
        }

        ' The check is a substring match on StatusText, so any status text that contains one of
        ' these four words blocks the return.
        If statusValue.Any(Function(s) StatusText.Text.Contains(s)) Then
            MsgBox("The OBR document is still in progress  by the Budget Office.")
            loadingform.Dispose()
            Activate()
            Return
        End If

        Dim SQL As New MySQLCore
        Dim returnObligationData = New Dictionary(Of String, Object) From {
            {"status", "RETURNED"}
        }
        Dim hasReturn As Boolean = False

        'Update obligation queue
        For Each obligationDGRow As DataGridViewRow In ObligationDG.Rows
            Dim returnchk = obligationDGRow.Cells("returnchk").Value

            ' A checkbox value that is Nothing or DBNull counts as unchecked; each checked queue
            ' row is marked RETURNED on the server, in the cache and in the grid.
            If returnchk IsNot Nothing AndAlso Not IsDBNull(returnchk) AndAlso Convert.ToBoolean(returnchk) Then
                SQL.MySql_ExecuteNonQueryString("pbo_obligationqueue", returnObligationData, $"id = {obligationDGRow.Cells("id").Value}", False, Nothing, Nothing, False, Nothing)
                SQL.Execute_DatatableUpdateRow(pbo_obligationqueue, returnObligationData, $"{obligationDGRow.Cells("id").Value}")
                obligationDGRow.Cells("status").Value = "RETURNED"
                hasReturn = True
            End If
        Next

        'Update obligation
        If hasReturn Then
            ' The parent obligation is marked RETURNED only when at least one queue row was, and
            ' both cached tables, pbo_obligation and pbo_obligation_query, receive the change.
            SQL.MySql_ExecuteNonQueryString("pbo_obligation", returnObligationData, $"id = {obid}", False, Nothing, Nothing, False, Nothing)
            SQL.Execute_DatatableUpdateRow(pbo_obligation, returnObligationData, $"{obid}")
            SQL.Execute_DatatableUpdateRow(pbo_obligation_query, returnObligationData, $"{obid}")

            StatusText.Text = "RETURNED"
            ' The new status is also copied to Obligation.updatedstatus.
            Obligation.updatedstatus = StatusText.Text
            loadingform.Dispose()
        Else
            loadingform.Dispose()
            ' A second overlay is shown only while the warning is open, and Using disposes it once
            ' the message box closes.
            Using selectloadingform = New Opaque With {.Size = Me.Size}
                selectloadingform.Show()
                MsgBox("Please select at least one account to return.", MsgBoxStyle.Exclamation, "No Accounts Selected")
            End Using
            Activate()
        End If
    End Sub
End Class
