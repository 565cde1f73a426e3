Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Reporting.WinForms

Public Class ReportTests

    ''' <summary>
    ''' The null-conditional makes an image with no readable code return Nothing, so the Equal
    ''' checks below fail as a plain mismatch instead of throwing.
    ''' </summary>
    Private Shared Function DecodeQr(png As Byte()) As String
        Using bmp As New Bitmap(New MemoryStream(png))
            Return New ZXing.BarcodeReader().Decode(bmp)?.Text
        End Using
    End Function

    <Fact>
    Public Sub BothQrMakersGiveAPngThatDecodesToTheValue()
        ' Only the round trip is checked: the PNG from GenerateQRCode, given the text and 4, must
        ' decode back to the same text.
        Assert.Equal("OBR 2026-01-0153", DecodeQr(ReportCRPT.GenerateQRCode("OBR 2026-01-0153", 4)))
        Dim zx = ReportCRPT.ZxingQRCode("DV 2026-12-0007")
        Assert.Equal("DV 2026-12-0007", DecodeQr(zx))
        Using bmp As New Bitmap(New MemoryStream(zx))
            ' With no size argument, ZxingQRCode gives a 300-pixel-wide image. The bytes are
            ' opened again here because DecodeQr disposes the bitmap it made.
            Assert.Equal(300, bmp.Width)
        End Using
    End Sub

    <Fact>
    Public Sub RPTDocumentFillsTablesTextsSubreportsAndParameters()
        Dim ds As New DataSet("ObligationSet")
        Dim table As New DataTable("obr")
        Dim sub1 As New DataTable("lines")
        ' Each dictionary feeds one part of the document: dataset-to-table pairs, parameters by
        ' name, text objects by name, and subreport tables by subreport name.
        Dim doc = ReportCRPT.RPTDocument(New ReportDocument,
            New Dictionary(Of DataSet, DataTable) From {{ds, table}},
            New Dictionary(Of String, String) From {{"year", "2026"}},
            New Dictionary(Of String, String) From {{"LGUName", "Alleria"}},
            New Dictionary(Of String, DataTable) From {{"Lines", sub1}})
        ' The table is looked up under its DataSet's name, "ObligationSet", not under its own
        ' name, "obr".
        Assert.Same(table, doc.Database.Tables("ObligationSet").DataSource)
        Assert.Equal("Alleria", CType(doc.ReportDefinition.ReportObjects("LGUName"), TextObject).Text)
        Assert.Same(sub1, doc.Subreports("Lines").DataSource)
        Assert.Equal("2026", doc.ParameterValues("year"))

        ' With a subreport document and its name, the table is handed to the named subreport.
        Dim subdoc As New ReportDocument
        ' The named arguments leave out the table, parameter and text dictionaries, so only the
        ' subreport path runs.
        doc = ReportCRPT.RPTDocument(New ReportDocument, rptsubreports:=New Dictionary(Of String, DataTable) From {{"Lines", sub1}},
                                     subrptname:="Signatories", subrptdoc:=subdoc)
        Assert.Same(sub1, doc.Subreports("Signatories").DataSource)
        ' The dictionary's key is not used as a subreport name once a subreport name is passed.
        Assert.DoesNotContain("Lines", doc.Subreports.Names)
    End Sub

    <Fact>
    Public Sub DesignRDLCSetsTheEmbeddedReportParametersDataAndView()
        Dim viewer As New ReportViewer
        Dim ds As New DataSet("VoucherSet")
        Dim table As New DataTable
        ReportRDLC.DesignRDLC(viewer, "Voucher.rdlc",
                              New Dictionary(Of String, String) From {{"dvnumber", "DV-1"}, {"payee", "ACME"}},
                              New Dictionary(Of DataSet, DataTable) From {{ds, table}}, DisplayMode.Normal, 2, 90)
        With viewer
            ' The resource name is the file name with a "Tests." prefix, which is where the
            ' embedded report lives in this assembly.
            Assert.Equal("Tests.Voucher.rdlc", .LocalReport.ReportEmbeddedResource)
            Assert.Equal("ACME", .LocalReport.Parameters("payee").Values(0))
            Assert.Equal("VoucherSet", .LocalReport.DataSources(0).Name)
            Assert.Same(table, .LocalReport.DataSources(0).Value)
            Assert.Equal(DisplayMode.Normal, .DisplayMode)
            Assert.Equal(ZoomMode.Percent, .ZoomMode)
            Assert.Equal(90, .ZoomPercent)
            ' The last three arguments, 2 and 90, become the print copies and a percent zoom of
            ' 90.
            Assert.Equal(2, .PrinterSettings.Copies)
            ' The viewer is refreshed exactly once after setup.
            Assert.Equal(1, .RefreshCount)
        End With
    End Sub
End Class
