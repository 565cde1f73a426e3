' Saves one disbursement voucher that covers several obligations, using the rows of
' TransactVoucherDG, and checks the DV date as it is typed. SaveBtn_Click first checks the
' dateError flag kept by DVDate_TextChanged, then the required fields and the row balances. After
' the user confirms, it writes one header row and one detail row for each disbursing grid row. It
' then adds each row's disbursement to its obligation queue's dvamount, and adds grouped
' disbursement totals to each obligation's auditedamount. Every MySQLCore database write is
' followed by the same change to the matching local DataTable. The grid's last row is left out of
' the saving loops and the totals queries.
Imports System.Globalization
Imports System.Text.RegularExpressions

Partial Public Class CreateMultiVouchers
    Inherits System.Windows.Forms.Form

    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        ' A modal-looking overlay the size of this form is shown while the save runs. The Finally
        ' block disposes it on every exit path, including Exit Sub, the No answer and exceptions.
        Dim openBlackForm As New Opaque() With {
            .Size = Me.Size,
            .StartPosition = FormStartPosition.CenterScreen
        }
        openBlackForm.Show()

        Try
            ' dateError is set by DVDate_TextChanged, and while it is True nothing is saved.
            If dateError = True Then
                MsgBox("You have errors to fix on date.")
                openBlackForm.Dispose()
            Else
                ' All three fields must be filled before anything else is checked. MaskFull means
                ' every required position of the DV date mask has been typed.
                If DVNumber.TextLength > 0 AndAlso DVDate.MaskFull AndAlso TotalVoucherAmount.TextLength > 0 Then
                Else
                    openBlackForm.Show()
                    MsgBox("All required fields must be completed: DV Number, DV Date, and Voucher Amount.")
                    openBlackForm.Dispose()
                    Exit Sub
                End If
                ' *********************************************************** CHECKING AMOUNT TO SAVE *********************************************************** 
                For Each row As DataGridViewRow In TransactVoucherDG.Rows
                    Dim balanceAmount As Double
                    ' A balance that cannot be parsed, or is still empty as on the TOTAL row before the
                    ' first Enter, is not rejected; only a parsed value below 0 stops the save.
                    If Double.TryParse(row.Cells("balance").Value?.ToString(), balanceAmount) Then
                        If balanceAmount < 0 Then
                            MsgBox("One or more transactions would result in a negative balance. Please review the entries.")
                            openBlackForm.Dispose()
                            Exit Sub
                        End If
                    End If
                Next

                ' Nothing has been written before this point, so a No answer leaves the database
                ' and the local tables unchanged.
                If MsgBox("Do you want to save this new Disbursement Voucher?", vbYesNo, "Accounting Entries") = vbYes Then


                    'Dictionary method of adding data to MySql
                    ' **************************************************************** INSERTING TO MYSQL DATABASE ***************************************************************
                    ' Collects each obligation id once, in grid order. Rows with ids 5, 5 and 7 give
                    ' "5,7" in the header's obrmultivoucherid.
                    Dim obligationIds As New List(Of String)
                    For Each row As DataGridViewRow In TransactVoucherDG.Rows
                        ' The last grid row is skipped here, just as it is in the detail loop and
                        ' the totals query below.
                        If row.Index = TransactVoucherDG.Rows.Count - 1 Then
                        Else
                            If obligationIds.Contains(row.Cells("obligationid").Value) Then
                            Else
                                obligationIds.Add(row.Cells("obligationid").Value)
                            End If
                        End If
                    Next
                    ' The date is built as the server year, a dash and the masked month-day text.
                    ' This is the same string DVDate_TextChanged validated against yyyy-MM-dd.
                    ' CDate reads it again below to get budgetyear.
                    Dim Selecteddvdate As String = String.Format("{0}-{1}", serverdate.Year, DVDate.Text)
                    Dim MySQLCore As New MySQLCore
                    ' The header stores 0 for obligationid, officeid, registryid, accounttypeid,
                    ' fundid and spcfundid. The obligations it covers appear only in
                    ' obrmultivoucherid, and the per-row values go into the detail records.
                    Dim insertValueStr As New Dictionary(Of String, Object) From
                        {
                            {"obligationid", 0},
                            {"obrmultivoucherid", String.Join(",", obligationIds)},
                            {"userid", GlobalVariables.users_ID},
                            {"officeid", 0},
                            {"registryid", 0},
                            {"accounttypeid", 0},
                            {"fundid", 0},
                            {"spcfundid", 0},
                            {"budgetyear", CDate(Selecteddvdate).Year},
                            {"particulars", VoucherParticulars.Text},
                            {"payee", VoucherPayee.Text},
                            {"dvdate", Selecteddvdate},
                            {"dvnumber", DVNumber.Text},
                            {"totalamount", Replace(TotalVoucherAmount.Text, ",", "")},
                            {"note", VoucherNote.Text},
                            {"status", "CLASSIFIED"}
                        }
                    ' 1. INSERTING IN MYSQL
                    MySQLCore.MySql_ExecuteNonQueryString("pbo_obligationvoucher", insertValueStr, Nothing, True, Nothing, Nothing, False, Nothing)
                    ' 2. COLLECTING LAST ID INSERTED FROM MYSQL
                    Dim LastID1 As Integer = MySQLCore.ReturnLastID()
                    ' 3. INSERTING DATA TO LOCAL DATATABLE - "pbo_obligationvoucher"
                    MySQLCore.Execute_DatatableNewRow(pbo_obligationvoucher, insertValueStr)
                    ' A detail row is written only when the grid row has an id above 0 and a
                    ' non-null disbursement above 0. Each detail row is linked to the header
                    ' through LastID1, which is read right after the header insert.
                    For Each row As DataGridViewRow In TransactVoucherDG.Rows
                        Dim OBRQID = row.Cells("id").Value
                        If row.Index = TransactVoucherDG.Rows.Count - 1 Then
                        ElseIf row.Cells("id").Value > 0 AndAlso Not IsDBNull(row.Cells("disbursement").Value) AndAlso row.Cells("disbursement").Value > 0 Then
                            Dim Acct_Type_ID As Integer
                            ' The account type is 1 when the row has no transidprogram (DBNull)
                            ' and 2 when it has one.
                            If IsDBNull(row.Cells("transidprogram").Value) Then
                                Acct_Type_ID = 1
                            Else
                                Acct_Type_ID = 2
                            End If
                            Dim insertValueStr3 As New Dictionary(Of String, Object) From
                               {
                           {"obrvoucherid", LastID1},
                           {"obrqueueid", OBRQID},
                           {"transid", row.Cells("transid").Value},
                           {"userid", GlobalVariables.users_ID},
                           {"officeid", row.Cells("officeid").Value},
                           {"registryid", row.Cells("registryid").Value},
                           {"accounttypeid", Acct_Type_ID},
                           {"fundid", row.Cells("fundid").Value},
                           {"spcfundid", row.Cells("spcfundid").Value},
                           {"acctid", row.Cells("acctid").Value},
                           {"transidprogram", row.Cells("transidprogram").Value},
                           {"accountdetails", row.Cells("accountdetails").Value},
                           {"dvamount", row.Cells("disbursement").Value},
                           {"status", "CLASSIFIED"}
                           }
                            '4. INSERTING IN MYSQL
                            MySQLCore.MySql_ExecuteNonQueryString("pbo_obligationvoucherdetail", insertValueStr3, Nothing, True, Nothing, Nothing, False, Nothing)
                            ' 5. COLLECTING LAST ID INSERTED FROM MYSQL
                            Dim LastID4 As Integer = MySQLCore.ReturnLastID()
                            ' The new database key is added to the dictionary after the insert, so
                            ' the local pbo_obligationvoucherdetail row carries the same id as the
                            ' MySQL row.
                            insertValueStr3("id") = LastID4
                            '6. INSERTING DATA TO LOCAL DATATABLE - "pbo_obligationvoucherdetail"
                            MySQLCore.Execute_DatatableNewRow(pbo_obligationvoucherdetail, insertValueStr3)
                            ' *********************************************************** COMPUTATION in OBLIGATION QUEUE ***************************************************
                            Dim AMOUNT As String = pbo_obligationqueue.AsEnumerable().Where(Function(r) r("id") = OBRQID).FirstOrDefault()("dvamount").ToString()
                            ' The queue row's current dvamount is read from the local
                            ' pbo_obligationqueue table, not from MySQL. That table is updated
                            ' after each write below, so two grid rows that share a queue id build
                            ' on each other.
                            Dim DVAMOUNT As Double
                            If AMOUNT = "" Then
                                ' Assigning Nothing to a Double gives 0, so an empty stored
                                ' dvamount counts as zero.
                                DVAMOUNT = Nothing
                            Else
                                DVAMOUNT = AMOUNT
                            End If

                            ' The queue's dvamount becomes what was stored plus this row's
                            ' disbursement.
                            Dim amt As Double = 0
                            Dim DVTotal As Double
                            Dim result = row.Cells("disbursement").Value

                            ' A disbursement that is null or cannot be parsed adds 0, because
                            ' TryParse sets amt to 0 when it fails.
                            If result IsNot Nothing AndAlso Not result Is DBNull.Value Then
                                Double.TryParse(result.ToString(), amt)           ' CHECK IF IT CAN BE CONVERTED TO double 
                            Else
                                amt = 0 ' DEFAULT VALUE
                            End If
                            ' For example, a stored dvamount of 1500 and a disbursement of 500
                            ' give a new queue dvamount of 2000, which is written to both MySQL
                            ' and the local table.
                            DVTotal = DVAMOUNT + amt
                            'Dictionary method of adding data to MySql
                            Dim insertValueStr2 As New Dictionary(Of String, Object) From
                            {
                                {"dvamount", DVTotal}
                            }
                            ' 1. UPDATING IN MYSQL
                            MySQLCore.MySql_ExecuteNonQueryString("pbo_obligationqueue", insertValueStr2, String.Format("id = {0}", OBRQID), False, Nothing, Nothing, False, Nothing)
                            ' 2. UPDATING DATA TO LOCAL DATATABLE - "pbo_obligationqueue"
                            MySQLCore.Execute_DatatableUpdateRow(pbo_obligationqueue, insertValueStr2, String.Format("{0}", OBRQID))
                        End If
                    Next
                    '*********************************************************ITERATION DV FOR SAVING IN OBLIGATION*********************************************************************************************
                    Dim obligationTotals = From row As DataGridViewRow In TransactVoucherDG.Rows
                                Where row.Index < TransactVoucherDG.Rows.Count - 1
                                Group By OBR = row.Cells("obrnumber").Value.ToString() Into g = Group
                                Select New With {
                        .OBRNo = OBR,
                        .TotalAmount = g.Sum(Function(r) Convert.ToDecimal(r.Cells("amount").Value)),
                        .TotalDisbursement = g.Sum(Function(r) Convert.ToDecimal(If(IsDBNull(r.Cells("disbursement").Value), 0, r.Cells("disbursement").Value))),
                        .TotalBalance = g.Sum(Function(r) Convert.ToDecimal(r.Cells("balance").Value)),
                        .OBRID = g.First().Cells("obligationid").Value,
                        .ID = g.First().Cells("id").Value
                        }

                    ' The grouped query runs lazily, here, and reads the grid rows again. Rows are
                    ' grouped by obrnumber text, and OBRID is taken from the first row of each
                    ' group. Rows sharing an obrnumber therefore update only that first row's
                    ' obligation.
                    For Each item In obligationTotals
                        Dim wherestr As String = String.Format("WHERE obligationid = {0}", item.OBRID)
                        ' The obligation is fetched fresh from MySQL rather than from the local
                        ' pbo_obligation table, so auditedamount reflects the database value.
                        Dim tableselect As DataTable = MySQLCore.MySql_SelectString("*", "pbo_obligation", Nothing, wherestr, Nothing, Nothing, 0)
                        Dim AMOUNT2 As String = tableselect.AsEnumerable().Where(Function(r) r("id") = item.OBRID).FirstOrDefault()("auditedamount").ToString()
                        Dim DVAMOUNT2 As Double
                        ' As with the queue amount, an empty auditedamount becomes 0 through
                        ' Nothing.
                        If AMOUNT2 = "" Then
                            DVAMOUNT2 = Nothing
                        Else
                            DVAMOUNT2 = AMOUNT2
                        End If

                        Dim Amounts As Double = Convert.ToDouble(item.TotalDisbursement)
                        ' For example, two grid rows under one obligation with disbursements 300
                        ' and 200, and a stored auditedamount of 1000, give 1500. The DV number
                        ' and date are written along with the new amount.
                        Dim DVTotal2 As Double = DVAMOUNT2 + Amounts
                        Dim insertValueStr4 As New Dictionary(Of String, Object) From
                        {
                            {"dvnumber", DVNumber.Text},
                            {"dvdate", Selecteddvdate},
                            {"auditedamount", DVTotal2}
                        }
                        ' 1. UPDATING IN MYSQL
                        MySQLCore.MySql_ExecuteNonQueryString("pbo_obligation", insertValueStr4, String.Format("obligationid = {0}", item.OBRID), False, Nothing, Nothing, False, Nothing)
                        ' 2. UPDATING DATA TO LOCAL DATATABLE - "pbo_obligation"
                        MySQLCore.Execute_DatatableUpdateRow(pbo_obligation, insertValueStr4, String.Format("{0}", item.OBRID))
                        ' The DV date and number are recorded in Obligation.multiDV under the
                        ' obligation id, replacing any earlier entry for that id.
                        Obligation.multiDV(CInt(item.OBRID)) = New Obligation.DVData With {.DvDate = Selecteddvdate, .DvNumber = DVNumber.Text}
                    Next
                    openBlackForm.Dispose()
                Else
                    openBlackForm.Dispose()
                End If


            End If
        Finally
            ' Dispose is also called on the earlier paths; it runs here again whether the save
            ' finished, was cancelled or threw an exception.
            openBlackForm.Dispose()
        End Try
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Close()
    End Sub

    ''' <summary>
    ''' Prints the same per-obligation grouping that the save uses, one line per obrnumber, to the
    ''' console. It writes nothing to the database or the local tables.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim obligationTotals = From row As DataGridViewRow In TransactVoucherDG.Rows
                    Where row.Index < TransactVoucherDG.Rows.Count - 1
                    Group By OBR = row.Cells("obrnumber").Value.ToString() Into g = Group
                    Select New With {
            .OBRNo = OBR,
            .TotalAmount = g.Sum(Function(r) Convert.ToDecimal(r.Cells("amount").Value)),
            .TotalDisbursement = g.Sum(Function(r) Convert.ToDecimal(If(IsDBNull(r.Cells("disbursement").Value), 0, r.Cells("disbursement").Value))),
            .TotalBalance = g.Sum(Function(r) Convert.ToDecimal(r.Cells("balance").Value)),
            .OBRID = g.First().Cells("obligationid").Value
            }

        For Each item In obligationTotals

            Console.WriteLine($"{item.OBRID} | {item.OBRNo} | {item.TotalAmount} | {item.TotalDisbursement} | {item.TotalBalance}")
        Next
    End Sub

    ''' <summary>
    ''' Checks the month and day typed in DVDate against the server year and sets dateError, which
    ''' SaveBtn_Click reads.
    ''' </summary>
    Private Sub DVDate_TextChanged() Handles DVDate.TextChanged
        '*********************************************************** CHECKING DV DATE *********************************************************** 
        Dim Selecteddvdate As String = String.Format("{0}-{1}", serverdate.Year, DVDate.Text)
        ' The text must be MM-dd so that, with the server year in front, it matches yyyy-MM-dd
        ' exactly. For example, 02-30 fails, and 02-29 passes only when the server year is a leap
        ' year.
        Dim parsedDate As DateTime
        'test format of date if correct
        If DVDate.MaskCompleted AndAlso DateTime.TryParseExact(
            Selecteddvdate,
            "yyyy-MM-dd",
            CultureInfo.InvariantCulture,
            DateTimeStyles.None,
            parsedDate
        ) Then
            DVDateLabel.BackColor = Color.FromArgb(7, 140, 65)
            DVDateLabel.Text = "DV DATE"
            dateError = False

            ' On a valid date, focus moves to the first row's disbursement cell and editing starts
            ' with the cell contents selected.
            TransactVoucherDG.CurrentCell = TransactVoucherDG.Rows(0).Cells("disbursement")
            TransactVoucherDG.BeginEdit(True)
        Else
            DVDateLabel.BackColor = Color.Red
            DVDateLabel.Text = "ERROR!"
            ' dateError stays True until a later edit produces a valid date, and while it is True,
            ' SaveBtn_Click refuses to save.
            dateError = True
        End If
    End Sub

End Class
