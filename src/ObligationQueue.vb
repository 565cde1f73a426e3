' Declares the controls of a Windows Forms window for working with a voucher (note, payee, date,
' amounts, a link dropdown, and save, update, reload, return and cancellation buttons). Each
' control is a Friend WithEvents field, so any Handles clause in the class can attach to it. Two
' private fields hold an integer id and a save flag.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ObligationQueue
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel38 As Panel
    Friend WithEvents Label20 As Label
    Friend WithEvents Panel39 As Panel
    Friend WithEvents VoucherNote As TextBox
    ''' <summary>
    ''' WithEvents lets a Handles SaveBtn.Click method run whenever this third-party image button is
    ''' clicked.
    ''' </summary>
    Friend WithEvents SaveBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents Panel40 As Panel
    Friend WithEvents Label21 As Label
    Friend WithEvents Panel41 As Panel
    Friend WithEvents TotalVoucherAmount As TextBox
    Friend WithEvents Panel43 As Panel
    Friend WithEvents Panel44 As Panel
    Friend WithEvents UpdateBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents PPAsLabel As Label
    Friend WithEvents PPAsCode As Label
    Friend WithEvents Panel22 As Panel
    Friend WithEvents Label22 As Label
    Friend WithEvents Panel45 As Panel
    Friend WithEvents VoucherPayee As TextBox
    Friend WithEvents Panel47 As Panel
    Friend WithEvents Panel46 As Panel
    Friend WithEvents ReloadLinkVoucher As Label
    Friend WithEvents LinkDropDown As Bunifu.Framework.UI.BunifuDropdown
    ''' <summary>
    ''' A MaskedTextBox includes the mask's literal characters in Text by default, so reading the
    ''' date from Text gets those characters too.
    ''' </summary>
    Friend WithEvents DVDate As MaskedTextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Panel48 As Panel
    ''' <summary>
    ''' The user can't edit a Label, so this total is display-only, unlike TotalVoucherAmount.
    ''' </summary>
    Friend WithEvents TotalDVAmt As Label
    Friend WithEvents Panel49 As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents StatusLabel As Label
    Friend WithEvents ReloadBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents Panel50 As Panel
    Friend WithEvents ReturnBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents ButtonLabel As Label
    Friend WithEvents Panel51 As Panel
    Friend WithEvents ButtonsLabelVouchers As Label
    Friend WithEvents forCancellationBtn As Bunifu.Framework.UI.BunifuImageButton

    ''' <summary>
    ''' A class-level Dim is Private, and it starts at 0 until it is assigned.
    ''' </summary>
    Dim voucherid As Integer
    ''' <summary>
    ''' It starts as False until something sets it.
    ''' </summary>
    Dim AllowSaveChanges As Boolean

End Class
