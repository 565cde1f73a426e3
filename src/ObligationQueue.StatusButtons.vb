' Handles the obligation queue form's status and reload buttons, their hover hints, and the check
' on the voucher date. The cancellation and reload handlers first refuse to act while the status
' label contains an in-progress status. Cancellation then writes "FOR CANCELLATION" to the
' database, the cached tables and the grid. Reload re-fetches the cached queue tables, rebinds the
' grid to the current obligation's lines and fills each line's balance from a funds report. An
' Opaque form sized like this form is shown while each action runs and disposed when it ends.
Imports System.Globalization

Partial Public Class ObligationQueue
    Inherits Form

    ''' <summary>
    ''' Holds one OBR's header values; TotalAmount is the only numeric property, and the entry date
    ''' is kept as text.
    ''' </summary>
    Public Class ObrDetails
        Property Payee As String
        Property Particulars As String
        Property Office As String
        Property OfficeCode As String
        Property OBR As String
        Property Trans As String
        Property TotalAmount As Double
        Property Status As String
        Property DateOfEntry As String
        Property Note As String
    End Class

    Private Sub ForCancellationBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles forCancellationBtn.Click
        Dim loadform As New Opaque() With {.Size = Size}
        loadform.Show()

        Dim inProgressStatuses As List(Of String) = New List(Of String) From {
            "SUBMITTED",
            "PENDING",
            "APPROVED",
            "VERIFIED"
        }
        ' The match is a substring test, so a status such as "RE-SUBMITTED" also blocks the action
        ' because it contains "SUBMITTED".
        If inProgressStatuses.Any(Function(s) StatusText.Text.Contains(s)) Then
            MsgBox("The OBR document is still in progress  by the Budget Office.")
            loadform.Dispose()
            ' Brings this form back to the front once the message box and overlay are gone.
            Activate()
            Return
        End If

        Dim sqlquery As New MySQLCore
        Dim sqlcolumns As New Dictionary(Of String, Object) From {
            {"status", "FOR CANCELLATION"}
        }
        Dim loadform2 As New Opaque() With {.Size = Size}
        ' Unload re-activates this form when the second overlay closes.
        AddHandler loadform2.FormClosed, AddressOf Unload
        loadform2.Show()
        ' Nothing is written unless the user answers Yes; answering No only removes the overlays.
        If MsgBox("Continue to change status 'For Cancellation'?", vbYesNo) = MsgBoxResult.Yes Then
            ' ## Change status on obligation queue
            For Each rowdata As DataGridViewRow In ObligationDG.Rows
                ' Each line is updated in the database by its id, then in the cached table, then
                ' in the grid cell, so all three agree without a reload.
                sqlquery.MySql_ExecuteNonQueryString("pbo_obligationqueue", sqlcolumns, $"id = {rowdata.Cells("id").Value}")
                sqlquery.Execute_DatatableUpdateRow(InitializeTables.pbo_obligationqueue, sqlcolumns, $"{rowdata.Cells("id").Value}")
                rowdata.Cells("status").Value = "FOR CANCELLATION"
            Next
            ' ## Change status on obligation
            sqlquery.MySql_ExecuteNonQueryString("pbo_obligation", sqlcolumns, $"id = {obid}")
            ' obid is the parent obligation; both cached obligation tables are updated so other
            ' views built from either table see the new status.
            sqlquery.Execute_DatatableUpdateRow(InitializeTables.pbo_obligation, sqlcolumns, $"{obid}")
            sqlquery.Execute_DatatableUpdateRow(InitializeTables.pbo_obligation_query, sqlcolumns, $"{obid}")

            StatusText.Text = "FOR CANCELLATION"
            ' Publishes the new status through Obligation.updatedstatus.
            Obligation.updatedstatus = StatusText.Text
            loadform2.Dispose()
        Else
            loadform2.Dispose()
        End If
        ' The first overlay is disposed on both the Yes and the No path.
        loadform.Dispose()
    End Sub

    Private Sub ReloadBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReloadBtn.Click
        Dim loadform As New Opaque() With {.Size = Size}
        loadform.Show()

        Dim inProgressStatuses As List(Of String) = New List(Of String) From {
            "SUBMITTED",
            "PENDING",
            "APPROVED",
            "VERIFIED"
        }
        If inProgressStatuses.Any(Function(s) StatusText.Text.Contains(s)) Then
            MsgBox("The OBR document is still in progress  by the Budget Office.")
            loadform.Dispose()
            Activate()
            Return
        End If

        ' Runs the refresh handler before the tables are re-fetched.
        RefreshBtn_Click()
        Dim sqlquery As New MySQLCore
        ' Replaces the shared cached queue tables with fresh copies from the database, so the grid
        ' is built from current data.
        InitializeTables.pbo_obligationqueue = sqlquery.MySQL_Datatable("pbo_obligationqueue")
        InitializeTables.pbo_obligationqueue_query = sqlquery.MySQL_Datatable("pbo_obligationqueue_query")
        Dim datasource = InitializeTables.pbo_obligationqueue
        Dim accids As List(Of Integer) = New List(Of Integer)
        ' The LINQ query is deferred, so it is evaluated again by each Any and CopyToDataTable
        ' call below.
        Dim bindingobligation = From data In datasource
                                Where data("obligationid") = obid
        ' When the obligation has no lines, the grid and labels are left as they were.
        If bindingobligation.Any Then
            ObligationDG.DataSource = bindingobligation.CopyToDataTable

            ' ## Return checkbox
            Add_GridCheckBox(ObligationDG, "RETURN", "returnchk", ObligationDG.Columns.Count - 1, 80)
            Datagrid_EnableColumn(ObligationDG, "returnchk")

            ' ## check if the transaction is program
            If bindingobligation.CopyToDataTable.Rows(0).Item("transidprogram") IsNot DBNull.Value Then
                Dim obligationLines = bindingobligation.CopyToDataTable
                ' The appropriation must match the first line's program, office and budget year.
                Dim bindingprogram = From row In InitializeTables.pbo_appropriation
                                     Where row("transidprogram") IsNot DBNull.Value AndAlso
                                           row("transidprogram") = obligationLines.Rows(0).Item("transidprogram") AndAlso
                                           row("officeid") = obligationLines.Rows(0).Item("officeid") AndAlso
                                           row("budgetyear") = obligationLines.Rows(0).Item("budgetyear")
                Dim firstRow As DataRow = bindingprogram.FirstOrDefault
                ' When no appropriation matches, both labels keep their current text.
                If firstRow IsNot Nothing Then
                    PPAsLabel.Text = firstRow("PPAs")
                    PPAsCode.Text = firstRow("aipcode")
                End If
            Else
                ' Without a program, the labels show the regular-accounts text instead of a
                ' program name and code.
                PPAsLabel.Text = ""
                PPAsCode.Text = "Regular Transaction Accounts"
            End If

            ' ## get all acctid columns
            For Each rw As DataGridViewRow In ObligationDG.Rows
                If IsDBNull(rw.Cells("acctid").Value) Then Continue For
                accids.Add(rw.Cells("acctid").Value)
            Next

            ' officeid and budgetyear are hidden but still present, so they can be read from the
            ' cells below.
            Datagrid_HideColumn(ObligationDG, "id", "obligationid", "transid", "userid", "allotmentid", "acctid", "registryid", "transidprogram", "officeid", "budgetyear", "audited", "logdate")
            Datagrid_RenameColumn(ObligationDG, New Dictionary(Of String, String) From {
                                  {"accountdetails", "ACCOUNT DETAILS"},
                                  {"amount", "AMOUNT"},
                                  {"dvamount", "TOTAL DV AMOUNT"},
                                  {"balance", "BALANCE"}})
            Datagrid_WidthColumn(ObligationDG, New Dictionary(Of String, Integer) From {
                                 {"accountdetails", 380},
                                 {"amount", 100},
                                 {"dvamount", 100},
                                 {"balance", 100},
                                 {"status", 80}})

            ' ## update balance using the funds data
            Dim param As New Dictionary(Of String, Object)
            ' Report parameters come from the first grid line; the date range runs from January 1
            ' of its budget year, e.g. year Y gives "Y-1-1", up to the server date.
            param.Add("_officeid", ObligationDG.Rows(0).Cells("officeid").Value)
            param.Add("_budgetyear", ObligationDG.Rows(0).Cells("budgetyear").Value)
            param.Add("accounttypeid", 1)
            param.Add("_datefrom", $"{ObligationDG.Rows(0).Cells("budgetyear").Value}-1-1")
            param.Add("_dateto", To_mysql_Date(serverdate))
            Dim FundsData As DataTable = sqlquery.MySQL_Datatable("reports_pbo_saob_sortoffices", param)
            ' A missing report skips the balance update and jumps straight to disposing the
            ' overlay.
            If FundsData Is Nothing Then GoTo ProceedEnd
            For Each rw As DataRow In FundsData.Rows
                ' The TOTAL summary row and accounts not on any grid line are ignored.
                If rw("ACCOUNT CODE") = "TOTAL" Then Continue For
                If Not accids.Contains(rw("acctid")) Then Continue For

                ' Every line with a matching account gets that account's allotment balance, so
                ' several lines of one account show the same figure.
                For Each row As DataGridViewRow In ObligationDG.Rows
                    If Not IsDBNull(row.Cells("acctid").Value) AndAlso row.Cells("acctid").Value = rw("acctid") Then
                        row.Cells("balance").Value = rw("ALLOTMENT BALANCE")
                    End If
                Next
            Next
ProceedEnd:
        End If
        loadform.Dispose()
    End Sub

    ''' <summary>
    ''' This and the following hover handlers put a hint in a label on enter and clear it on leave.
    ''' </summary>
    Private Sub ReturnBtn_MouseEnter() Handles ReturnBtn.MouseEnter
        ButtonLabel.Text = $"Return OBR {OBRNumber.Text}"
    End Sub

    Private Sub ReturnBtn_MouseLeave() Handles ReturnBtn.MouseLeave
        ButtonLabel.Text = ""
    End Sub

    Private Sub ReloadBtn_MouseEnter() Handles ReloadBtn.MouseEnter
        ButtonLabel.Text = $"Reload OBR {OBRNumber.Text}"
    End Sub

    Private Sub ReloadBtn_MouseLeave() Handles ReloadBtn.MouseLeave
        ButtonLabel.Text = ""
    End Sub

    Private Sub forCancellationBtn_MouseEnter() Handles forCancellationBtn.MouseEnter
        ButtonLabel.Text = $"For Cancellation of OBR {OBRNumber.Text}"
    End Sub

    Private Sub forCancellationBtn_MouseLeave() Handles forCancellationBtn.MouseLeave
        ButtonLabel.Text = ""
    End Sub

    Private Sub AddBtn_MouseEnter() Handles AddBtn.MouseEnter
        ButtonsLabelVouchers.Text = $"Create a new voucher document for OBR {OBRNumber.Text}."
    End Sub

    Private Sub AddBtn_MouseLeave() Handles AddBtn.MouseLeave
        ButtonsLabelVouchers.Text = ""
    End Sub

    Private Sub RefreshBtn_MouseEnter() Handles RefreshBtn.MouseEnter
        ButtonsLabelVouchers.Text = "Clear the form without applying any changes"
    End Sub

    Private Sub RefreshBtn_MouseLeave() Handles RefreshBtn.MouseLeave
        ButtonsLabelVouchers.Text = ""
    End Sub

    Private Sub DVDate_TextChanged() Handles DVDate.TextChanged
        ' The box holds only month and day; the year is taken from the server date.
        Dim dvDateText As String = $"{serverdate.Year}-{DVDate.Text}"
        Dim parsedDate As Date
        ' ## Check if the date is valid
        If DVDate.MaskCompleted AndAlso Date.TryParseExact(dvDateText, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, parsedDate) Then
            DVDateLabel.BackColor = Color.FromArgb(7, 140, 65)
            DVDateLabel.Text = "DV DATE"
            ' dateError is a flag: False means the date is valid.
            dateError = False
            ' Moves straight to the amount cell of the first voucher row, when the grid has one.
            If TransactVoucherDG.Rows.Count > 0 Then
                ' Moves straight to the amount cell of the first voucher row and opens it for
                ' editing.
                TransactVoucherDG.CurrentCell = TransactVoucherDG.Rows(0).Cells("dvamount")
                TransactVoucherDG.BeginEdit(True)
            End If
        Else
            DVDateLabel.BackColor = Color.Red
            DVDateLabel.Text = "ERROR!"
            dateError = True
        End If
    End Sub

    Private Sub Unload()
        ' Re-activates this form; used as the FormClosed handler of the cancellation overlay.
        Activate()
    End Sub

End Class
