''' <summary>The small "please wait" window shown while a long load runs.</summary>
Module LoaderController
    ''' <summary>
    ''' Shows one borderless, topmost wait message centred on screen. OpenLoaderForm disposes any
    ''' earlier window first, and CloseLoaderForm does nothing when none is open.
    ''' </summary>
    Private loader As Form

    Public Sub OpenLoaderForm(message As String)
        CloseLoaderForm()
        loader = New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.CenterScreen,
            .ShowInTaskbar = False, .TopMost = True, .Size = New Size(460, 90), .BackColor = Color.FromArgb(26, 30, 59)}
        loader.Controls.Add(New Label With {.Text = message, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
            .ForeColor = Color.White, .Font = New Font("Tahoma", 9.75F, FontStyle.Bold)})
        loader.Show()
        ' Refresh paints the label now, before the caller's long load holds the UI thread.
        loader.Refresh()
    End Sub

    Public Sub CloseLoaderForm()
        If loader IsNot Nothing Then loader.Dispose()
        loader = Nothing
    End Sub
End Module
