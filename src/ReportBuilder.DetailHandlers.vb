''' <summary>
''' The members that the report's detail windows use: their grids, overlay and timer, their load
''' and fill handlers, and the row filters over the clicked report row. Most join the twins in
''' ReportBuilder.RowFilters.vb, which GridClick fills with the clicked row's values (entries).
''' </summary>
Partial Public Class ReportBuilder
    Inherits Form

    ''' <summary>
    ''' One of the six detail grids. Their ParentChanged events all go to DetailGrid_ParentChanged,
    ''' so each gets its window's binding context when it is placed.
    ''' </summary>
    Private WithEvents oblgrid As DataGridView
    Private WithEvents disgrid As DataGridView
    Private WithEvents augsourcedgv As DataGridView
    Private WithEvents augtargetdgv As DataGridView
    Private WithEvents supplementaldgv As DataGridView
    Private WithEvents savingsdgv As DataGridView
    ''' <summary>
    ''' The overlay that RefreshAfterForm passes to CloseOverlay when a detail window closes.
    ''' </summary>
    Private bgfadeform As Opaque
    Private formloadtimer As Timer
    ''' <summary>
    ''' Every row filter below reads this object. A filter that runs while it is still Nothing
    ''' throws.
    ''' </summary>
    Private entries As EntryFilters

    ''' <summary>
    ''' Gives a detail grid its window's binding context as it joins the window, so that its bound
    ''' columns exist at once, as GridClick expects (Windows does this; Mono waits for the window to show).
    ''' </summary>
    Private Sub DetailGrid_ParentChanged(sender As Object, e As EventArgs) Handles oblgrid.ParentChanged, disgrid.ParentChanged,
        augsourcedgv.ParentChanged, augtargetdgv.ParentChanged, supplementaldgv.ParentChanged, savingsdgv.ParentChanged
        Dim grid = DirectCast(sender, DataGridView)
        ' A grid taken out of its window keeps the binding context it already had.
        If grid.Parent IsNot Nothing Then grid.BindingContext = grid.Parent.BindingContext
    End Sub

    ''' <summary>
    ''' OblRecord and DisRecord apply the same filter, OfficeEntryOfYear, to different grids. The
    ''' same holds for the Allotment and Project pairs.
    ''' </summary>
    Private Function OblRecord(data As DataRow) As Boolean
        Return entries.OfficeEntryOfYear(data)
    End Function

    Private Function OblRecordAllotment(data As DataRow) As Boolean
        Return entries.AccountEntry(data)
    End Function

    Private Function OblRecordProject(data As DataRow) As Boolean
        Return entries.ProgramEntry(data)
    End Function

    Private Function DisRecord(data As DataRow) As Boolean
        Return entries.OfficeEntryOfYear(data)
    End Function

    Private Function DisRecordAllotment(data As DataRow) As Boolean
        Return entries.AccountEntry(data)
    End Function

    Private Function DisRecordProject(data As DataRow) As Boolean
        Return entries.ProgramEntry(data)
    End Function

    ''' <summary>
    ''' The augmentation, supplemental and savings filters go through entries.clickedRow rather than
    ''' entries itself.
    ''' </summary>
    Private Function AugTo(data As DataRow) As Boolean
        Return entries.clickedRow.AugTargetLine(data)
    End Function

    Private Function AugFrom(data As DataRow) As Boolean
        Return entries.clickedRow.AugSourceLine(data)
    End Function

    Private Function SupplementalRecordAllotment(data As DataRow) As Boolean
        Return entries.clickedRow.SupplementalAllotment(data)
    End Function

    Private Function SupplementalRecordProject(data As DataRow) As Boolean
        Return entries.clickedRow.SupplementalProject(data)
    End Function

    Private Function SavingsRecordAllotment(data As DataRow) As Boolean
        Return entries.clickedRow.SavingsAllotment(data)
    End Function

    Private Function SavingsRecordProject(data As DataRow) As Boolean
        Return entries.clickedRow.SavingsProject(data)
    End Function

    Private Sub FormLoad(sender As Object, e As EventArgs)
        ' A new ObligationWindow is made for each event. Only the grid and timer given here reach
        ' it, and nothing from an earlier call carries over.
        Call New ObligationWindow(Nothing) With {.grid = oblgrid}.ShowColumns(sender, e)
    End Sub

    Private Sub formloadtick(sender As Object, e As EventArgs)
        ' The shared formloadtimer is handed over along with the grid.
        Call New ObligationWindow(Nothing) With {.grid = oblgrid, .timer = formloadtimer}.FillRows(sender, e)
    End Sub

    Private Sub FormLoad2(sender As Object, e As EventArgs)
        Call New DisbursementWindow(Nothing) With {.grid = disgrid}.ShowColumns(sender, e)
    End Sub

    Private Sub formloadtick2(sender As Object, e As EventArgs)
        Call New DisbursementWindow(Nothing) With {.grid = disgrid, .timer = formloadtimer}.FillRows(sender, e)
    End Sub

    Private Sub RefreshAfterForm(sender As Object, e As FormClosedEventArgs)
        ' Hands over both the overlay and the current filters.
        Call New ObligationWindow(Nothing) With {.overlay = bgfadeform, .entries = entries}.CloseOverlay()
    End Sub

    Private Sub FormLoad3(sender As Object, e As EventArgs)
        ShowAugmentationColumns(augsourcedgv)
    End Sub

    Private Sub formloadtick3(sender As Object, e As EventArgs)
        ' sender must be the Timer whose Tick runs this handler. It is converted to Timer
        ' implicitly, so any other sender fails there. The source grid gets justifications.
        FillAugmentationLines(augsourcedgv, sender, "justification")
    End Sub

    Private Sub FormLoad5(sender As Object, e As EventArgs)
        ShowAugmentationColumns(augtargetdgv)
    End Sub

    Private Sub formloadtick5(sender As Object, e As EventArgs)
        ' The target grid gets ARO numbers instead of justifications.
        FillAugmentationLines(augtargetdgv, sender, "aronumber")
    End Sub

    Private Sub FormLoad6(sender As Object, e As EventArgs)
        ShowFundColumns(supplementaldgv)
    End Sub

    Private Sub formloadtick6(sender As Object, e As EventArgs)
        ' As with the augmentation grids, sender must be the ticking Timer.
        FitColumns(supplementaldgv, sender)
    End Sub

    Private Sub FormLoad7(sender As Object, e As EventArgs)
        ShowFundColumns(savingsdgv)
    End Sub

    Private Sub formloadtick7(sender As Object, e As EventArgs)
        FitColumns(savingsdgv, sender)
    End Sub

    Private Shared Sub ShowAugmentationColumns(grid As DataGridView)
        CustomSubs.Datagrid_HideColumn(grid, "id", "augmentationid", "officeid", "detailid", "accountid", "transidprogram", "registryid",
                                       "fundid", "spcfundid", "userid", "reviewofficerid", "datetimeupdate")
        CustomSubs.Datagrid_RenameColumn(grid, New Dictionary(Of String, String) From {{"amount", "AMOUNT"}, {"status", "STATUS"}, {"logdate", "DATE OF ENTRY"}})
    End Sub

    ''' <summary>
    ''' Fills each augmentation line's office, account code and account, and its augmentation's
    ''' justification or its appropriation's ARO numbers; the timer stops once the grid has rows.
    ''' </summary>
    Private Shared Sub FillAugmentationLines(grid As DataGridView, timer As Timer, detail As String)
        ' With no rows yet, the timer is left running, so the next tick tries again.
        If grid.Rows.Count = 0 Then Return
        ' The allotment table is read once per tick, and only for the ARO case. If the query
        ' fails, MySQL_Datatable returns Nothing and the ARO cells are left untouched.
        Dim allotments = If(detail = "aronumber", New MySQLCore().MySQL_Datatable("pbo_allotment"), Nothing)
        For Each row As DataGridViewRow In grid.Rows
            ' The comparison is late-bound between Object values. If no office matches,
            ' FirstOrDefault gives Nothing and the cell keeps its old value.
            Dim office = InitializeTables.gl_offices.Where(Function(o) o("officeid") = row.Cells("officeid").Value).FirstOrDefault()
            ' The classification column shows the office's acronym.
            If office IsNot Nothing Then row.Cells("classification").Value = office("officeaccronym")
            Dim account = InitializeTables.gl_accounts.Where(Function(a) a("id") = row.Cells("accountid").Value).FirstOrDefault()
            If account IsNot Nothing Then
                row.Cells("accountcode").Value = account("accountcode")
                row.Cells("accountdescription").Value = account("accountdescription")
            End If
            If detail = "justification" Then
                Dim augmentation = InitializeTables.pbo_augmentationid.Where(Function(a) a("id") = row.Cells("augmentationid").Value).FirstOrDefault()
                If augmentation IsNot Nothing Then row.Cells("justification").Value = augmentation("justification")
            ElseIf allotments IsNot Nothing Then
                ' Joins the ARO numbers of every allotment whose approid equals this line's
                ' detailid and whose amount is above 0. For example, two such allotments numbered
                ' 101 and 102 give "101, 102", and none gives an empty string.
                row.Cells("aronumber").Value = String.Join(", ", allotments.Where(Function(a) a("approid") = row.Cells("detailid").Value AndAlso a("amount") > 0).Select(Function(a) a("aronumber")))
            End If
        Next
        ' The timer stops only after a full pass over the rows.
        timer.Enabled = False
    End Sub

    Private Shared Sub ShowFundColumns(grid As DataGridView)
        CustomSubs.Datagrid_HideColumn(grid, "id", "approid", "officeid", "accounttypeid")
        CustomSubs.Datagrid_RenameColumn(grid, New Dictionary(Of String, String) From {
            {"aipcode", "AIP CODE"}, {"ppas", "PPAs"}, {"amount", "AMOUNT"}, {"status", "STATUS"}, {"logdate", "DATE OF ENTRY"}})
    End Sub

    ''' <summary>Sizes the columns to their contents once the grid has rows, then stops the timer.</summary>
    Private Shared Sub FitColumns(grid As DataGridView, timer As Timer)
        If grid.Rows.Count = 0 Then Return
        ' DisplayedCells measures only the rows on screen, so rows further down may be wider than
        ' their column.
        grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        timer.Enabled = False
    End Sub

    ''' <summary>Picks the double-clicked office from the list and runs its report.</summary>
    Private Sub OfficeDG_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        ' A double-click on the header row (index -1) does nothing.
        If e.RowIndex < 0 Then Return
        OfficeDG.Rows(e.RowIndex).Selected = True
        SortOffice_Click()
        OfficeDG.Visible = False
    End Sub

    ''' <summary>Lists the offices whose name or acronym holds the typed text, the first one picked.</summary>
    Private Sub FilterText_TextChanged(sender As Object, e As EventArgs)
        Dim typed = FilterText.Text.ToUpper()
        Dim offices = InitializeTables.gl_offices.Where(Function(o) o("officedescription").ToString().ToUpper().Contains(typed) OrElse
                                                                    o("officeaccronym").ToString().ToUpper().Contains(typed))
        ' CopyToDataTable throws on an empty sequence. Any() guards against that, and binding
        ' Nothing empties the list.
        OfficeDG.DataSource = If(offices.Any(), offices.CopyToDataTable(), Nothing)
        ' Rebinding can recreate the bound columns, so these are hidden again after each change of
        ' text.
        CustomSubs.Datagrid_HideColumn(OfficeDG, "id", "officeid", "officecode_acctg", "sectorid")
        ' The first match is picked so that a double-click is not the only way to choose an
        ' office.
        If OfficeDG.Rows.Count > 0 Then OfficeDG.Rows(0).Selected = True
        ' The list shows only while there is text and at least one office matches it.
        OfficeDG.Visible = FilterText.TextLength > 0 AndAlso OfficeDG.Rows.Count > 0
    End Sub

    Partial Friend NotInheritable Class EntryFilters
        ''' <summary>An entry of an office, of the clicked row's budget year.</summary>
        Friend Function OfficeEntryOfYear(data As DataRow) As Boolean
            ' An officeid of 0 or below is never accepted. budgetyear is this object's own member,
            ' and the comparison is late-bound.
            Return data("officeid") > 0 AndAlso data("budgetyear") = budgetyear
        End Function

        ''' <summary>An entry of an office of the sector picked in Sectors.</summary>
        Friend Function OfficeInSector(data As DataRow) As Boolean
            ' Each call scans gl_offices. An entry whose officeid is not among the offices is
            ' rejected.
            Return InitializeTables.gl_offices.AsEnumerable().Any(Function(o) o("officeid") = data("officeid") AndAlso o("sectorid") = clickedRow.sectorid)
        End Function
    End Class

    Partial Friend NotInheritable Class DisbursementGridRow
        Friend Function OfficeOfRow(data As DataRow) As Boolean
            ' Compares against the hidden officeid cell of row.
            Return data("officeid") = row.Cells("officeid").Value
        End Function

        Friend Function ObligationOfRow(data As DataRow) As Boolean
            ' Matches a data row whose id equals the obligationid cell of row.
            Return data("id") = row.Cells("obligationid").Value
        End Function
    End Class
End Class
