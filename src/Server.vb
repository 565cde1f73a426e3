''' <summary>
''' Lets the user edit database connection and organisation details. On load it fills the fields
''' from saved My.Settings, or from built-in defaults when no database password is saved. Confirming
''' writes every field back to My.Settings and derives the logo path and acronym from the LGU text.
''' It then ends the whole application so the new values are read on the next start. Load also makes
''' Enter in the password box run the same save path, and it attaches the reset, cancel and exit
''' handlers.
''' </summary>
Public Class Server
    Private Sub OKBtn_Click(sender As Object, e As EventArgs) Handles OKBtn.Click

        Try
            CustomSubs.CustomYesNoPrompt("Settings Change", "Do you want to save your server and application details?")
            ' The prompt's answer is read from YesOption after it returns; only a yes answer saves
            ' anything.
            If YesNoPrompt.YesOption = True Then

                Dim logo As String = Nothing
                Dim appAcr As String = ""

                ' An exact text match picks the logo file and acronym, e.g. "Alleria Provincial
                ' Government" gives ALLERIA.png and PBFMIS; any other text gets templogo.png and
                ' leaves the acronym empty.
                Select Case LGU.Text
                    Case "Jalleren City Government"
                        logo = "CITY.png"
                        appAcr = "CBFMIS"
                    Case "Alleria Provincial Government"
                        logo = "ALLERIA.png"
                        appAcr = "PBFMIS"
                    Case Else
                        logo = "templogo.png"
                End Select

                With My.Settings
                    .Servername = Hostname.Text
                    .Portaddress = PortAddress.Text
                    .UsernameDb = Username.Text
                    .PasswordDb = PasswordTxt.Text
                    .Databasename = DefSchema.Text

                    .LGUAddress = Address.Text
                    .LGU = LGU.Text
                    .ISO = ISO.Text

                    .SysAd = AppAdmin.Text
                    .AppName = AppTitle.Text
                    ' Stored as an absolute path under the startup folder's icons subfolder.
                    .Logo = String.Format("{0}\icons\{1}", Application.StartupPath, logo)
                    .AppAcronym = appAcr

                    .Save()
                    CustomSubs.CustomMsg("Settings Update", "The system will now close to update the settings.", "Close Now")

                End With

                CustomSubs.ClearFields(ServerPanel, 0)
                ' End stops the process at once, so nothing after it runs and the saved settings
                ' are only picked up on the next launch.
                Me.Dispose()
                End
            End If

        Catch ex As Exception
            ' Any exception in the save path lands here; the message points at the schema whatever
            ' the cause, and the form stays open.
            CustomSubs.CustomMsg("Settings Incorrect", Err.Description & vbNewLine & "Please enter the correct database schema.", "Close Now")
            Err.Clear()
        End Try

    End Sub

    Private Sub ResetBtn_Click(sender As Object, e As EventArgs)
        CustomSubs.ClearFields(ServerSettingsPanel, 0)
        CustomSubs.ClearFields(ApplicationSettings, 0)
        Hostname.Focus()
    End Sub

    ' Closed, not only disposed, so that the login's FormClosed handler lifts its overlay.
    Private Sub ExitButton_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Server_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' An empty saved password is treated as no saved connection, so all five connection fields
        ' take defaults instead of stored values.
        If My.Settings.PasswordDb = "" Then
            Hostname.Text = "LOCALHOST"
            PortAddress.Text = "3306"
            Username.Text = "ICTCORE"
            PasswordTxt.Text = "YOUR_DB_PASSWORD"
            DefSchema.Text = "centraldb"
        Else
            Hostname.Text = My.Settings.Servername
            PortAddress.Text = My.Settings.Portaddress
            Username.Text = My.Settings.UsernameDb
            PasswordTxt.Text = My.Settings.PasswordDb
            DefSchema.Text = My.Settings.Databasename
        End If


        LGU.Text = My.Settings.LGU
        AppTitle.Text = My.Settings.AppName
        AppAdmin.Text = My.Settings.SysAd
        ISO.Text = My.Settings.ISO
        Address.Text = My.Settings.LGUAddress


        ' Both arguments are passed as Nothing because OKBtn_Click never reads them.
        AddHandler PasswordTxt.KeyDown, Sub(ss, ee)
                                            If ee.KeyCode = Keys.Enter Then
                                                OKBtn_Click(Nothing, Nothing)
                                            End If
                                        End Sub

        ' These buttons are wired here rather than with Handles, so their clicks do nothing until
        ' Load has run.
        AddHandler ResetBtn.Click, AddressOf ResetBtn_Click
        AddHandler CancelBtn.Click, AddressOf CancelBtn_Click
        AddHandler ExitButton.Click, AddressOf ExitButton_Click
    End Sub
End Class
