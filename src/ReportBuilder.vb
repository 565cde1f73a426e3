' Designer-side part of a report form that releases its component container on disposal and holds
' four parallel sets of grid, label and panel controls, plus date, filter and id fields.
Imports System.Diagnostics.CodeAnalysis
Imports Bunifu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ReportBuilder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True and some were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private headerlabel As String = ""

    ''' <summary>
    ''' Each grid gets a distinct Name at construction, and ReadOnly keeps the same control in each
    ''' field for the form's lifetime.
    ''' </summary>
    Private ReadOnly psgrid = New DataGridView With {.Name = "psdg"}
    Private ReadOnly mooegrid = New DataGridView With {.Name = "mooedg"}
    Private ReadOnly cogrid = New DataGridView With {.Name = "codg"}
    Private ReadOnly fegrid = New DataGridView With {.Name = "fedg"}

    Private ReadOnly psbottomlabel = New Label
    Private ReadOnly mooebottomlabel = New Label
    Private ReadOnly cobottomlabel = New Label
    Private ReadOnly febottomlabel = New Label

    Private ReadOnly psbottompanel = New Panel
    Private ReadOnly mooebottompanel = New Panel
    Private ReadOnly cobottompanel = New Panel
    Private ReadOnly febottompanel = New Panel

    Private ReadOnly pspanel = New Panel
    Private ReadOnly mooepanel = New Panel
    Private ReadOnly copanel = New Panel
    Private ReadOnly fepanel = New Panel

    Private ReadOnly pslabel = New Label
    Private ReadOnly mooelabel = New Label
    Private ReadOnly colabel = New Label
    Private ReadOnly felabel = New Label

    Private acronym As String = ""
    ''' <summary>
    ''' Both dates hold DateTime's default value until assigned.
    ''' </summary>
    Private datefromparam As DateTime
    Private datetoparam As DateTime

    Private filtertype As String = ""

    Dim sortedOfficeID = 0
    ''' <summary>
    ''' Derived forms see these fields; accounttypeid starts at 1 and columnslist starts empty.
    ''' </summary>
    Protected accounttypeid As Integer = 1
    Protected columnslist As New List(Of String)

End Class
