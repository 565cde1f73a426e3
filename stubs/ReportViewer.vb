' STAND-IN: a plain replacement for Microsoft.Reporting.WinForms (the RDLC ReportViewer), which no
' package registry serves for WinForms. It keeps what the code hands it so that it can be read
' back, and renders nothing. Only the members that ReportRDLC.vb calls are here.
Imports System.Drawing.Printing

Namespace Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Enum ZoomMode
        FullPage
        PageWidth
        Percent
    End Enum

    Public Class ReportParameter
        Public Sub New(name As String, value As String)
            Me.Name = name
            Values.Add(value)
        End Sub

        Public Property Name As String
        Public ReadOnly Property Values As New List(Of String)
    End Class

    Public Class ReportDataSource
        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        ''' <summary>The parameters handed in, by name; a later value replaces an earlier one.</summary>
        Public ReadOnly Property Parameters As New Dictionary(Of String, ReportParameter)

        Public Sub SetParameters(parameter As ReportParameter)
            Parameters(parameter.Name) = parameter
        End Sub
    End Class

    Public Class ReportViewer
        Inherits Control

        Public ReadOnly Property LocalReport As New LocalReport
        Public ReadOnly Property DisplayMode As DisplayMode
        Public Property ZoomMode As ZoomMode
        Public Property ZoomPercent As Integer = 100
        Public ReadOnly Property PrinterSettings As New PrinterSettings
        ''' <summary>How many times RefreshReport was asked for.</summary>
        Public ReadOnly Property RefreshCount As Integer

        Public Sub SetDisplayMode(mode As DisplayMode)
            _DisplayMode = mode
        End Sub

        Public Sub RefreshReport()
            _RefreshCount += 1
        End Sub
    End Class

End Namespace
