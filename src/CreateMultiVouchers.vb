' Declares the panels, labels, text boxes, masked date box, dropdown, grid and buttons of a
' Windows Forms form, plus a list of ids and a date flag that the form's members share.
Imports MySql.Data.MySqlClient
Imports Bunifu

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CreateMultiVouchers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is Friend, so other code in the same assembly can reach it directly, and
    ''' WithEvents, so assigning a new instance to the field moves any Handles clauses to that
    ''' instance.
    ''' </summary>
    Friend WithEvents Panel30 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents Panel31 As Panel
    Friend WithEvents DVNumber As TextBox
    Friend WithEvents Panel32 As Panel
    Friend WithEvents DVDateLabel As Label
    Friend WithEvents Panel33 As Panel
    Friend WithEvents DVDate As MaskedTextBox
    Friend WithEvents Panel46 As Panel
    Friend WithEvents ReloadLinkVoucher As Label
    Friend WithEvents Panel47 As Panel
    Friend WithEvents LinkDropDown As Bunifu.Framework.UI.BunifuDropdown
    Friend WithEvents Panel36 As Panel
    Friend WithEvents Label19 As Label
    Friend WithEvents Panel37 As Panel
    Friend WithEvents VoucherStatus As TextBox
    Friend WithEvents Panel34 As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents Panel35 As Panel
    Friend WithEvents TransactVoucherDG As DataGridView
    Friend WithEvents Panel43 As Panel
    Friend WithEvents Panel40 As Panel
    Friend WithEvents Label21 As Label
    Friend WithEvents Panel41 As Panel
    Friend WithEvents TotalVoucherAmount As TextBox
    Friend WithEvents Panel44 As Panel
    Friend WithEvents StatusLabel As Label
    Friend WithEvents SaveBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents UpdateBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents Button1 As Button

    ''' <summary>
    ''' The ids of the tagged OBRs, filled by the load. ReadOnly fixes only the reference; elements
    ''' can still be added or removed at any time.
    ''' </summary>
    Private ReadOnly obrids As New List(Of String)
    ''' <summary>
    ''' Dim at class level makes this Private, and it starts False until code sets it.
    ''' </summary>
    Dim dateError As Boolean
End Class
