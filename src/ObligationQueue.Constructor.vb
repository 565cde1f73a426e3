' Form that shows one obligation: its constructor keeps the obligation id and copies each field of
' the given details into the form's text controls.
Partial Public Class ObligationQueue
    Inherits System.Windows.Forms.Form

    Private ReadOnly obid As Integer = 0
    Private ReadOnly TransObligationID As New List(Of Integer)
    Private editmode As Boolean = False
    Private dateError As Boolean = False
    ' The voucher grid's amount formatting, kept so that the next add or open can remove it.
    Private voucherCellFormatting As DataGridViewCellFormattingEventHandler

    Public Sub New(obligationid As Integer, details As ObrDetails)
        InitializeComponent()
        ' A ReadOnly field can be set only in a constructor, so this replaces its initial 0 for
        ' the form's lifetime.
        obid = obligationid

        With details
            PayeeText.Text = .Payee
            ParticularsText.Text = .Particulars
            OfficeName.Text = .Office
            OfficeNumber.Text = .OfficeCode
            OBRNumber.Text = .OBR
            TransNumber.Text = .Trans
            ' "N2" gives group separators and two decimals, so 1234.5 shows as 1,234.50 under the
            ' current culture.
            TotalAmountText.Text = .TotalAmount.ToString("N2")
            StatusText.Text = .Status
            DateOfEntryText.Text = .DateOfEntry
            NoteText.Text = .Note
        End With
    End Sub

End Class
