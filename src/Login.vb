''' <summary>
''' Signs a user in by hashing the typed password and matching it, with the username, against the
''' in-memory users table. On a match it copies the row's id, access level, full name and office
''' into shared user fields and closes the form. A failed match shows a message over a dimming
''' overlay sized to the main window. Load picks a logo file, seeds connection and branding settings
''' when none are stored, and shows the logo here and on the main window.
''' </summary>
Public Class Login

    Private Sub OK_Click(sender As System.Object, e As System.EventArgs) Handles OK.Click
        ' FirstOrDefault returns Nothing when no row has both the username and the same hash, so a
        ' wrong password and an unknown name fail alike.
        Dim userRow = InitializeTables.gl_users.AsEnumerable().
            Where(Function(user) user("username") = UsernameTextBox.Text AndAlso
                  user("hashpassword") = MD5Encryption.MD5Password(PasswordTextBox.Text)).
            FirstOrDefault()
        If userRow IsNot Nothing Then
            users_ID = userRow("id")
            users_AccessLevel = userRow("accesslevel")
            ' The three name parts are joined with single spaces, so an empty middle name leaves
            ' two spaces between first and last.
            users_Fullname = $"{userRow("firstname")} {userRow("middlename")} {userRow("lastname")}"
            users_OfficeID = userRow("officeid")
            Me.Close()
        Else
            ' The overlay is shown before MsgBox and disposed after it returns, so it covers the
            ' main window only while the message is open.
            Dim overlay As New Opaque
            overlay.Size = AcctMain.Size
            overlay.Show()
            MsgBox("Login attempt failed.", MsgBoxStyle.OkOnly, "Account Required")
            overlay.Dispose()
        End If
    End Sub

    Private Sub Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Cancel.Click
        ' The main window is disposed before the exit, rather than only this dialog being closed.
        AcctMain.Dispose()
        Application.Exit()
    End Sub

    Private Sub ExitBtn_Click(sender As Object, e As EventArgs) Handles ExitBtn.Click
        End
    End Sub

    Private Sub Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The file chosen here is used only when defaults are seeded below; otherwise the stored
        ' Logo path is shown as it is.
        Dim logo As String = Nothing
        Select Case My.Settings.Logo
            Case "Jalleren City Government"
                logo = "CITY.png"
            Case "Alleria Provincial Government"
                logo = "ALLERIA.png"
            Case Else
                logo = "templogo.png"
        End Select
        If My.Settings.PasswordDb = "" Then
            With My.Settings
                .Servername = "localhost"
                .UsernameDb = "appuser"
                .PasswordDb = "YOUR_DB_PASSWORD"
                .Portaddress = 3306
                .Databasename = "centraldb"
                .LGU = "Alleria Provincial Government"
                .LGUAddress = "Province of Alleria"
                .AppName = "Provincial Budget && Financial Management Information System (PBFMIS)"
                .AppAcronym = "PBFMIS"
                .ISO = "ISO 9001:2015 Certified"
                ' The Select above ran on the old Logo value, so this path gets the fallback image
                ' unless Logo already held one of the two matched names.
                .Logo = $"{Application.StartupPath}\img logo\{logo}"
                .Save()
            End With
        End If
        LogoPictureBox.ImageLocation = My.Settings.Logo
        AcctMain.Logo.ImageLocation = My.Settings.Logo
    End Sub

    ' The buttons are wired by Handles, not in Login_Load: Mono raises Load at each ShowDialog.
    Private Sub ServerBtn_Click(sender As Object, e As EventArgs) Handles ServerBtn.Click
        Dim opac As New Opaque
        opac.Size = AcctMain.Size
        Dim server As New Server
        ' ShowDialog blocks until the server form closes, so the overlay is disposed and both
        ' windows reactivated only then.
        AddHandler server.FormClosed, Sub()
                                          opac.Dispose()
                                          AcctMain.Activate()
                                          Me.Activate()
                                      End Sub
        opac.Show()
        server.ShowDialog()
    End Sub

    Private Sub Login_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+Shift+Delete runs the same sign-in as OK but with a fixed username, so only the
        ' password box is read.
        If e.KeyCode = Keys.Delete AndAlso e.Control AndAlso e.Shift Then
            Dim userRow = InitializeTables.gl_users.AsEnumerable().
                        Where(Function(user) user("username") = "devuser" AndAlso
                              user("hashpassword") = MD5Encryption.MD5Password(PasswordTextBox.Text)).
                        FirstOrDefault()
            If userRow IsNot Nothing Then
                users_ID = userRow("id")
                users_AccessLevel = userRow("accesslevel")
                users_Fullname = $"{userRow("firstname")} {userRow("middlename")} {userRow("lastname")}"
                users_OfficeID = userRow("officeid")
                Me.Close()
            Else
                Dim overlay As New Opaque
                overlay.Size = AcctMain.Size
                overlay.Show()
                MsgBox("Login attempt failed.", MsgBoxStyle.OkOnly, "Account Required")
                overlay.Dispose()
            End If
        End If
    End Sub
End Class
