Imports System.Drawing.Imaging
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports QRCoder
Module ReportCRPT

    ''' <summary>
    ''' Fills a Crystal report in four steps: bind tables, set text objects, bind subreports, set
    ''' parameters. It returns the same document it was given. Any dictionary left as Nothing skips
    ''' its step.
    ''' </summary>
    Public Function RPTDocument(rptdoc As ReportDocument,
                                Optional DatasetDatatable As Dictionary(Of DataSet, DataTable) = Nothing,
                                Optional rptparameters As Dictionary(Of String, String) = Nothing,
                                Optional rptobjects As Dictionary(Of String, String) = Nothing,
                                Optional rptsubreports As Dictionary(Of String, DataTable) = Nothing,
                                Optional subrptname As String = Nothing,
                                Optional subrptdoc As ReportDocument = Nothing) As ReportDocument

        If DatasetDatatable IsNot Nothing Then
            For Each ds In DatasetDatatable
                Dim dataset = ds.Key
                Dim datatable = ds.Value
                ' Pairs with a Nothing key or value are skipped. The report table is looked up by
                ' the DataSet's DataSetName, not by the DataTable's name.
                If dataset IsNot Nothing AndAlso datatable IsNot Nothing Then
                    rptdoc.Database.Tables(dataset.DataSetName).SetDataSource(datatable)
                End If
            Next
        End If

        If rptobjects IsNot Nothing Then
            For i As Integer = 0 To rptobjects.Count - 1
                Dim key = rptobjects.Keys.ElementAt(i)
                Dim value = rptobjects.Values.ElementAt(i)
                ' Each key must name a report object that is a TextObject, because the lookup
                ' result is assigned to a TextObject variable.
                Dim text As TextObject = rptdoc.ReportDefinition.ReportObjects(key)
                text.Text = value
            Next
        End If

        If rptsubreports IsNot Nothing Then
            For Each srpt In rptsubreports
                ' When subrptdoc is supplied, each table goes to the subreport named by subrptname
                ' instead of the one named by its dictionary key.
                If subrptdoc IsNot Nothing Then
                    rptdoc.Subreports(subrptname).SetDataSource(srpt.Value)
                Else
                    rptdoc.Subreports(srpt.Key).SetDataSource(srpt.Value)
                End If
            Next
        End If

        If rptparameters IsNot Nothing Then
            ' Keys and values are read by the same index, so each parameter gets its own value, in
            ' the dictionary's enumeration order.
            For i As Integer = 0 To rptparameters.Count - 1
                rptdoc.SetParameterValue(rptparameters.Keys.ElementAt(i), rptparameters.Values.ElementAt(i))
            Next
        End If
        Return rptdoc
    End Function


    ''' <summary>
    ''' QRSizeInPixel is the pixel width of each QR module, and error correction is level Q. The
    ''' bitmap is converted to PNG bytes before the objects are disposed, so the returned array
    ''' stays valid.
    ''' </summary>
    Public Function GenerateQRCode(ByVal QRCodeValue As Object, Optional ByVal QRSizeInPixel As Integer = 2) As Byte()
        Dim qrGenerator = New QRCodeGenerator()
        Dim qrData As QRCodeData = qrGenerator.CreateQrCode(QRCodeValue, QRCodeGenerator.ECCLevel.Q)
        Dim qrCodeObject = New QRCode(qrData)
        Dim QRCodeImageAsBitmap = qrCodeObject.GetGraphic(QRSizeInPixel)

        ' To Utilize WhenSavingDirecttoDB As Byte() 
        Dim QRCodeImageAsByteArray = ImageToByteArray(QRCodeImageAsBitmap)
        QRCodeImageAsBitmap.Dispose()
        qrCodeObject.Dispose()
        qrData.Dispose()
        qrGenerator.Dispose()
        Return QRCodeImageAsByteArray
    End Function
    ''' <summary>
    ''' Uses ZXing instead of QRCoder to draw a fixed 300 by 300 QR code, and returns it as PNG
    ''' bytes.
    ''' </summary>
    Public Function ZxingQRCode(ByVal qrcode) As Byte()

        Using ms As New MemoryStream
            Dim barcode As ZXing.BarcodeWriter = New ZXing.BarcodeWriter()
            barcode.Format = ZXing.BarcodeFormat.QR_CODE
            barcode.Options = New ZXing.Common.EncodingOptions() With
            {
                .Width = 300, .Height = 300
            }

            Using bmp As Bitmap = barcode.Write(qrcode)
                bmp.Save(ms, ImageFormat.Png)
            End Using
            Return ms.ToArray
        End Using
    End Function

    ''' <summary>
    ''' Encodes the bitmap as PNG and returns the stream's contents as a new array.
    ''' </summary>
    Private Function ImageToByteArray(ByVal Image As Bitmap) As Byte()
        Dim Arr As Byte()
        Dim MS As New MemoryStream()
        Image.Save(MS, ImageFormat.Png)
        Arr = MS.ToArray
        Return Arr
    End Function

End Module
