' Row-matching predicates and grid helpers for the report form. EntryFilters and ClickedRow carry
' the selection taken from a clicked report row, and their Boolean functions take one DataRow so
' they can serve as Where predicates. Each predicate scopes rows by office, sector registry or all
' offices, and then by budget year or an inclusive date range read from the owning ReportBuilder.
' ObligationWindow and DisbursementWindow set up a DataGridView's columns, then fill each row's
' classification, payee and obrnumber cells from InitializeTables.gl_offices and pbo_obligation
' through a per-row predicate object. The constructors copy selected fields from a previous
' instance.
Imports System.Net.WebRequestMethods
Imports CrystalDecisions.Shared
Imports Microsoft.ReportingServices.Diagnostics.Utilities
Imports MySql.Data.MySqlClient
Imports OfficeOpenXml
Imports OfficeOpenXml.Drawing.Chart
Imports System.Data.SqlClient
Imports System.Runtime.Remoting.Contexts

Partial Public Class ReportBuilder
    Inherits Form

    Partial Friend NotInheritable Class EntryFilters
        ''' <summary>
        ''' Compared with each row's budgetyear column in the year branch of every scope, in both
        ''' AccountEntry and ProgramEntry.
        ''' </summary>
        Public budgetyear As Integer
        ''' <summary>
        ''' Every predicate reads ids from this object and filter settings through its report field,
        ''' so both must be set before any row is tested, or the first access throws.
        ''' </summary>
        Public clickedRow As ClickedRow

        ''' <summary>
        ''' Row filter for entries. It matches acctid against clickedRow.acctid and scopes by
        ''' filtertype to the sorted office or to clickedRow.registryid (for sectors, of the sector's
        ''' offices). It is limited to budgetyear or to the date range.
        ''' </summary>
        Friend Function AccountEntry(data As DataRow) As Boolean
            ' Only "OFFICE", "SECTORS" and "ALL" are handled; any other filtertype makes every row
            ' fail.
            Select Case clickedRow.report.filtertype
                Case "OFFICE"
                    ' An empty DateFrom switches the filter from the date range to the budget
                    ' year held in budgetyear.
                    If clickedRow.report.DateFrom.Text = "" Then
                        ' The office scope compares against the report's sortedOfficeID rather
                        ' than clickedRow.officeid, so the clicked row's own office plays no part
                        ' here.
                        Return data("officeid") = clickedRow.report.sortedOfficeID AndAlso data("acctid") = clickedRow.acctid AndAlso data("budgetyear") = budgetyear
                    End If
                    ' Both sides are formatted as yyyy-MM-dd, so the string comparison follows
                    ' calendar order and drops the time of day. A log entry late on the last day
                    ' of the range still passes, because it reduces to the same day string as
                    ' datetoparam. Applying .Date before formatting gives the same result as the
                    ' other scopes, which format directly.
                    Return data("officeid") = clickedRow.report.sortedOfficeID AndAlso data("acctid") = clickedRow.acctid AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= clickedRow.report.datefromparam.Date.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= clickedRow.report.datetoparam.Date.ToString("yyyy-MM-dd")
                Case "SECTORS"
                    If clickedRow.report.DateFrom.Text = "" Then
                        ' AndAlso checks IsDBNull before the late-bound comparison, so a null
                        ' registryid is rejected before it is ever compared. Rows with officeid 0
                        ' or below fail next, and OfficeInSector is consulted last, only for rows
                        ' that passed every other test.
                        Return Not IsDBNull(data("registryid")) AndAlso data("registryid") = clickedRow.registryid AndAlso data("acctid") = clickedRow.acctid AndAlso
                            data("budgetyear") = budgetyear AndAlso data("officeid") > 0 AndAlso OfficeInSector(data)
                    End If
                    Return Not IsDBNull(data("registryid")) AndAlso data("registryid") = clickedRow.registryid AndAlso data("acctid") = clickedRow.acctid AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= clickedRow.report.datefromparam.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= clickedRow.report.datetoparam.ToString("yyyy-MM-dd") AndAlso
                        data("officeid") > 0 AndAlso OfficeInSector(data)
                Case "ALL"
                    If clickedRow.report.DateFrom.Text = "" Then
                        ' Unlike SECTORS, this scope has neither a null check on registryid nor an
                        ' officeid or OfficeInSector condition; a matching registryid, acctid and
                        ' year are enough.
                        Return data("registryid") = clickedRow.registryid AndAlso data("acctid") = clickedRow.acctid AndAlso data("budgetyear") = budgetyear
                    End If
                    Return data("registryid") = clickedRow.registryid AndAlso data("acctid") = clickedRow.acctid AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= clickedRow.report.datefromparam.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= clickedRow.report.datetoparam.ToString("yyyy-MM-dd")
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' Uses the same scoping as AccountEntry but matches transidprogram against
        ''' clickedRow.transidprogram instead of acctid. Rows with a null transidprogram never match.
        ''' </summary>
        Friend Function ProgramEntry(data As DataRow) As Boolean
            Select Case clickedRow.report.filtertype
                Case "OFFICE"
                    If clickedRow.report.DateFrom.Text = "" Then
                        ' The null check on transidprogram comes before its comparison in every
                        ' branch, so rows with no program id are rejected without being compared.
                        Return data("officeid") = clickedRow.report.sortedOfficeID AndAlso Not IsDBNull(data("transidprogram")) AndAlso
                            data("transidprogram") = clickedRow.transidprogram AndAlso data("budgetyear") = budgetyear
                    End If
                    Return data("officeid") = clickedRow.report.sortedOfficeID AndAlso Not IsDBNull(data("transidprogram")) AndAlso
                        data("transidprogram") = clickedRow.transidprogram AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= clickedRow.report.datefromparam.Date.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= clickedRow.report.datetoparam.Date.ToString("yyyy-MM-dd")
                Case "SECTORS"
                    If clickedRow.report.DateFrom.Text = "" Then
                        Return Not IsDBNull(data("registryid")) AndAlso data("registryid") = clickedRow.registryid AndAlso
                            Not IsDBNull(data("transidprogram")) AndAlso data("transidprogram") = clickedRow.transidprogram AndAlso
                            data("budgetyear") = budgetyear AndAlso data("officeid") > 0 AndAlso OfficeInSector(data)
                    End If
                    ' Same order as the SECTORS branch of AccountEntry: registryid null check,
                    ' ids, date range, positive officeid, then OfficeInSector.
                    Return Not IsDBNull(data("registryid")) AndAlso data("registryid") = clickedRow.registryid AndAlso
                        Not IsDBNull(data("transidprogram")) AndAlso data("transidprogram") = clickedRow.transidprogram AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= clickedRow.report.datefromparam.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= clickedRow.report.datetoparam.ToString("yyyy-MM-dd") AndAlso
                        data("officeid") > 0 AndAlso OfficeInSector(data)
                Case "ALL"
                    If clickedRow.report.DateFrom.Text = "" Then
                        Return data("registryid") = clickedRow.registryid AndAlso Not IsDBNull(data("transidprogram")) AndAlso
                            data("transidprogram") = clickedRow.transidprogram AndAlso data("budgetyear") = budgetyear
                    End If
                    Return data("registryid") = clickedRow.registryid AndAlso Not IsDBNull(data("transidprogram")) AndAlso
                        data("transidprogram") = clickedRow.transidprogram AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= clickedRow.report.datefromparam.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= clickedRow.report.datetoparam.ToString("yyyy-MM-dd")
                Case Else
                    Return False
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Holds the identifiers of one clicked report row plus the owning ReportBuilder. Its functions
    ''' test DataRows against those identifiers.
    ''' </summary>
    Friend NotInheritable Class ClickedRow
        Public acctid As Integer
        ''' <summary>
        ''' Typed Object, like officeid and caption, so comparisons against it are late-bound and
        ''' follow the runtime type of the stored value.
        ''' </summary>
        Public registryid As Object
        Public transidprogram As Integer
        Public officeid As Object
        Public approid As Integer
        ''' <summary>
        ''' A grid cell rather than a value. SupplementalProject and SavingsProject read its current
        ''' Value on every call, so that Value must be non-null when they run.
        ''' </summary>
        Public accountcode As DataGridViewCell
        Public caption As Object
        Public report As ReportBuilder
        ''' <summary>The sector picked in Sectors, when the report is filtered by sectors.</summary>
        Public sectorid As Integer

        ''' <summary>
        ''' Only acctid through caption are copied from the previous instance. report starts as
        ''' Nothing and must be assigned again.
        ''' </summary>
        Public Sub New(previous As ClickedRow)
            ' With no previous instance, every field keeps its default: 0 for the integers,
            ' Nothing for the rest.
            If previous IsNot Nothing Then
                acctid = previous.acctid
                registryid = previous.registryid
                transidprogram = previous.transidprogram
                officeid = previous.officeid
                approid = previous.approid
                accountcode = previous.accountcode
                caption = previous.caption
            End If
        End Sub

        ''' <summary>
        ''' Compares detailid with approid and accountid with acctid. Only the date part uses
        ''' report, which must therefore be assigned after construction.
        ''' </summary>
        Friend Function AugTargetLine(row As DataRow) As Boolean
            ' The date range is inclusive and compared as date-only strings, as in
            ' AccountEntry. The inner And evaluates both bounds, while the outer AndAlso still
            ' stops at the first failing id test.
            Return row("officeid") = officeid AndAlso row("detailid") = approid AndAlso row("accountid") = acctid AndAlso
                (CDate(row("logdate")).ToString("yyyy-MM-dd") >= report.datefromparam.ToString("yyyy-MM-dd") And
                 CDate(row("logdate")).ToString("yyyy-MM-dd") <= report.datetoparam.ToString("yyyy-MM-dd"))
        End Function

        ''' <summary>
        ''' Applies exactly the same test as AugTargetLine, so the two return the same result for
        ''' any row.
        ''' </summary>
        Friend Function AugSourceLine(row As DataRow) As Boolean
            Return row("officeid") = officeid AndAlso row("detailid") = approid AndAlso row("accountid") = acctid AndAlso
                (CDate(row("logdate")).ToString("yyyy-MM-dd") >= report.datefromparam.ToString("yyyy-MM-dd") And
                 CDate(row("logdate")).ToString("yyyy-MM-dd") <= report.datetoparam.ToString("yyyy-MM-dd"))
        End Function

        Friend Function SupplementalAllotment(data As DataRow) As Boolean
            ' Has no year or date limit. A null officeid is rejected before the comparison, but
            ' approid is compared without a null check.
            Return Not IsDBNull(data("officeid")) AndAlso data("officeid") = officeid AndAlso data("approid") = approid
        End Function

        ''' <summary>
        ''' Matches only on office, project code, caption and status, with no year or date
        ''' condition.
        ''' </summary>
        Friend Function SupplementalProject(data As DataRow) As Boolean
            ' aipcode is compared with the text of cell accountcode. Only rows with
            ' accounttypeid 2 and status "APPROVED" pass.
            Return data("accounttypeid") = 2 AndAlso data("officeid") = officeid AndAlso Not IsDBNull(data("aipcode")) AndAlso
                data("aipcode") = accountcode.Value.ToString() AndAlso data("ppas") = caption AndAlso data("status") = "APPROVED"
        End Function

        ''' <summary>
        ''' Differs from SupplementalAllotment only in also rejecting rows whose approid is null.
        ''' </summary>
        Friend Function SavingsAllotment(data As DataRow) As Boolean
            Return Not IsDBNull(data("officeid")) AndAlso Not IsDBNull(data("approid")) AndAlso
                data("officeid") = officeid AndAlso data("approid") = approid
        End Function

        Friend Function SavingsProject(data As DataRow) As Boolean
            ' Applies the same test as SupplementalProject, including the accounttypeid 2 and
            ' "APPROVED" conditions.
            Return data("accounttypeid") = 2 AndAlso data("officeid") = officeid AndAlso Not IsDBNull(data("aipcode")) AndAlso
                data("aipcode") = accountcode.Value.ToString() AndAlso data("ppas") = caption AndAlso data("status") = "APPROVED"
        End Function
    End Class

    ''' <summary>
    ''' Groups the grid, timer and overlay used while obligations are shown. ShowColumns and
    ''' FillRows take handler-shaped arguments, and CloseOverlay returns focus to the report.
    ''' </summary>
    Friend NotInheritable Class ObligationWindow
        Public grid As DataGridView
        Public timer As Timer
        Public overlay As Opaque
        ''' <summary>
        ''' CloseOverlay reaches the report through entries.clickedRow.report, so this field must be
        ''' assigned before it is called.
        ''' </summary>
        Public entries As EntryFilters

        ''' <summary>
        ''' grid, timer and overlay are copied, but entries is not carried over.
        ''' </summary>
        Public Sub New(previous As ObligationWindow)
            If previous IsNot Nothing Then
                grid = previous.grid
                timer = previous.timer
                overlay = previous.overlay
            End If
        End Sub

        Friend Sub ShowColumns(ss As Object, ee As EventArgs)
            ' Hiding a column keeps its cell values, so FillRows can still read officeid and
            ' obligationid from the hidden cells.
            Dim hiddenColumns As New List(Of String) From {"id", "obligationid", "transid", "userid", "allotmentid", "acctid", "registryid", "budgetyear", "transidprogram", "officeid", "accountdetails", "dvamount", "audited", "balance"}
            CustomSubs.Datagrid_HideColumn(grid, hiddenColumns.ToArray())
            ' Only headers are changed; column names stay the same, so lookups by name such as
            ' Cells("payee") keep working.
            Dim columnHeaders As New Dictionary(Of String, String) From {{"amount", "AMOUNT"}, {"status", "STATUS"}, {"logdate", "DATE OF ENTRY"}}
            CustomSubs.Datagrid_RenameColumn(grid, columnHeaders)
        End Sub

        Friend Sub FillRows(ss As Object, ee As EventArgs)
            Dim rowScope As ObligationGridRow = Nothing
            If grid.Rows.Count > 0 Then
                For Each currentRow As DataGridViewRow In grid.Rows
                    ' A fresh ObligationGridRow per row gives each predicate its own row reference
                    ' for the lookups that follow.
                    rowScope = New ObligationGridRow(rowScope)
                    rowScope.row = currentRow
                    ' Scans the whole gl_offices table for each grid row, so the cost grows with
                    ' rows times offices.
                    Dim offices As EnumerableRowCollection(Of DataRow) = InitializeTables.gl_offices.AsEnumerable().Where(AddressOf rowScope.OfficeOfRow)
                    ' When several offices match, the first copied row supplies the acronym. When
                    ' none match, classification keeps whatever value it had.
                    If offices.Any() Then rowScope.row.Cells("classification").Value = offices.CopyToDataTable().Rows(0)("officeaccronym")
                    ' FirstOrDefault yields Nothing when no obligation id matches, and the payee
                    ' and obrnumber cells are then left unchanged.
                    Dim obligation As DataRow = InitializeTables.pbo_obligation.AsEnumerable().Where(AddressOf rowScope.ObligationOfRow).FirstOrDefault()
                    If obligation IsNot Nothing Then
                        rowScope.row.Cells("payee").Value = obligation("payee")
                        rowScope.row.Cells("obrnumber").Value = obligation("obrnumber")
                    End If
                Next
                ' The timer is switched off only once the grid has rows. With an empty grid it
                ' stays enabled and the fill is attempted again.
                timer.Enabled = False
            End If
        End Sub

        ''' <summary>
        ''' The overlay is disposed first, then the report form is activated. This requires entries,
        ''' its clickedRow and that row's report to be set.
        ''' </summary>
        Friend Sub CloseOverlay()
            overlay.Dispose()
            entries.clickedRow.report.Activate()
        End Sub
    End Class

    ''' <summary>
    ''' Wraps one grid row so that its functions can be passed as Where predicates against lookup
    ''' tables.
    ''' </summary>
    Friend NotInheritable Class ObligationGridRow
        Public row As DataGridViewRow

        Public Sub New(previous As ObligationGridRow)
            ' The carried-over row is replaced straight after construction in FillRows, so copying
            ' it has no effect on the lookups.
            If previous IsNot Nothing Then row = previous.row
        End Sub

        Friend Function OfficeOfRow(data As DataRow) As Boolean
            ' Compares against the hidden officeid cell of row.
            Return data("officeid") = row.Cells("officeid").Value
        End Function

        Friend Function ObligationOfRow(data As DataRow) As Boolean
            ' Matches the obligation table's id column against the hidden obligationid cell of
            ' row.
            Return data("id") = row.Cells("obligationid").Value
        End Function
    End Class

    ''' <summary>
    ''' Follows the ObligationWindow pattern with only a grid and a timer; it has no overlay and no
    ''' entries to close or activate.
    ''' </summary>
    Friend NotInheritable Class DisbursementWindow
        Public grid As DataGridView
        Public timer As Timer

        Public Sub New(previous As DisbursementWindow)
            If previous IsNot Nothing Then
                grid = previous.grid
                timer = previous.timer
            End If
        End Sub

        Friend Sub ShowColumns(ss As Object, ee As EventArgs)
            ' Unlike ObligationWindow.ShowColumns, this keeps budgetyear and accountdetails
            ' visible and renames them below.
            Dim hiddenColumns As New List(Of String) From {"id", "obligationid", "transid", "userid", "allotmentid", "acctid", "registryid", "transidprogram", "officeid", "dvamount", "audited", "balance"}
            CustomSubs.Datagrid_HideColumn(grid, hiddenColumns.ToArray())
            Dim columnHeaders As New Dictionary(Of String, String) From {{"budgetyear", "BUDGETYEAR"}, {"accountdetails", "ACCOUNTS"}, {"amount", "AMOUNT"}, {"dvamount", "DV AMOUNT"}, {"status", "STATUS"}, {"logdate", "DATE OF ENTRY"}}
            CustomSubs.Datagrid_RenameColumn(grid, columnHeaders)
        End Sub

        Friend Sub FillRows(ss As Object, ee As EventArgs)
            Dim rowScope As DisbursementGridRow = Nothing
            If grid.Rows.Count > 0 Then
                For Each currentRow As DataGridViewRow In grid.Rows
                    ' Each iteration builds a new predicate object bound to the current grid row
                    ' before the office and obligation lookups run.
                    rowScope = New DisbursementGridRow(rowScope)
                    rowScope.row = currentRow
                    Dim offices As EnumerableRowCollection(Of DataRow) = InitializeTables.gl_offices.AsEnumerable().Where(AddressOf rowScope.OfficeOfRow)
                    ' Uses officedescription, where ObligationWindow.FillRows uses officeaccronym.
                    If offices.Any() Then rowScope.row.Cells("classification").Value = offices.CopyToDataTable().Rows(0)("officedescription")
                    ' When no obligation matches, payee and obrnumber keep their previous values,
                    ' as in ObligationWindow.FillRows.
                    Dim obligation As DataRow = InitializeTables.pbo_obligation.AsEnumerable().Where(AddressOf rowScope.ObligationOfRow).FirstOrDefault()
                    If obligation IsNot Nothing Then
                        rowScope.row.Cells("payee").Value = obligation("payee")
                        rowScope.row.Cells("obrnumber").Value = obligation("obrnumber")
                    End If
                Next
                ' Follows the same rule as ObligationWindow.FillRows: the timer is disabled only
                ' once the grid has rows.
                timer.Enabled = False
            End If
        End Sub
    End Class

    Partial Friend NotInheritable Class DisbursementGridRow
        Public row As DataGridViewRow

        ''' <summary>
        ''' As in ObligationGridRow, only row is copied from the previous instance, and FillRows
        ''' overwrites it immediately.
        ''' </summary>
        Public Sub New(previous As DisbursementGridRow)
            If previous IsNot Nothing Then row = previous.row
        End Sub
    End Class
End Class
