Imports Microsoft.Reporting.WinForms
Module ReportRDLC
    Public Sub DesignRDLC(rdlc As ReportViewer,
                          rptName As String,
                          Optional parameters As Dictionary(Of String, String) = Nothing,
                          Optional DatasetDatatable As Dictionary(Of DataSet, DataTable) = Nothing,
                          Optional displayMode As DisplayMode = DisplayMode.PrintLayout,
                          Optional pages As Integer = 1,
                          Optional zoom As Integer = 110)



        With rdlc.LocalReport
            ' The embedded resource name is the calling assembly's name with spaces turned into
            ' underscores, then a dot, then rptName. For example, "My App" and "Sales.rdlc" give
            ' "My_App.Sales.rdlc". The report must therefore be embedded in the assembly that
            ' calls this method.
            Dim assemblyName = Replace(Reflection.Assembly.GetCallingAssembly().GetName().Name.ToString(), " ", "_")
            .ReportEmbeddedResource = assemblyName & "." & rptName

            If parameters IsNot Nothing Then
                For i As Integer = 0 To parameters.Count - 1
                    Dim params As New ReportParameter(parameters.Keys.ElementAt(i), parameters.Values.ElementAt(i))
                    .SetParameters(params)
                Next
            End If

            If DatasetDatatable IsNot Nothing Then
                For Each dt In DatasetDatatable
                    Dim ds = dt.Key
                    Dim table = dt.Value
                    ' Each data source is named after the key's DataSetName, which has to match a
                    ' dataset name inside the RDLC. The sources are added to any the report
                    ' already holds.
                    .DataSources.Add(New ReportDataSource(ds.DataSetName, table))
                Next
            End If
        End With


        With rdlc
            .SetDisplayMode(displayMode)
            .ZoomMode = ZoomMode.Percent
            .ZoomPercent = zoom
            ' The pages argument sets the number of printer copies.
            .PrinterSettings.Copies = pages
            ' Refreshing comes last, so the report renders with all the settings above.
            .RefreshReport()
        End With
    End Sub
End Module
