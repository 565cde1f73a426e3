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

    Partial Friend NotInheritable Class t
        Public gy As Integer
        Public gz As u

        ''' <summary>
        ''' Row filter for entries. It matches acctid against gz.hd and scopes by filtertype to
        ''' the sorted office or to registryid gz.he (for sectors, of the sector's offices). It is
        ''' limited to budget year gy or to the date range.
        ''' </summary>
        Friend Function hb(data As DataRow) As Boolean
            Select Case gz.hk.filtertype
                Case "OFFICE"
                    ' An empty DateFrom switches the filter from the date range to the budget
                    ' year held in gy.
                    If gz.hk.DateFrom.Text = "" Then
                        Return data("officeid") = gz.hk.sortedOfficeID AndAlso data("acctid") = gz.hd AndAlso data("budgetyear") = gy
                    End If
                    ' Dates are compared as "yyyy-MM-dd" strings. The fixed-width, zero-padded
                    ' format makes string order match date order, and dropping the time makes
                    ' both ends inclusive. A logdate at 17:30 on the last day of the range
                    ' still matches.
                    Return data("officeid") = gz.hk.sortedOfficeID AndAlso data("acctid") = gz.hd AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= gz.hk.datefromparam.Date.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= gz.hk.datetoparam.Date.ToString("yyyy-MM-dd")
                Case "SECTORS"
                    If gz.hk.DateFrom.Text = "" Then
                        ' IsDBNull is checked first so that AndAlso stops before a DBNull
                        ' value reaches the equality comparison.
                        Return Not IsDBNull(data("registryid")) AndAlso data("registryid") = gz.he AndAlso data("acctid") = gz.hd AndAlso
                            data("budgetyear") = gy AndAlso data("officeid") > 0 AndAlso OfficeInSector(data)
                    End If
                    Return Not IsDBNull(data("registryid")) AndAlso data("registryid") = gz.he AndAlso data("acctid") = gz.hd AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= gz.hk.datefromparam.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= gz.hk.datetoparam.ToString("yyyy-MM-dd") AndAlso
                        data("officeid") > 0 AndAlso OfficeInSector(data)
                Case "ALL"
                    If gz.hk.DateFrom.Text = "" Then
                        Return data("registryid") = gz.he AndAlso data("acctid") = gz.hd AndAlso data("budgetyear") = gy
                    End If
                    Return data("registryid") = gz.he AndAlso data("acctid") = gz.hd AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= gz.hk.datefromparam.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= gz.hk.datetoparam.ToString("yyyy-MM-dd")
                ' An unrecognised filtertype matches no rows.
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' Uses the same scoping as hb but matches transidprogram against gz.hf instead of
        ''' acctid. Rows with a null transidprogram never match.
        ''' </summary>
        Friend Function hc(data As DataRow) As Boolean
            Select Case gz.hk.filtertype
                Case "OFFICE"
                    If gz.hk.DateFrom.Text = "" Then
                        Return data("officeid") = gz.hk.sortedOfficeID AndAlso Not IsDBNull(data("transidprogram")) AndAlso
                            data("transidprogram") = gz.hf AndAlso data("budgetyear") = gy
                    End If
                    Return data("officeid") = gz.hk.sortedOfficeID AndAlso Not IsDBNull(data("transidprogram")) AndAlso
                        data("transidprogram") = gz.hf AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= gz.hk.datefromparam.Date.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= gz.hk.datetoparam.Date.ToString("yyyy-MM-dd")
                Case "SECTORS"
                    If gz.hk.DateFrom.Text = "" Then
                        Return Not IsDBNull(data("registryid")) AndAlso data("registryid") = gz.he AndAlso
                            Not IsDBNull(data("transidprogram")) AndAlso data("transidprogram") = gz.hf AndAlso
                            data("budgetyear") = gy AndAlso data("officeid") > 0 AndAlso OfficeInSector(data)
                    End If
                    Return Not IsDBNull(data("registryid")) AndAlso data("registryid") = gz.he AndAlso
                        Not IsDBNull(data("transidprogram")) AndAlso data("transidprogram") = gz.hf AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= gz.hk.datefromparam.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= gz.hk.datetoparam.ToString("yyyy-MM-dd") AndAlso
                        data("officeid") > 0 AndAlso OfficeInSector(data)
                Case "ALL"
                    If gz.hk.DateFrom.Text = "" Then
                        Return data("registryid") = gz.he AndAlso Not IsDBNull(data("transidprogram")) AndAlso
                            data("transidprogram") = gz.hf AndAlso data("budgetyear") = gy
                    End If
                    Return data("registryid") = gz.he AndAlso Not IsDBNull(data("transidprogram")) AndAlso
                        data("transidprogram") = gz.hf AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") >= gz.hk.datefromparam.ToString("yyyy-MM-dd") AndAlso
                        CDate(data("logdate")).ToString("yyyy-MM-dd") <= gz.hk.datetoparam.ToString("yyyy-MM-dd")
                Case Else
                    Return False
            End Select
        End Function
    End Class

    Friend NotInheritable Class u
        Public hd As Integer
        Public he As Object
        Public hf As Integer
        Public hg As Object
        Public hh As Integer
        Public hi As DataGridViewCell
        Public hj As Object
        Public hk As ReportBuilder
        Public hl As Func(Of DataRow, Boolean)
        Public hm As Func(Of DataRow, Boolean)
        Public hn As Func(Of DataRow, Boolean)
        Public ho As Func(Of DataRow, Boolean)
        ''' <summary>The sector picked in Sectors, when the report is filtered by sectors.</summary>
        Public sectorid As Integer

        ''' <summary>
        ''' Only hd through hj are copied from the previous instance. hk and the four delegates
        ''' start as Nothing and must be assigned again.
        ''' </summary>
        Public Sub New(previous As u)
            If previous IsNot Nothing Then
                hd = previous.hd
                he = previous.he
                hf = previous.hf
                hg = previous.hg
                hh = previous.hh
                hi = previous.hi
                hj = previous.hj
            End If
        End Sub

        Friend Function hp(row As DataRow) As Boolean
            ' The date range is inclusive and compared as date-only strings, as in hb. The
            ' inner And evaluates both bounds, while the outer AndAlso still stops at the
            ' first failing id test.
            Return row("officeid") = hg AndAlso row("detailid") = hh AndAlso row("accountid") = hd AndAlso
                (CDate(row("logdate")).ToString("yyyy-MM-dd") >= hk.datefromparam.ToString("yyyy-MM-dd") And
                 CDate(row("logdate")).ToString("yyyy-MM-dd") <= hk.datetoparam.ToString("yyyy-MM-dd"))
        End Function

        Friend Function hs(row As DataRow) As Boolean
            Return row("officeid") = hg AndAlso row("detailid") = hh AndAlso row("accountid") = hd AndAlso
                (CDate(row("logdate")).ToString("yyyy-MM-dd") >= hk.datefromparam.ToString("yyyy-MM-dd") And
                 CDate(row("logdate")).ToString("yyyy-MM-dd") <= hk.datetoparam.ToString("yyyy-MM-dd"))
        End Function

        Friend Function hv(data As DataRow) As Boolean
            Return Not IsDBNull(data("officeid")) AndAlso data("officeid") = hg AndAlso data("approid") = hh
        End Function

        Friend Function hw(data As DataRow) As Boolean
            ' aipcode is compared with the text of cell hi. Only rows with accounttypeid 2 and
            ' status "APPROVED" pass.
            Return data("accounttypeid") = 2 AndAlso data("officeid") = hg AndAlso Not IsDBNull(data("aipcode")) AndAlso
                data("aipcode") = hi.Value.ToString() AndAlso data("ppas") = hj AndAlso data("status") = "APPROVED"
        End Function

        Friend Function hx(data As DataRow) As Boolean
            ' officeid and approid are both null-checked before comparing, so rows missing
            ' either one never match.
            Return Not IsDBNull(data("officeid")) AndAlso Not IsDBNull(data("approid")) AndAlso
                data("officeid") = hg AndAlso data("approid") = hh
        End Function

        Friend Function hy(data As DataRow) As Boolean
            Return data("accounttypeid") = 2 AndAlso data("officeid") = hg AndAlso Not IsDBNull(data("aipcode")) AndAlso
                data("aipcode") = hi.Value.ToString() AndAlso data("ppas") = hj AndAlso data("status") = "APPROVED"
        End Function
    End Class

    Friend NotInheritable Class v
        Public hz As DataGridView
        Public ia As Timer
        Public ib As Opaque
        Public ic As t

        ''' <summary>
        ''' hz, ia and ib are copied, but ic is not carried over.
        ''' </summary>
        Public Sub New(previous As v)
            If previous IsNot Nothing Then
                hz = previous.hz
                ia = previous.ia
                ib = previous.ib
            End If
        End Sub

        Friend Sub ie(ss As Object, ee As EventArgs)
            ' Hiding a column keeps its cell values, so ig can still read officeid and
            ' obligationid from the hidden cells.
            Dim hiddenColumns As New List(Of String) From {"id", "obligationid", "transid", "userid", "allotmentid", "acctid", "registryid", "budgetyear", "transidprogram", "officeid", "accountdetails", "dvamount", "audited", "balance"}
            CustomSubs.Datagrid_HideColumn(hz, hiddenColumns.ToArray())
            Dim columnHeaders As New Dictionary(Of String, String) From {{"amount", "AMOUNT"}, {"status", "STATUS"}, {"logdate", "DATE OF ENTRY"}}
            CustomSubs.Datagrid_RenameColumn(hz, columnHeaders)
        End Sub

        Friend Sub ig(ss As Object, ee As EventArgs)
            Dim rowScope As w = Nothing
            If hz.Rows.Count > 0 Then
                For Each currentRow As DataGridViewRow In hz.Rows
                    ' A fresh w per row gives each predicate its own row reference for the
                    ' lookups that follow.
                    rowScope = New w(rowScope)
                    rowScope.ij = currentRow
                    Dim offices As EnumerableRowCollection(Of DataRow) = InitializeTables.gl_offices.AsEnumerable().Where(New Func(Of DataRow, Boolean)(AddressOf rowScope.ik))
                    ' Only the first matching office's acronym is used. With no match,
                    ' classification keeps its current value.
                    If offices.Any() Then rowScope.ij.Cells("classification").Value = offices.CopyToDataTable().Rows(0)("officeaccronym")
                    ' FirstOrDefault yields Nothing when no obligation has this id, which
                    ' leaves payee and obrnumber untouched.
                    Dim obligation As DataRow = InitializeTables.pbo_obligation.AsEnumerable().Where(New Func(Of DataRow, Boolean)(AddressOf rowScope.il)).FirstOrDefault()
                    If obligation IsNot Nothing Then
                        rowScope.ij.Cells("payee").Value = obligation("payee")
                        rowScope.ij.Cells("obrnumber").Value = obligation("obrnumber")
                    End If
                Next
                ' ia is switched off only once the grid has rows. With an empty grid it stays
                ' enabled and the fill is attempted again.
                ia.Enabled = False
            End If
        End Sub

        Friend Sub ii()
            ' The Opaque overlay is disposed before the report form is brought back to the
            ' front.
            ib.Dispose()
            ic.gz.hk.Activate()
        End Sub
    End Class

    Friend NotInheritable Class w
        Public ij As DataGridViewRow

        Public Sub New(previous As w)
            If previous IsNot Nothing Then ij = previous.ij
        End Sub

        Friend Function ik(data As DataRow) As Boolean
            ' Compares against the hidden officeid cell of the row held in ij.
            Return data("officeid") = ij.Cells("officeid").Value
        End Function

        Friend Function il(data As DataRow) As Boolean
            ' Matches the obligation's id against the hidden obligationid cell of the same
            ' row.
            Return data("id") = ij.Cells("obligationid").Value
        End Function
    End Class

    Friend NotInheritable Class y
        Public im As DataGridView
        Public io As Timer

        Public Sub New(previous As y)
            If previous IsNot Nothing Then
                im = previous.im
                io = previous.io
            End If
        End Sub

        Friend Sub ip(ss As Object, ee As EventArgs)
            ' Unlike ie, this keeps budgetyear and accountdetails visible and renames them
            ' below.
            Dim hiddenColumns As New List(Of String) From {"id", "obligationid", "transid", "userid", "allotmentid", "acctid", "registryid", "transidprogram", "officeid", "dvamount", "audited", "balance"}
            CustomSubs.Datagrid_HideColumn(im, hiddenColumns.ToArray())
            Dim columnHeaders As New Dictionary(Of String, String) From {{"budgetyear", "BUDGETYEAR"}, {"accountdetails", "ACCOUNTS"}, {"amount", "AMOUNT"}, {"dvamount", "DV AMOUNT"}, {"status", "STATUS"}, {"logdate", "DATE OF ENTRY"}}
            CustomSubs.Datagrid_RenameColumn(im, columnHeaders)
        End Sub

        Friend Sub iq(ss As Object, ee As EventArgs)
            Dim rowScope As z = Nothing
            If im.Rows.Count > 0 Then
                For Each currentRow As DataGridViewRow In im.Rows
                    rowScope = New z(rowScope)
                    rowScope.ir = currentRow
                    Dim offices As EnumerableRowCollection(Of DataRow) = InitializeTables.gl_offices.AsEnumerable().Where(New Func(Of DataRow, Boolean)(AddressOf rowScope.it))
                    ' Uses officedescription, where ig uses officeaccronym.
                    If offices.Any() Then rowScope.ir.Cells("classification").Value = offices.CopyToDataTable().Rows(0)("officedescription")
                    Dim obligation As DataRow = InitializeTables.pbo_obligation.AsEnumerable().Where(New Func(Of DataRow, Boolean)(AddressOf rowScope.iu)).FirstOrDefault()
                    If obligation IsNot Nothing Then
                        rowScope.ir.Cells("payee").Value = obligation("payee")
                        rowScope.ir.Cells("obrnumber").Value = obligation("obrnumber")
                    End If
                Next
                ' Follows the same rule as ig: io is disabled only once the grid has rows.
                io.Enabled = False
            End If
        End Sub
    End Class

    Partial Friend NotInheritable Class z
        Public ir As DataGridViewRow

        Public Sub New(previous As z)
            If previous IsNot Nothing Then ir = previous.ir
        End Sub
    End Class
End Class
