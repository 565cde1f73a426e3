' STAND-IN: a plain replacement for CrystalDecisions.CrystalReports.Engine (the Crystal Reports
' runtime), which no package registry serves. A ReportDocument here keeps the tables, text
' objects, subreports and parameters that the code hands it, by name, so that they can be read
' back; it renders nothing. Only the members that ReportCRPT.RPTDocument calls are here.
Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>A name-keyed set whose entries are made on first use.</summary>
    Public Class NamedItems(Of T As New)
        Private ReadOnly items As New Dictionary(Of String, T)

        Default Public ReadOnly Property Item(name As String) As T
            Get
                If Not items.ContainsKey(name) Then items(name) = New T
                Return items(name)
            End Get
        End Property

        Public ReadOnly Property Names As IEnumerable(Of String)
            Get
                Return items.Keys
            End Get
        End Property
    End Class

    Public Class Table
        Public ReadOnly Property DataSource As Object

        Public Sub SetDataSource(source As Object)
            _DataSource = source
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New NamedItems(Of Table)
    End Class

    Public Class ReportObject
    End Class

    Public Class TextObject
        Inherits ReportObject
        Public Property Text As String
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property ReportObjects As New NamedItems(Of TextObject)
    End Class

    Public Class ReportDocument
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property Subreports As New NamedItems(Of ReportDocument)
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property ParameterValues As New Dictionary(Of String, Object)

        Public Sub SetDataSource(source As Object)
            _DataSource = source
        End Sub

        Public Sub SetParameterValue(name As String, value As Object)
            ParameterValues(name) = value
        End Sub
    End Class

End Namespace
