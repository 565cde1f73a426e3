''' <summary>
''' The dark, see-through overlay laid over a window while a dialog or message is up: borderless,
''' out of the taskbar, and placed over the active window unless the caller sets its position.
''' </summary>
Public Class Opaque
    Inherits Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        BackColor = Color.Black
        Opacity = 0.5
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        Dim covered = Form.ActiveForm
        If StartPosition = FormStartPosition.Manual AndAlso covered IsNot Nothing AndAlso covered IsNot Me Then Location = covered.Location
        MyBase.OnLoad(e)
    End Sub
End Class
