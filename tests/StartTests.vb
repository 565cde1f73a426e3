''' <summary>
''' The start and sign-in, through AcctMain with its Login and Server as My.Forms gives them,
''' answering their windows from the test.
''' </summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Gives the program's My.Forms default instances, which the tests show and then reset.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Accounting_Finance_Management.My.MyProject.MyForms
        Get
            Return Accounting_Finance_Management.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Gives the program's settings instance, so the tests can read back what the settings window
    ''' saved.
    ''' </summary>
    Private Shared ReadOnly Property Settings As Accounting_Finance_Management.My.MySettings
        Get
            Return Accounting_Finance_Management.My.MySettings.Default
        End Get
    End Property

    Public Sub New()
        ' Each test gets a fresh instance, so every test starts from freshly loaded sample data.
        TestDatabase.LoadSample()
    End Sub

    ''' <summary>
    ''' Clearing the default instances makes the next use of My.Forms build new AcctMain and Login
    ''' forms, so no sign-in state carries from one test to the next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.AcctMain = Nothing
        Forms.Login = Nothing
    End Sub

    ''' <summary>Answers the login with each attempt in turn, and every other window with OK.</summary>
    Private Shared Function SignIn(ParamArray attempts As Action(Of Login)()) As Modals
        ' Any window that is not the login is answered with OK. On a login window, every attempt
        ' runs in the given order against that one form.
        Return New Modals(Sub(f)
                              If TypeOf f IsNot Login Then
                                  f.DialogResult = DialogResult.OK
                              Else
                                  For Each attempt In attempts
                                      attempt(DirectCast(f, Login))
                                  Next
                              End If
                          End Sub)
    End Function

    ''' <summary>
    ''' Each attempt fills both boxes and clicks OK, so one attempt is one submission.
    ''' </summary>
    Private Shared Function Typed(user As String, password As String) As Action(Of Login)
        Return Sub(login)
                   login.UsernameTextBox.Text = user
                   login.PasswordTextBox.Text = password
                   Click(login.OK)
               End Sub
    End Function

    ''' <summary>
    ''' Lets a test pass its attempts straight in when it does not need to inspect the Modals
    ''' afterwards.
    ''' </summary>
    Private Shared Function Started(ParamArray attempts As Action(Of Login)()) As AcctMain
        Return Started(SignIn(attempts))
    End Function

    Private Shared Function Started(answers As Modals) As AcctMain
        ' AcctMain is shown while the answers are in force, so the sign-in it raises is answered.
        ' Disposing them afterwards stops them from catching later windows.
        Using answers
            Forms.AcctMain.Show()
        End Using
        ' The obligation screen finishes its columns on a timer.
        Pump()
        Return Forms.AcctMain
    End Function

    Private Shared Function Overlaid() As Boolean
        ' True only while a visible Opaque form is open. The tests check it after screens close to
        ' show that no overlay is left behind.
        Return Application.OpenForms.OfType(Of Opaque).Any(Function(o) o.Visible)
    End Function

    <Fact>
    Public Sub AWrongPasswordIsRefusedAndAClerkGetsTheObligationScreen()
        ' The first attempt fails and the second succeeds, so exactly one failure message is
        ' expected.
        Dim boxes = SignIn(Typed("clerk", "wrong"), Typed("clerk", "clerk123"))
        Dim main = Started(boxes)
        Assert.Single(boxes.Said, "Login attempt failed.")
        Assert.Equal("Ana B. Cruz", users_Fullname)
        Assert.Single(main.ContainerPanel.Controls.OfType(Of Obligation))
        ' After a clerk signs in, the main window covers the primary screen's working area.
        Assert.Equal(Screen.PrimaryScreen.WorkingArea, main.Bounds)
        Assert.Equal({"Status: Online", "Server: localhost"}, {main.StatusLabel.Text, main.Server.Text})
        Assert.False(Overlaid())
    End Sub

    <Fact>
    Public Sub TheDevKeysSignInOnlyAnExistingDevUser()
        ' The dev keys are Ctrl, Shift and Delete pressed together in a single KeyDown.
        Dim dev = Sub(login As Login) Key(login, Keys.Delete Or Keys.Control Or Keys.Shift)
        ' The first press comes before any dev user exists. The second comes after the user is
        ' inserted but with no password typed. Both fail, which gives the count of 2 below. The
        ' third press has the password typed and succeeds.
        Dim boxes = SignIn(dev, Sub(login)
                                    Exec("INSERT INTO gl_users (username, hashpassword, firstname, middlename, lastname, accesslevel, officeid) VALUES ('devuser', MD5('devuser'), 'Dev', 'D.', 'User', 1, 103)")
                                    ' The program works from tables cached at start, so the cache
                                    ' is rebuilt for the new row to be seen.
                                    InitializeTables.Main()
                                    dev(login)
                                    login.PasswordTextBox.Text = "devuser"
                                    dev(login)
                                End Sub)
        Started(boxes)
        ' The keys sign in only with devuser's own password typed.
        Assert.Equal(2, boxes.Said.Where(Function(m) m = "Login attempt failed.").Count)
        Assert.Equal("Dev D. User", users_Fullname)
    End Sub

    <Fact>
    Public Sub LogoutSignsInAnotherUserAndAChiefGetsAnEmptyContainer()
        Dim main = Started(Typed("clerk", "clerk123"))
        ' Starting at -1 lets a 0 show both that the login handler ran and that logout had already
        ' cleared users_ID before the login window appeared.
        Dim during As Integer = -1
        ' The attempts run in order on the reopened login: record the user ID, open the settings
        ' window (answered with OK by SignIn), then sign in as chief.
        Dim boxes = SignIn(Sub(login) during = users_ID, Sub(login) Click(login.ServerBtn), Typed("chief", "chief123"))
        Using boxes
            ' The answers are active only for the logout click, which is what reopens the login.
            Click(main.LogoutBtn)
        End Using
        Assert.Equal(0, during)
        ' The login shown again still opens the settings window once.
        Assert.Single(boxes.Said, "Setup")
        ' The chief signs in with access level 3 and gets no screen in the container, unlike the
        ' clerk's Obligation screen.
        Assert.Equal(3, users_AccessLevel)
        Assert.Equal("Ben C. Reyes", users_Fullname)
        Assert.Empty(main.ContainerPanel.Controls)
        Assert.False(Overlaid())
    End Sub

    <Fact>
    Public Sub MaximizeTogglesTheWindowAndTheButtonsOpenTheirScreensOverTheOverlay()
        Dim main = Started(Typed("clerk", "clerk123"))
        Click(main.MaximizeBtn)
        ' The first click gives a sizable 1371 by 681 window. The second returns to the borderless
        ' window that fills the working area.
        Assert.Equal((FormBorderStyle.Sizable, New Size(1371, 681)), (main.FormBorderStyle, main.Size))
        Click(main.MaximizeBtn)
        Assert.Equal((FormBorderStyle.None, Screen.PrimaryScreen.WorkingArea), (main.FormBorderStyle, main.Bounds))

        Dim opened As New List(Of String)
        Using New Modals(Sub(f)
                             ' Each window is recorded together with whether the overlay was
                             ' visible when it opened. Closing it lets the next click go ahead.
                             opened.Add(f.GetType().Name & If(Overlaid(), " over the overlay", ""))
                             f.Close()
                         End Sub)
            Click(main.ReportBtn)
            Click(main.AugmentBtn)
            Click(main.MultiVoucherBtn)
        End Using
        ' The report builder opens without the overlay, while the other two open over it.
        Assert.Equal({"ReportBuilder", "AugmentationView over the overlay", "CreateMultiVouchers over the overlay"}, opened)
        Assert.False(Overlaid())
    End Sub

    <Fact>
    Public Sub SettingsShowTheSavedValuesResetClearsThemAndCancelSavesNothing()
        Dim shown As String = Nothing
        Started(New Modals(Sub(f)
                             If TypeOf f Is Login Then
                                 ' The settings window is opened and answered before the clerk
                                 ' signs in from the same login window.
                                 Click(DirectCast(f, Login).ServerBtn)
                                 Typed("clerk", "clerk123")(DirectCast(f, Login))
                             ElseIf TypeOf f Is Server Then
                                 Dim server = DirectCast(f, Server)
                                 shown = String.Join(" ", server.Hostname.Text, server.PortAddress.Text, server.Username.Text, server.DefSchema.Text)
                                 Click(server.ResetBtn)
                                 ' Reset empties the four connection boxes in the window.
                                 Assert.Equal("", server.Hostname.Text & server.PortAddress.Text & server.Username.Text & server.DefSchema.Text)
                                 Click(server.CancelBtn)
                             End If
                         End Sub))
        ' These are the host, port, user and schema that TestDatabase.Point wrote.
        Assert.Equal("localhost 3306 afm_test afm_test", shown)
        ' Cancel after a reset leaves the saved user name as it was.
        Assert.Equal("afm_test", Settings.UsernameDb)
        Assert.False(Overlaid())
    End Sub

    <Fact>
    Public Sub SettingsSavedAfterTheFirstStartAreReadOnTheNextStart()
        ' Saving ends the program, so it is done by the test below in a process of its own.
        Dim own As New Diagnostics.ProcessStartInfo("mono", $"""{Environment.GetCommandLineArgs()(0)}"" ""{GetType(StartTests).Assembly.Location}"" -trait Process=Own -noshadow") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Dim output As String
        Using run = Diagnostics.Process.Start(own)
            output = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
        End Using
        ' The run must not print the "Finished:" text, and its output is shown if it does.
        Assert.False(output.Contains("Finished:"), output)

        ' The values were saved by the other process, so this process's copy is read again from
        ' storage.
        Settings.Reload()
        Assert.Equal({"dbhost", "3307", "ledger_user", "ledger"}, {Settings.Servername, Settings.Portaddress, Settings.UsernameDb, Settings.Databasename})
        Assert.Equal({"Jalleren City Government", "City of Jalleren", "Ledger", "Admin", "ISO 9001"}, {Settings.LGU, Settings.LGUAddress, Settings.AppName, Settings.SysAd, Settings.ISO})
        ' Neither the logo path nor the acronym was typed into the settings window, yet both are
        ' expected among the saved values.
        Assert.Equal({$"{Application.StartupPath}\icons\CITY.png", "CBFMIS"}, {Settings.Logo, Settings.AppAcronym})
    End Sub

    ''' <summary>Run alone, by the test above: the login writes its defaults, the settings window saves.</summary>
    <Fact, Trait("Process", "Own")>
    Public Sub SaveTheSettingsFromTheFirstStart()
        ' With the password emptied, the settings window shows the placeholder password checked
        ' below.
        Settings.PasswordDb = ""
        Using New Modals(Sub(f)
                             ' Select Case True picks the branch by the window's type.
                             Select Case True
                                 Case TypeOf f Is Login
                                     ' By the time the login appears, it has replaced the
                                     ' connection settings that Point set.
                                     Assert.Equal({"localhost", "appuser", "PBFMIS"}, {Settings.Servername, Settings.UsernameDb, Settings.AppAcronym})
                                     Click(DirectCast(f, Login).ServerBtn)
                                 Case TypeOf f Is Server
                                     Dim server = DirectCast(f, Server)
                                     Assert.Equal({"localhost", "appuser", "YOUR_DB_PASSWORD"}, {server.Hostname.Text, server.Username.Text, server.PasswordTxt.Text})
                                     server.Hostname.Text = "dbhost"
                                     server.PortAddress.Text = "3307"
                                     server.Username.Text = "ledger_user"
                                     server.DefSchema.Text = "ledger"
                                     server.LGU.Text = "Jalleren City Government"
                                     server.Address.Text = "City of Jalleren"
                                     server.AppTitle.Text = "Ledger"
                                     server.AppAdmin.Text = "Admin"
                                     server.ISO.Text = "ISO 9001"
                                     Click(server.OKBtn)
                                 Case Else
                                     ' Any other window is answered with its accept button.
                                     Click(DirectCast(f.AcceptButton, Button))
                             End Select
                         End Sub)
            ' Only the login is shown here, without AcctMain, so nothing but the sign-in and
            ' settings path runs in this process.
            Forms.Login.ShowDialog()
        End Using
    End Sub
End Class
