' Builds vouchers for several obligations at once. On load, TransactVoucherDG gets one row for
' each queued line of each obligation in Obligation.obrID, then a trailing TOTAL row whose id is
' -99. The user keys disbursements into the grid: keystrokes are filtered to digits, dots and
' control keys, and Enter recomputes that line's balance, the TOTAL row's disbursement and
' balance, and the voucher total label. The TOTAL row must stay last, because the Enter handler
' finds it by position. Clicking an OBR button loads that obligation's header and lines into the
' detail fields and ObligationDG, and overlays allotment balances returned by the
' reports_pbo_saob_sortoffices query.
Partial Public Class CreateMultiVouchers
    Inherits System.Windows.Forms.Form

    Private Sub CreateMultiVouchers_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Rows.Add below passes its cell values by position, so these fifteen columns must keep
        ' this order for each value to land in the matching column.
        TransactVoucherDG.Columns.Add("id", "id")
        TransactVoucherDG.Columns.Add("transid", "transid")
        TransactVoucherDG.Columns.Add("officeid", "officeid")
        TransactVoucherDG.Columns.Add("obligationid", "obligationid")
        TransactVoucherDG.Columns.Add("registryid", "registryid")
        TransactVoucherDG.Columns.Add("acctid", "acctid")
        TransactVoucherDG.Columns.Add("transidprogram", "transidprogram")
        TransactVoucherDG.Columns.Add("fundid", "fundid")
        TransactVoucherDG.Columns.Add("spcfundid", "spcfundid")
        TransactVoucherDG.Columns.Add("obrnumber", "OBR")
        TransactVoucherDG.Columns.Add("accountdetails", "Account")
        TransactVoucherDG.Columns.Add("amount", "Amount")
        TransactVoucherDG.Columns.Add("dvamount", "dvamount")
        TransactVoucherDG.Columns.Add("disbursement", "Disbursement")
        TransactVoucherDG.Columns.Add("balance", "Balance")

        ' Disbursement is the only column that VoucherPreviewKeyDown reads as user input; the
        ' other values come from the queue table.
        CustomSubs.Datagrid_EnableColumn(TransactVoucherDG, {"disbursement"})

        '----------------------------------------------------------------------------------------------- column hide
        Dim ColumnsToHide As New List(Of String) From {"id", "officeid", "obligationid", "registryid", "dvamount", "acctid", "transid", "transidprogram", "fundid", "spcfundid"}
        '------------------------------------------------------------------------------------------------

        '----------------------------------------------------------------------------------------------- column rewidth/rename
        Dim ColumnsToResize As New Dictionary(Of String, Integer) From {
            {"obrnumber", 120},
            {"accountdetails", 300},
            {"amount", 120},
            {"dvamount", 120}
        }
        '------------------------------------------------------------------------------------------------

        Datagrid_HideColumn(TransactVoucherDG, ColumnsToHide.ToArray())
        Datagrid_WidthColumn(TransactVoucherDG, ColumnsToResize)

        Dim obrTexts As New List(Of String)

        ' Each entry pairs an obligation id (Key) with a control whose Text, less its first four
        ' characters, is the OBR number matched against pbo_obligationqueue; a Text shorter than
        ' four characters makes Substring throw.
        For Each OBR In Obligation.obrID
            obrTexts.Add(OBR.Value.Text)
            obrids.Add(OBR.Key)
            ' The note is rewritten on every pass, so after the loop it lists all OBR texts joined
            ' by commas, for example "A, B" for two entries.
            VoucherNote.Text = String.Join(", ", obrTexts.ToArray())

            ' An OBR with no lines gives Nothing, as CopyToDataTable throws on no rows.
            Dim ObrRows = pbo_obligationqueue.AsEnumerable.Where(Function(a) a("obrnumber").ToString = OBR.Value.Text.Substring(4))
            Dim ObrData = If(ObrRows.Any, ObrRows.CopyToDataTable, Nothing)
            If ObrData IsNot Nothing Then
                Dim IDS As String = ""
                For index As Integer = 0 To ObrData.Rows.Count - 1
                    Dim obrnumber As String
                    If IDS = OBR.Value.Text.Substring(4) Then
                        obrnumber = OBR.Value.Text.Substring(4)
                    Else
                        obrnumber = OBR.Value.Text.Substring(4)
                        IDS = OBR.Value.Text.Substring(4)
                    End If

                    ' Parse the amount and dvamount as numeric values
                    Dim amount As Double
                    ' Late binding converts the cell to a string for TryParse; a value that does
                    ' not parse counts as 0.
                    If Not Double.TryParse(ObrData.Rows(index)!amount, amount) Then
                        amount = 0
                    End If
                    Dim dvamount As Double
                    ' OrElse tests for DBNull before parsing, so a line with no earlier vouchers
                    ' gets dvamount 0; for example, amount 1,000 with a null dvamount gives
                    ' balance 1,000.
                    If IsDBNull(ObrData.Rows(index)!dvamount) OrElse Not Double.TryParse(ObrData.Rows(index)!dvamount, dvamount) Then
                        dvamount = 0
                    End If

                    ' Calculate balance
                    Dim balance As Double = amount - dvamount

                    ' Add the row to the DataGridView
                    TransactVoucherDG.Rows.Add(
                        ObrData.Rows(index)!id,
                        ObrData.Rows(index)!transid,
                        ObrData.Rows(index)!officeid,
                        ObrData.Rows(index)!obligationid,
                        ObrData.Rows(index)!registryid,
                        ObrData.Rows(index)!acctid,
                        ObrData.Rows(index)!transidprogram,
                        If(IsDBNull(ObrData.Rows(index)!transidprogram), 1, DBNull.Value),
                        ObrData.Rows(index)!transidprogram,
                        obrnumber,
                        ObrData.Rows(index)!accountdetails,
                        ObrData.Rows(index)!amount,
                        ObrData.Rows(index)!dvamount,
                        DBNull.Value,
                        balance
                    )
                Next

            End If
        Next
        ' The TOTAL row fills only the leading columns and the amount total, so its disbursement
        ' and balance cells start empty until the first Enter fills them.
        TransactVoucherDG.Rows.Add("-99", "", "", "", "", "", "", "", "", "TOTAL", DBNull.Value, Datagrid_SummarizeTotal(TransactVoucherDG, "amount"))

        ' Every control in ObrFlowPanel must be a Button, because DirectCast throws on any other
        ' type.
        For Each Obj In ObrFlowPanel.Controls
            AddHandler DirectCast(Obj, Button).Click, AddressOf ObrButtons_Click
        Next


        Dim amountColumns As New List(Of String) From {"amount", "dvamount", "disbursement", "balance"}
        ' Datagrid_TwoDecimalFormat returns the handler that is attached here, and amountColumns
        ' names the columns it receives.
        AddHandler TransactVoucherDG.CellFormatting, Datagrid_TwoDecimalFormat(TransactVoucherDG, amountColumns, False, False, True)

        AddHandler TransactVoucherDG.EditingControlShowing, AddressOf Voucher_EditingControlShowing

        AddHandler DVDate.LostFocus, Sub()
                                     End Sub
    End Sub

    ''' <summary>
    ''' The grid reuses its editing TextBox from cell to cell, so each handler is removed before it
    ''' is added; this keeps one subscription per handler, and removing a handler that was never
    ''' attached does nothing.
    ''' </summary>
    Private Sub Voucher_EditingControlShowing(s As Object, e As DataGridViewEditingControlShowingEventArgs)
        Dim txt = TryCast(e.Control, TextBox)
        If txt IsNot Nothing Then
            RemoveHandler txt.PreviewKeyDown, AddressOf VoucherPreviewKeyDown
            RemoveHandler txt.KeyPress, AddressOf Voucher_KeyPress
            AddHandler txt.PreviewKeyDown, AddressOf VoucherPreviewKeyDown
            AddHandler txt.KeyPress, AddressOf Voucher_KeyPress
        End If
    End Sub
    ''' <summary>
    ''' A dot can be typed more than once; a value such as "1.2.3" then fails to parse on Enter and
    ''' counts as a disbursement of 0.
    ''' </summary>
    Private Sub Voucher_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Allow: digits (0-9), backspace (control), dot (.)
        If Char.IsControl(e.KeyChar) Then
            ' Allow backspace
            Return
        ElseIf Char.IsDigit(e.KeyChar) OrElse (e.KeyChar = "."c) Then
            ' Allow digits and dot
            Return
        Else
            e.Handled = True ' Block everything else
        End If
    End Sub
    ''' <summary>
    ''' Enter commits the edit first so the typed disbursement is in the cell. The available balance
    ''' is amount less dvamount, and the balance cell shows what remains after this disbursement.
    ''' Example: amount 1,000, dvamount 200 and disbursement 900 leave 800 available, so the entry
    ''' turns red, the account cell gets the error mark and the balance shows -100.
    ''' </summary>
    Private Sub VoucherPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Enter Then
            TransactVoucherDG.EndEdit()
            Dim total As Double = 0
            Dim Disbursement As Double = 0
            Dim dvamount As Double = 0
            Dim balance As Double = 0
            ' Both values are checked for Nothing and DBNull before parsing, so an empty cell
            ' counts as 0.
            Dim vdvamount = TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index).Cells("dvamount").Value
            Dim disbursementValue = TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index).Cells("disbursement").Value

            Double.TryParse(TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index).Cells("amount").Value, total)
            If vdvamount IsNot Nothing AndAlso vdvamount IsNot DBNull.Value Then
                Double.TryParse(vdvamount.ToString(), dvamount)
            Else
                dvamount = 0
            End If
            If disbursementValue IsNot Nothing AndAlso disbursementValue IsNot DBNull.Value Then
                Double.TryParse(disbursementValue.ToString(), Disbursement)
            Else
                Disbursement = 0
            End If
            balance = total - dvamount

            With TransactVoucherDG.Rows(TransactVoucherDG.CurrentRow.Index)
                If Disbursement > balance Then
                    .Cells("disbursement").Style.ForeColor = Color.Red

                    ' Add the error mark
                    .Cells("accountdetails").ErrorText = "Please enter a voucher amount that does Not exceed the available balance."
                    .Cells("balance").Value = (balance - Disbursement)
                Else
                    .Cells("disbursement").Style.ForeColor = Color.Black

                    ' Remove the error mark
                    .Cells("accountdetails").ErrorText = ""
                    .Cells("balance").Value = (balance - Disbursement)

                End If

            End With

            ' When the edited row is the last one, the current cell is cleared, which leaves
            ' CurrentRow as Nothing; every CurrentRow read must therefore come before this step.
            If TransactVoucherDG.CurrentRow.Index = TransactVoucherDG.Rows.Count - 1 Then
                TransactVoucherDG.CurrentCell = Nothing
            End If

            Dim SummarizeRow As DataGridViewRow = TransactVoucherDG.Rows(TransactVoucherDG.Rows.Count - 1)
            ' Replace strips thousands separators from the formatted sums before conversion to
            ' Double, for example "1,500.00" becomes 1500.
            Dim Totaldisbursement As Double = Replace(Datagrid_SummarizeTotal(TransactVoucherDG, "disbursement"), ",", "")
            Dim storedDisbursement As Double = Replace(SummarizeRow.Cells("disbursement").Value, ",", "")
            ' The summary cell still holds the previous total, so this difference is the column
            ' sum less that stored value. Example: summed 1,500.00, stored 500.00, difference
            ' 1,000.00; with an amount total of 5,000.00 and 500.00 taken by earlier vouchers
            ' (dvamount), the summary balance becomes 3,500.00.
            Dim disbursementdifference As Double = Totaldisbursement - storedDisbursement

            Dim TotalAmount As Double = Replace(SummarizeRow.Cells("amount").Value, ",", "")
            ' The summary balance is the amount total less every earlier voucher and less the
            ' newly added disbursement difference.
            Dim Totalbalance As Double = TotalAmount - Replace(Datagrid_SummarizeTotal(TransactVoucherDG, "dvamount"), ",", "") - disbursementdifference

            ' The summary cell is zeroed before the column is summed again, so the new total
            ' counts only the line disbursements and not the previous total held in the same
            ' column.
            SummarizeRow.Cells("disbursement").Value = 0
            SummarizeRow.Cells("disbursement").Value = Datagrid_SummarizeTotal(TransactVoucherDG, "disbursement")
            SummarizeRow.Cells("balance").Value = Totalbalance.ToString("N2")

            ' The label reads the freshly stored total back and shows it with two decimals.
            TotalVoucherAmount.Text = CDbl(SummarizeRow.Cells("disbursement").Value).ToString("N2")

        End If
    End Sub
    ''' <summary>The amount formatter that the last OBR button click added to ObligationDG.</summary>
    Private ObligationFormat As DataGridViewCellFormattingEventHandler
    Private Sub ObrButtons_Click(sender As Object, e As EventArgs)
        Dim ObrButton As Button = DirectCast(sender, Button)
        ' Buttons are matched to obligations by their OBR number, which the tag carries after
        ' "OBR ". With no match, FirstOrDefault gives a default pair whose Key is 0.
        Dim obligationid As Integer = Obligation.obrID.FirstOrDefault(Function(A) A.Value.Text.Substring(4) = ObrButton.Text).Key
        ' When no obligation has this id, DetailsData is Nothing, and the field reads below then
        ' throw.
        Dim DetailsData = pbo_obligation.AsEnumerable.Where(Function(a) a("id") = obligationid).FirstOrDefault
        ' The office row is looked up by the obligation's officeid and supplies the office name
        ' and accounting code.
        Dim OfficeDetails = gl_offices.AsEnumerable.Where(Function(a) a("officeid") = DetailsData!officeid).FirstOrDefault
        Dim Spcfund As String = DetailsData!spcfundid.ToString

        OfficeName.Text = OfficeDetails!officedescription
        OfficeNumber.Text = OfficeDetails!officecode_acctg
        PayeeText.Text = DetailsData!payee.ToString
        ParticularsText.Text = DetailsData!particulars.ToString
        TransNumber.Text = DetailsData!transid
        OBRNumber.Text = DetailsData!obrnumber.ToString
        StatusText.Text = DetailsData!status.ToString
        TotalAmountText.Text = CDbl(DetailsData!totalamount).ToString("N2")
        DateOfEntryText.Text = CDate(DetailsData!logdate).ToString("MMMM dd, yyyy hh:mm:ss tt")
        NoteText.Text = DetailsData!note.ToString


        ' An obligation with no lines gets an empty table, as CopyToDataTable throws on no rows.
        Dim QueueRows = pbo_obligationqueue.AsEnumerable.Where(Function(a) a("obligationid") = obligationid)
        Dim Data = If(QueueRows.Any, QueueRows.CopyToDataTable, pbo_obligationqueue.Clone)
        Dim hidecolumn2 As New List(Of String) From {"id", "obligationid", "transid", "userid", "allotmentid", "acctid", "registryid", "transidprogram", "officeid", "budgetyear", "audited", "unobligated", "logdate"}

        ' Binding creates the grid columns from the table's columns, so hiding, renaming and
        ' resizing have to come after this line.
        ObligationDG.DataSource = Data

        Dim acctIDs As New List(Of Integer)()


        ' Account ids are gathered from the bound rows, skipping null ids; only report rows whose
        ' acctid appears in this list are applied below.
        For Each row As DataGridViewRow In ObligationDG.Rows
            ' Check if the row has a valid acctid and it's not null
            If Not IsDBNull(row.Cells("acctid").Value) Then
                acctIDs.Add(row.Cells("acctid").Value) ' Add acctid to the list
            End If
        Next
        Datagrid_HideColumn(ObligationDG, hidecolumn2.ToArray())
        Dim renameColumns As New Dictionary(Of String, String) From {
            {"accountdetails", "ACCOUNT DETAILS"},
            {"amount", "AMOUNT"},
            {"dvamount", "VOUCHER TOTAL"},
            {"balance", "BUDGET BALANCE"},
            {"status", "STATUS"}}
        Datagrid_RenameColumn(ObligationDG, renameColumns)

        Dim ColumnsToResize As New Dictionary(Of String, Integer) From {
           {"accountdetails", 380},
           {"amount", 100},
           {"dvamount", 100},
           {"balance", 100},
           {"status", 80}}
        Datagrid_WidthColumn(ObligationDG, ColumnsToResize)

        'Parameters for SAOB
        Dim parameters As New Dictionary(Of String, Object)
        ' Office and budget year come from the obligation, whose lines share them, so an
        ' obligation with no lines needs no row here. The range starts on January 1 of that year.
        parameters.Add("_officeid", DetailsData!officeid)
        ' budgetyear is read as a date, and only its year is passed to the query.
        parameters.Add("_budgetyear", CDate(DetailsData!budgetyear).Year)
        parameters.Add("accounttypeid", 1)
        parameters.Add("_datefrom", $"{CDate(DetailsData!budgetyear).Year}-1-1")
        ' The range ends at serverdate, converted by To_mysql_Date.
        parameters.Add("_dateto", To_mysql_Date(serverdate))


        'Retrieve SAOB data
        Dim SAOBcore As New MySQLCore
        ' The query runs with the parameters built above; when it returns Nothing, the balance
        ' column keeps its bound values.
        Dim SAOBdata = SAOBcore.MySQL_Datatable("reports_pbo_saob_sortoffices", parameters)

        'Apply SAOB data
        If SAOBdata IsNot Nothing Then
            ' Each report row that is not the TOTAL row and has a listed account writes its
            ' ALLOTMENT BALANCE into every grid row with the same acctid; if the report holds that
            ' account twice, the later row's value stays.
            For Each row As DataRow In SAOBdata.Rows
                ' Skip the "TOTAL" row and check if the AcctID exists in the acctIDs list
                If row("ACCOUNT CODE") <> "TOTAL" AndAlso acctIDs.Contains(row("acctid")) Then
                    For Each row2 As DataGridViewRow In ObligationDG.Rows
                        If row2.Cells("acctid").Value = row("acctid") Then
                            row2.Cells("balance").Value = row("ALLOTMENT BALANCE")
                        End If
                    Next
                End If
            Next
        End If

        'Set PPAS Label
        If Spcfund = "" OrElse Spcfund Is Nothing Then
            ' A null spcfundid becomes an empty string through ToString, so obligations with no
            ' special fund get the regular label; any other value gets the PPAS labels.
            PPAsCode.Text = "Regular Transaction Accounts"
            PPAsLabel.Text = ""
        Else
            PPAsCode.Text = "PPAS"
            PPAsLabel.Text = "PPAS"
        End If


        ' Balance is formatted here as well, because the loop above fills it from the report.
        Dim amountColumns As New List(Of String) From {"amount", "dvamount", "balance"}
        ' The last click's formatter is removed first, so each click leaves one.
        RemoveHandler ObligationDG.CellFormatting, ObligationFormat
        ObligationFormat = Datagrid_TwoDecimalFormat(ObligationDG, amountColumns, False, False, True)
        AddHandler ObligationDG.CellFormatting, ObligationFormat

    End Sub
End Class
