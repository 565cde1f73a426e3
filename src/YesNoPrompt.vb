''' <summary>
''' A modal message with a Yes button and, when it has a caption, a No button. YesOption tells
''' whether the last one was answered Yes.
''' </summary>
Public Class YesNoPrompt
    Inherits Form

    ''' <summary>
    ''' Shared, so it holds the answer of whichever prompt was answered last, across all instances.
    ''' The constructor resets it to False, so a prompt that closes without a click leaves No.
    ''' </summary>
    Public Shared Property YesOption As Boolean

    Public Sub New(title As String, message As String, yesText As String, noText As String)
        Text = title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ControlBox = False
        ShowInTaskbar = False
        ClientSize = New Size(420, 170)
        Font = New Font("Tahoma", 9.75F)
        Dim heading As New Label With {.Text = title, .Dock = DockStyle.Top, .Height = 36, .TextAlign = ContentAlignment.MiddleLeft,
            .BackColor = Color.FromArgb(26, 30, 59), .ForeColor = Color.White, .Font = New Font("Tahoma", 10.75F, FontStyle.Bold)}
        Dim body As New Label With {.Text = message, .Location = New Point(16, 48), .Size = New Size(388, 70)}
        ' The right margin is 16 pixels. Alone, Yes sits at x 294 (420 - 126). With a No button,
        ' Yes moves left to x 178 (420 - 242) and No takes x 294.
        Dim yes As New Button With {.Text = yesText, .Size = New Size(110, 32), .Location = New Point(ClientSize.Width - If(noText Is Nothing, 126, 242), 126)}
        AddHandler yes.Click, Sub() Answer(True)
        Controls.AddRange({body, heading, yes})
        AcceptButton = yes
        If noText IsNot Nothing Then
            Dim no As New Button With {.Text = noText, .Size = New Size(110, 32), .Location = New Point(ClientSize.Width - 126, 126)}
            AddHandler no.Click, Sub() Answer(False)
            Controls.Add(no)
            CancelButton = no
        End If
        YesOption = False
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog and hands Yes or No back to the
    ''' caller.
    ''' </summary>
    Private Sub Answer(choice As Boolean)
        YesOption = choice
        DialogResult = If(choice, DialogResult.Yes, DialogResult.No)
    End Sub
End Class
