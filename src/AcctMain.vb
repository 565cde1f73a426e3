''' <summary>
''' Borderless main form that fills the primary screen's working area, loads shared tables behind a
''' loader, then gates the session through a modal Login shown over a translucent Opaque layer.
''' After login, and again after logout, a user whose users_AccessLevel is 2 or lower gets an
''' Obligation control docked in ContainerPanel; higher levels get nothing added. Toolbar buttons
''' open the report, augmentation and multi-voucher forms modally, and each reactivates this form
''' when closed. maxOn records which of two window modes is active.
''' </summary>
Public Class AcctMain
    ''' <summary>
    ''' True while the form is in its sizable 1371x681 mode, False while it is borderless over the
    ''' whole working area; only MaximizeBtn_Click flips it.
    ''' </summary>
    Private maxOn As Boolean = False

    Private Sub AcctMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Initialize the form size
        Me.FormBorderStyle = FormBorderStyle.None
        Me.WindowState = FormWindowState.Normal
        ' Setting Bounds rather than using Maximized makes the borderless window cover the working
        ' area, so the taskbar stays visible.
        Me.Bounds = Screen.PrimaryScreen.WorkingArea

        'Open Loader

        LoaderController.OpenLoaderForm("Please wait while the system retrieves the requested data...")

        'Initialize the InitializeTables Class
        InitializeTables.Main()


        'Close Loader
        LoaderController.CloseLoaderForm()

        'Transparent Layer
        Dim oOpaque As New Opaque
        ' The layer matches the form's size and stays up until the modal Login returns, dimming
        ' the form behind the dialog.
        oOpaque.Size = Me.Size
        oOpaque.Show()

        'Open Login
        Login.ShowDialog()

        'Close Opaque
        oOpaque.Dispose()


        ' Only levels of 2 or lower get a default screen; the other branch is empty.
        If users_AccessLevel > 2 Then

        Else
            ' Clearing first keeps repeated loads from stacking Obligation controls.
            ContainerPanel.Controls.Clear()

            Dim oObligation As New Obligation
            oObligation.Dock = DockStyle.Fill
            oObligation.BringToFront()
            ContainerPanel.Controls.Add(oObligation)
        End If

        'Show Logo
        Logo.ImageLocation = My.Settings.Logo

        'Show Login Status
        StatusLabel.Text = "Status: Online"

        'Show Server Name
        Server.Text = "Server: " & My.Settings.Servername

        'Show Version
        VersionLabel.Text = "Version: " & Application.ProductVersion
    End Sub

    Private Sub LogoutBtn_Click(sender As Object, e As EventArgs) Handles LogoutBtn.Click
        ' Session globals are reset so that the access check below uses only what the Login dialog
        ' sets.
        users_ID = 0
        users_AccessLevel = 0
        users_Fullname = vbNullString

        'Transparent Layer
        Dim oOpaque As New Opaque
        oOpaque.Size = Me.Size

        'Remove all screen in container
        ContainerPanel.Controls.Clear()

        ' The panel is emptied before the layer shows, so no previous user's screen remains behind
        ' the Login dialog.
        oOpaque.Show()

        'Re-Open Login
        Login.ShowDialog()

        'Close Opaque
        oOpaque.Dispose()

        If users_AccessLevel > 2 Then

        Else
            ContainerPanel.Controls.Clear()

            Dim oObligation As New Obligation
            oObligation.Dock = DockStyle.Fill
            oObligation.BringToFront()
            ContainerPanel.Controls.Add(oObligation)
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, without FormClosing events or disposal.
    ''' </summary>
    Private Sub ExitBtn_Click(sender As Object, e As EventArgs) Handles ExitBtn.Click
        End 'Terminates a program immediately
    End Sub

    Private Sub MinimizeBtn_Click(sender As Object, e As EventArgs) Handles MinimizeBtn.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub


    Private Sub MaximizeBtn_Click(sender As Object, e As EventArgs) Handles MaximizeBtn.Click
        If maxOn = True Then
            Me.FormBorderStyle = FormBorderStyle.None
            Me.WindowState = FormWindowState.Normal
            Me.Bounds = Screen.PrimaryScreen.WorkingArea
            maxOn = False
        Else
            Me.FormBorderStyle = FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal
            ' StartPosition only matters when a form is first shown, so the already visible form
            ' keeps its location at this size.
            Me.Size = New System.Drawing.Size(1371, 681)
            Me.StartPosition = FormStartPosition.CenterScreen
            maxOn = True
        End If
    End Sub

    Private Sub ReportBtn_Click(sender As Object, e As EventArgs) Handles ReportBtn.Click
        With New ReportBuilder
            .Size = Me.Size
            .WindowState = FormWindowState.Maximized
            .StartPosition = FormStartPosition.CenterScreen

            'Reload augmentation tables
            Dim oMySQLCore As New MySQLCore
            ' The four augmentation tables are reloaded from MySQL on each click, so the report
            ' builder sees rows changed since startup.
            InitializeTables.pbo_augmentation = oMySQLCore.MySQL_Datatable("pbo_augmentation", Nothing)
            InitializeTables.pbo_augmentationid = oMySQLCore.MySQL_Datatable("pbo_augmentationid", Nothing)
            InitializeTables.pbo_augsourcedetail = oMySQLCore.MySQL_Datatable("pbo_augsourcedetail", Nothing)
            InitializeTables.pbo_augtargetdetail = oMySQLCore.MySQL_Datatable("pbo_augtargetdetail", Nothing)

            ' Focus returns to this form once the report dialog closes.
            AddHandler .FormClosed, Sub() Activate() 'Closed Event
            .ShowDialog()
        End With
    End Sub

    Private Sub AugmentBtn_Click(sender As Object, e As EventArgs) Handles AugmentBtn.Click
        With New AugmentationView
            .WindowState = FormWindowState.Normal
            .Bounds = Screen.PrimaryScreen.WorkingArea

            Dim oOpaque As New Opaque
            oOpaque.Size = Me.Size
            ' ShowDialog blocks until this form closes, and this handler then removes the dimming
            ' layer and reactivates the main form.
            AddHandler .FormClosed, Sub() 'Closed Event
                                        oOpaque.Dispose()
                                        Activate()
                                    End Sub
            oOpaque.Show()
            .ShowDialog()
        End With
    End Sub

    Private Sub MultiVoucherBtn_Click(sender As Object, e As EventArgs) Handles MultiVoucherBtn.Click
        With New CreateMultiVouchers
            Dim oOpaque As New Opaque
            oOpaque.Size = Me.Size
            AddHandler .FormClosed, Sub() 'Closed Event
                                        oOpaque.Dispose()
                                        Activate()
                                    End Sub
            oOpaque.Show()
            .ShowDialog()
        End With
    End Sub
End Class
