' Fills up to four expense-class grids (PS, MOOE, CO, FE) from a stored procedure and draws a row
' of column totals under each grid. Generate_ScriptReport does the work: it turns the year and
' month-day boxes into a date range, runs the procedure, and splits the rows by registryid into
' the grids. It then rebuilds the total labels in each bottom panel. The office, sector,
' all-offices, account-type and apply-date handlers each pick a procedure name by accounttypeid
' (the _PPAs variant when it is not 1) and call it. They share form-level state (filtertype,
' headerlabel, acronym, sortedOfficeID, accounttypeid), so ApplyDateBtn can rerun whichever filter
' ran last.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports BunifuAnimatorNS
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports Bunifu
Partial Public Class ReportBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds _datefrom and _dateto to the caller's params dictionary in place, so a reused
    ''' dictionary keeps the last range.
    ''' </summary>
    Public Sub Generate_ScriptReport(sprocsname As String, params As Dictionary(Of String, Object))
        ' The year comes from ReportYr when it has text, otherwise from the server date's year.
        Dim budgetyear = If(ReportYr.TextLength > 0, ReportYr.Text, serverdate.Year)
        If DateFrom.Text = "" Then
            datefromparam = Date.Parse($"{budgetyear}-1-1")
        Else
            ' DateFrom holds only month and day; with year 2024 and "3-15" this parses
            ' "2024-3-15", i.e. March 15 2024. An empty box means January 1 of that year.
            datefromparam = Date.Parse($"{budgetyear}-{DateFrom.Text}")
        End If
        If DateTo.Text = "" Then
            ' An empty DateTo ends the range at today's server date, not at the end of the chosen
            ' year.
            datetoparam = serverdate.Date
        Else
            datetoparam = Date.Parse($"{budgetyear}-{DateTo.Text}")
        End If
        Dim mysql As New MySQLCore

        params("_datefrom") = datefromparam.ToString("yyyy-MM-dd")
        params("_dateto") = datetoparam.ToString("yyyy-MM-dd")
        Dim datasource = mysql.MySQL_Datatable(sprocsname, params)

        ' Keeps only rows that have a real office (officeid above 0) and match the current account
        ' type. The predicate runs lazily, each time a per-class Where below enumerates it.
        Dim query = datasource.AsEnumerable().Where(Function(row) row("officeid") > 0 AndAlso
            row("accounttypeid") = accounttypeid)
        ' Ids and text columns stay in the data so filtering and totals can use them, but they are
        ' hidden from view. Any names in columnslist are hidden as well.
        Dim removecolums As New List(Of String) From {
        "approid", "accounttypeid", "fundid", "spcfundid", "sectorid", "OFFICE",
        "ORIGIN", "TRUE ACCOUNT", "EXPENSE ACCT.", "officeid",
        "subcategoryid", "sectorname", "sectorid", "acctid", "transidprogram",
        "subcategory", "officeid", "subcategoryid", "registryid",
        "accountname", "REGISTRY", "REGISTRY CODE"}
        If IsNothing(columnslist) = False AndAlso columnslist.Count > 0 Then
            removecolums.AddRange(columnslist)
        End If

        Dim gridslist As New List(Of DataGridView)
        ' For account type 1 the PS grid is included. For other types only MOOE, CO and FE are
        ' suspended and unbound before being refilled.
        If accounttypeid = 1 Then
            gridslist.AddRange({psgrid, mooegrid, cogrid, fegrid})
        Else
            gridslist.AddRange({mooegrid, cogrid, fegrid})
        End If
        For Each dgvs In gridslist
            dgvs.SuspendLayout()
            dgvs.DataSource = Nothing
        Next
        ' The five dictionaries share keys 1 to 4, so one index selects the matching grid, panel,
        ' header label, total label and total panel for an expense class.
        Dim datagridresultsdictionary As New Dictionary(Of Integer, DataGridView) From {
            {1, psgrid},
            {2, mooegrid},
            {3, cogrid},
            {4, fegrid}
        }
        Dim panelresultsdictionary = New Dictionary(Of Integer, Panel) From {
            {1, pspanel},
            {2, mooepanel},
            {3, copanel},
            {4, fepanel}
        }
        Dim labeldictionary = New Dictionary(Of Integer, Label) From {
            {1, pslabel},
            {2, mooelabel},
            {3, colabel},
            {4, felabel}
        }
        Dim labelbottomdictionary = New Dictionary(Of Integer, Label) From {
{1, psbottomlabel},
{2, mooebottomlabel},
{3, cobottomlabel},
{4, febottomlabel}
}
        Dim panelbottomdictionary = New Dictionary(Of Integer, Panel) From {
            {1, psbottompanel},
            {2, mooebottompanel},
            {3, cobottompanel},
            {4, febottompanel}
        }
        For result = 1 To 4
            ' The expense class (registryid 1 PS, 2 MOOE, 3 CO, 4 FE) picks the grid.
            Dim results = query.Where(Function(row) row("registryid") = (From dict In panelresultsdictionary
                                                                       Where dict.Value Is panelresultsdictionary(result)
                                                                       Select dict.Key).FirstOrDefault())
            Dim receivingpanel = panelresultsdictionary(result)
            ' A class with no rows keeps its grid unbound and only gets its panel shrunk to 100.
            If results.Any() Then
                Dim datagriddata = datagridresultsdictionary(result)
                ' CopyToDataTable is safe here only because Any() was checked; it throws on an
                ' empty sequence.
                datagriddata.DataSource = results.CopyToDataTable()
                datagriddata.Columns("ACCOUNTS").Width = 150
                datagriddata.Columns("budgetyear").Width = 20
                datagriddata.Columns("budgetyear").HeaderText = "YEAR"
                ' Panel height steps with row count: 1 to 5 rows gives 250, 6 to 8 gives 300, and
                ' 9 or more gives 500.
                If datagriddata.Rows.Count > 0 And datagriddata.Rows.Count <= 5 Then
                    receivingpanel.Height = 250
                ElseIf datagriddata.Rows.Count > 5 And datagriddata.Rows.Count <= 8 Then
                    receivingpanel.Height = 300
                ElseIf datagriddata.Rows.Count > 8 Then
                    receivingpanel.Height = 500
                End If
                CustomSubs.Datagrid_HideColumn(datagriddata, removecolums.ToArray())
                Dim bottompanel = panelbottomdictionary(result)
                Dim bottomlabel = labelbottomdictionary(result)
                ' Old total labels are disposed together with their fonts before Clear, because
                ' Clear only detaches them. The class's own GRAND TOTAL label is left undisposed
                ' so it can be reused.
                For Each removed In bottompanel.Controls.OfType(Of Label).Where(Function(l) l IsNot bottomlabel).ToList()
                    removed.Font.Dispose()
                    removed.Dispose()
                Next
                bottompanel.Controls.Clear()
                bottomlabel.Text = "GRAND TOTAL"
                bottomlabel.Font = New Font("Tahoma", 8.75, FontStyle.Bold)
                bottompanel.BackColor = Color.LightGray
                ' With the widths set above this is 20 + 150 = 170, the left edge of the first
                ' amount column.
                Dim x As Integer = datagriddata.Columns("budgetyear").Width + datagriddata.Columns("ACCOUNTS").Width 'sum of previous column before the month start
                Dim totalwidth As Integer = 0
                Dim labelcounter As Integer = 1
                ' Every column from ORIGINAL APPROPRIATION to the last one is treated as an amount
                ' column. A grid without that column throws here.
                For i = datagriddata.Columns("ORIGINAL APPROPRIATION").Index To datagriddata.Columns.Count - 1
                    totalwidth += datagriddata.Columns(i).Width
                    Dim rowsum As Double = 0
                    For Each row As DataGridViewRow In datagriddata.Rows
                        ' DBNull counts as 0. Values that do not parse as Double are skipped
                        ' rather than failing the sum.
                        Dim cellValue = If(IsDBNull(row.Cells(i).Value), 0, row.Cells(i).Value)
                        Dim num As Double
                        If Double.TryParse(cellValue, num) Then
                            rowsum += num
                        End If
                    Next
                    Dim ColumnsTotal As New Label
                    ColumnsTotal.Width = datagriddata.Columns(i).Width
                    ' Left is the running width minus this column's width, so the first 100-wide
                    ' amount column starts at 170 + 100 - 100 = 170.
                    ColumnsTotal.Left = x + totalwidth - datagriddata.Columns(i).Width
                    ColumnsTotal.Height = 30
                    ColumnsTotal.TextAlign = ContentAlignment.MiddleRight
                    ColumnsTotal.Font = New Font("Tahoma", 8.75, FontStyle.Bold)
                    ColumnsTotal.BackColor = Color.LightGray
                    ColumnsTotal.ForeColor = If(rowsum < 0, Color.Red, Color.Blue)
                    ' Negative sums show in parentheses and red: -1234.5 becomes "(1,234.50)". Tag
                    ' keeps the raw Double, and Name numbers the labels 1, 2, 3 in column order.
                    ColumnsTotal.Text = If(rowsum < 0, $"({Math.Abs(rowsum):N2})", $"{rowsum:N2}")
                    ColumnsTotal.Tag = rowsum
                    ColumnsTotal.Name = $"{labelcounter}"
                    bottompanel.Controls.Add(ColumnsTotal)
                    labelcounter += 1
                Next
            Else
                receivingpanel.Height = 100
            End If
        Next

        ' Hides RegistryPanel and shows RegistryFlowPanel.
        RegistryPanel.Visible = False
        RegistryFlowPanel.Visible = True
        Dim visibledgvs As New List(Of DataGridView)
        Dim visiblepanelresults As New List(Of Panel)
        Dim visiblebottomlabels As New List(Of Label)
        Dim visiblebottompanels As New List(Of Panel)
        Dim visiblelabels As New List(Of Label)
        ' The visible lists run in parallel and are read by the same index cntr below, so their
        ' orders must match. For account type 1 they take the dictionary values in key order 1 to
        ' 4.
        If accounttypeid = 1 Then
            visibledgvs.AddRange(datagridresultsdictionary.Values)
            visiblepanelresults.AddRange(panelresultsdictionary.Values)
            visiblelabels.AddRange(labeldictionary.Values)
            visiblebottomlabels.AddRange(labelbottomdictionary.Values)
            visiblebottompanels.AddRange(panelbottomdictionary.Values)
        Else
            visibledgvs.AddRange({mooegrid, cogrid, fegrid})
            visiblepanelresults.AddRange({mooepanel, copanel, fepanel})
            visiblelabels.AddRange({pslabel, mooelabel, colabel, felabel})
            visiblebottomlabels.AddRange({mooebottomlabel, cobottomlabel, febottomlabel})
            visiblebottompanels.AddRange({mooebottompanel, cobottompanel, febottompanel})
        End If
        ' For account type 2 the PS grid is emptied. Its bottom labels are painted in the panel's
        ' back colour so they cannot be seen.
        If accounttypeid = 2 Then
            psgrid.DataSource = Nothing
            psgrid.Rows.Clear()
            For Each child In psbottompanel.Controls
                If TypeOf child Is Label Then
                    Dim label As Label = DirectCast(child, Label)
                    label.ForeColor = psbottompanel.BackColor
                End If
            Next
        Else
            psbottomlabel.ForeColor = Color.Black
        End If
        For Each bottompanel In visiblebottompanels
            ' The removed totals are released with their fonts; the GRAND TOTAL label is kept.
            For Each removed In bottompanel.Controls.OfType(Of Label).Where(Function(l) Not visiblebottomlabels.Contains(l)).ToList()
                removed.Font.Dispose()
                removed.Dispose()
            Next
            bottompanel.Controls.Clear()
        Next
        Dim countlist = visiblepanelresults.Count - 1
        For cntr = 0 To countlist
            ' Grids left unbound by the first loop have no rows and get no totals.
            If visibledgvs(cntr).Rows.Count > 0 Then
                Dim totalwidth As Integer = 0
                Dim labelcounter As Integer = 1
                visibledgvs(cntr).Columns("budgetyear").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                visibledgvs(cntr).Columns("ACCOUNT CODE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                For i = visibledgvs(cntr).Columns("ORIGINAL APPROPRIATION").Index To visibledgvs(cntr).Columns.Count - 1
                    visibledgvs(cntr).Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Dim rowsum As Double = 0
                    ' The GRAND TOTAL label sits right after budgetyear and ACCOUNTS, 170 in the
                    ' default widths, and takes the width of ACCOUNT CODE. It is named "0" so the
                    ' amount labels that follow are numbered from 1.
                    visiblebottomlabels(cntr).Left = visibledgvs(cntr).Columns("budgetyear").Width + visibledgvs(cntr).Columns("ACCOUNTS").Width
                    visiblebottomlabels(cntr).Width = visibledgvs(cntr).Columns("ACCOUNT CODE").Width
                    visiblebottomlabels(cntr).Text = "GRAND TOTAL"
                    visiblebottomlabels(cntr).Name = "0"
                    visiblebottompanels(cntr).Controls.Add(visiblebottomlabels(cntr))
                    visiblebottompanels(cntr).BackColor = Color.LightGray
                    Dim grandTotalLeft As Integer = visiblebottomlabels(cntr).Left
                    totalwidth += visibledgvs(cntr).Columns(i).Width
                    Dim bottomcolumnwidth = visibledgvs(cntr).Columns(i).Width
                    Dim ColumnsTotal As New Label With {
                                .Width = bottomcolumnwidth,
                                .Left = grandTotalLeft + totalwidth,
                                .Text = "0.00",
                                .TextAlign = ContentAlignment.MiddleRight,
                                .Height = 30,
                                .Font = New Font("Tahoma", 8.75, FontStyle.Bold),
                                .BackColor = Color.LightGray,
                                .ForeColor = Color.Blue
                            }
                    For Each row As DataGridViewRow In visibledgvs(cntr).Rows
                        ' A row counts toward the total only when EXPENSE ACCT. has a value or the
                        ' row's accounttypeid is 2. Other rows are left out of this sum.
                        If IsDBNull(row.Cells("EXPENSE ACCT.").Value) = False _
                            OrElse row.Cells("accounttypeid").Value = 2 Then
                            Dim num As Double
                            Dim cellValue = If(IsDBNull(row.Cells(i).Value), 0, row.Cells(i).Value)
                            If cellValue IsNot Nothing Then
                                If Double.TryParse(cellValue.ToString, num) Then
                                    rowsum += num
                                    ' Text, colour and Tag are refreshed after every row added, so
                                    ' the label ends with the final sum. It stays "0.00" in blue
                                    ' if no row qualified.
                                    If rowsum >= 0 Then
                                        ColumnsTotal.Text = $"{rowsum:N2}"
                                        ColumnsTotal.ForeColor = Color.Blue
                                    Else
                                        ColumnsTotal.Text = $"({Math.Abs(rowsum):N2})"
                                        ColumnsTotal.ForeColor = Color.Red
                                    End If
                                    ColumnsTotal.Tag = rowsum
                                End If
                            End If
                        End If
                    Next
                    ColumnsTotal.Name = $"{labelcounter}"
                    visiblebottompanels(cntr).Controls.Add(ColumnsTotal)
                    labelcounter += 1
                Next
            End If
        Next
    End Sub
    Private Sub SortOffice_Click()
        Dim officedescription As String = Nothing
        ' Nothing runs unless an office row is selected. The office id, acronym and header are
        ' stored in form state for later reruns and headers.
        If OfficeDG.SelectedRows.Count > 0 Then
            Dim index = OfficeDG.SelectedRows(0).Index
            ' Clearing the sector selection stops the sector filter from being shown alongside the
            ' office one.
            Sectors.SelectedIndex = -1
            Dim officeid = OfficeDG.Rows(index).Cells("officeid").Value
            sortedOfficeID = officeid
            filtertype = "OFFICE"
            officedescription = OfficeDG.Rows(index).Cells("officedescription").Value
            acronym = OfficeDG.Rows(index).Cells("officeaccronym").Value
            headerlabel = $"OFFICE: {officedescription}"
            Dim budgetyear = serverdate.Year
            Dim yr = ReportYr.Text
            ' An empty ReportYr falls back to the server year, passed as an Integer; otherwise the
            ' box's text is passed as is.
            Dim year As Object = If(ReportYr.Text = "", budgetyear, yr)
            Dim params As New Dictionary(Of String, Object) From {
            {"_budgetyear", year},
            {"accounttypeid", accounttypeid},
            {"_officeid", officeid}
        }
            If accounttypeid = 1 Then
                Generate_ScriptReport("reports_pbo_saob_sortoffices", params)
            Else
                Generate_ScriptReport("reports_pbo_saob_sortoffices_PPAs", params)
            End If
        End If
        ' When FilterText has text, the Office box shows the selected description. If no row was
        ' selected this is Nothing.
        If FilterText.TextLength > 0 Then
            Office.Text = officedescription
        End If
    End Sub
    Private Sub AcctType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AcctType.SelectedIndexChanged
        ' Maps the chosen account-type name to its id and falls back to 1 when the name is not in
        ' gl_accounttype. It then reruns the office report for the selected office.
        Dim queryaccttype = gl_accounttype.AsEnumerable().Where(Function(row) row("accounttype") = AcctType.Text)
        If queryaccttype.Any() Then
            accounttypeid = queryaccttype.CopyToDataTable().Rows(0)("accounttypeid")
        Else
            accounttypeid = 1
        End If
        SortOffice_Click()
    End Sub
    Private Sub Sectors_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Returns only when the box has no text and no selection, so a typed name still runs.
        If Sectors.Text = "" AndAlso Sectors.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' Resets the date-range fields, and with them the date filter, before loading a sector.
        CustomSubs.ClearFields(PanelDateCovered, 0)
        filtertype = "SECTORS"
        acronym = ""
        FilterText.Clear()
        headerlabel = $"SECTORS: {Sectors.Text}"
        Dim budgetyear = serverdate.Year
        Dim yr = ReportYr.Text
        Dim year As Object = If(ReportYr.Text = "", budgetyear, yr)
        Dim querysector = gl_sectors.AsEnumerable().FirstOrDefault(Function(row) row("sectorname") = Sectors.Text)
        Dim sectorid As Object = Nothing
        ' A sector name missing from gl_sectors sends -1 as the id.
        sectorid = If(querysector IsNot Nothing, querysector("sectorid"), -1)
        Dim params As New Dictionary(Of String, Object) From {
        {"_budgetyear", year},
        {"accounttypeid", accounttypeid},
        {"_sectorid", sectorid}
        }
        If accounttypeid = 1 Then
            Generate_ScriptReport("reports_pbo_saob_sectoral", params)
        Else
            Generate_ScriptReport("reports_pbo_saob_sectoral_PPAs", params)
        End If
    End Sub
    Private Sub ResetBtn_Click(sender As Object, e As EventArgs) Handles ResetBtn.Click
        Dim gridslist As New List(Of DataGridView) From {
            psgrid, mooegrid, cogrid, fegrid
            }
        Dim labelpanellist = New List(Of Panel) From {
            psbottompanel, mooebottompanel, cobottompanel, febottompanel
        }
        Dim countgrid = gridslist.Count - 1
        ' Grids and bottom panels are paired by position in the two lists.
        For x = 0 To countgrid
            Dim dgv = gridslist(x)
            Dim bottompanel = labelpanellist(x)
            dgv.DataSource = Nothing
            CustomSubs.ClearFields(bottompanel, 1)
        Next
        FilterText.Text = Nothing
        Sectors.Text = ""
    End Sub

    Private Sub AllBtn_Click(sender As Object, e As EventArgs) Handles AllBtn.Click
        filtertype = "ALL"
        acronym = ""
        Sectors.SelectedIndex = -1
        FilterText.Clear()
        ' The header wording depends on whether the LGU setting contains "PROVINCIAL", compared in
        ' upper case.
        If My.Settings.LGU.ToUpper.Contains("PROVINCIAL") Then
            headerlabel = $"PROVINCIAL CAPITOL OFFICES"
        Else
            headerlabel = $"CITY GOVERNMENT OFFICES"
        End If

        Office.Text = headerlabel
        Dim budgetyear = serverdate.Year
        Dim yr = ReportYr.Text
        Dim year As Object = If(ReportYr.Text = "", budgetyear, yr)
        Dim params As New Dictionary(Of String, Object) From {
        {"_budgetyear", year},
        {"accounttypeid", accounttypeid},
        {"_officeid", 0}
        }
        If accounttypeid = 1 Then
            Generate_ScriptReport("reports_pbo_saob_alloffices", params)
        Else
            Generate_ScriptReport("reports_pbo_saob_alloffices_PPAs", params)
        End If
    End Sub
    Private Sub ApplyDateBtn_Click(sender As Object, e As EventArgs) Handles ApplyDatebtn.Click
        Try
            Dim budgetyear = serverdate.Year
            Dim yr = ReportYr.Text
            Dim year As Object = If(ReportYr.Text = "", budgetyear, yr)
            Dim params As New Dictionary(Of String, Object) From {
            {"_budgetyear", year},
            {"accounttypeid", accounttypeid}
        }
            Dim sprocscript = ""
            ' Reruns the last filter chosen so new date boxes take effect. An unset filtertype
            ' does nothing.
            Select Case filtertype
                Case "ALL"
                    sprocscript = If(accounttypeid = 1, "reports_pbo_saob_alloffices", "reports_pbo_saob_alloffices_PPAs")
                    headerlabel = "ALL RECORDS"
                    ' Assigning through Item adds the key, since the params built above lack
                    ' _officeid and _sectorid.
                    params.Item("_officeid") = 0

                    Generate_ScriptReport(sprocscript, params)
                Case "SECTORS"
                    sprocscript = If(accounttypeid = 1, "reports_pbo_saob_sectoral", "reports_pbo_saob_sectoral_PPAs")
                    headerlabel = $"SECTORS: {Sectors.Text}"
                    Dim sectorid As Object = Nothing
                    Dim rowresult = gl_sectors.AsEnumerable().FirstOrDefault(Function(row) row("sectorname") = Sectors.Text)
                    sectorid = If(rowresult Is Nothing, -1, rowresult("sectorid"))
                    params.Item("_sectorid") = sectorid
                    Generate_ScriptReport(sprocscript, params)
                Case "OFFICE"
                    ' The office filter rebuilds its own params from the selected grid row instead
                    ' of using the dictionary above.
                    SortOffice_Click()
            End Select

        Catch ex As Exception
            ' A bad DateFrom or DateTo makes Date.Parse throw; it ends here in a message box.
            MsgBox(Err.Description)
            Err.Clear()
        End Try
    End Sub

    Private Sub ExportBtn_Click(sender As Object, e As EventArgs) Handles ExportBtn.Click
        ' All export work happens in ExportExcel; the button only calls it.
        ExportExcel()
    End Sub
End Class
