<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Server
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Server))
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Hostname = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DefSchema = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Username = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PasswordTxt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ServerPanel = New System.Windows.Forms.Panel()
        Me.ApplicationSettings = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.ISO = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Address = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.AppAdmin = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.AppTitle = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LGU = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ServerSettingsPanel = New System.Windows.Forms.Panel()
        Me.PortAddress = New System.Windows.Forms.TextBox()
        Me.TitlePanel = New System.Windows.Forms.Panel()
        Me.BunifuImageButton1 = New Bunifu.Framework.UI.BunifuImageButton()
        Me.Title = New System.Windows.Forms.Label()
        Me.BunifuDragControl4 = New Bunifu.Framework.UI.BunifuDragControl(Me.components)
        Me.BunifuDragControl1 = New Bunifu.Framework.UI.BunifuDragControl(Me.components)
        Me.OKBtn = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.ResetBtn = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.CancelBtn = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.ExitButton = New Bunifu.Framework.UI.BunifuImageButton()
        Me.Panel11.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ServerPanel.SuspendLayout()
        Me.ApplicationSettings.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ServerSettingsPanel.SuspendLayout()
        Me.TitlePanel.SuspendLayout()
        CType(Me.BunifuImageButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label17)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(687, 37)
        Me.Panel11.TabIndex = 32
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Consolas", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(685, 35)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "SERVER DETAILS"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel10.Location = New System.Drawing.Point(331, 64)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(121, 1)
        Me.Panel10.TabIndex = 31
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel9.Location = New System.Drawing.Point(101, 64)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(189, 1)
        Me.Panel9.TabIndex = 30
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel5.Location = New System.Drawing.Point(101, 170)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(351, 1)
        Me.Panel5.TabIndex = 28
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel3.Location = New System.Drawing.Point(101, 135)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(351, 1)
        Me.Panel3.TabIndex = 28
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel2.Location = New System.Drawing.Point(101, 100)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(351, 1)
        Me.Panel2.TabIndex = 27
        '
        'Hostname
        '
        Me.Hostname.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Hostname.Location = New System.Drawing.Point(101, 45)
        Me.Hostname.Name = "Hostname"
        Me.Hostname.Size = New System.Drawing.Size(189, 13)
        Me.Hostname.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Hostname"
        '
        'DefSchema
        '
        Me.DefSchema.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DefSchema.Location = New System.Drawing.Point(101, 151)
        Me.DefSchema.Name = "DefSchema"
        Me.DefSchema.Size = New System.Drawing.Size(351, 13)
        Me.DefSchema.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Username"
        '
        'Username
        '
        Me.Username.BackColor = System.Drawing.Color.White
        Me.Username.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Username.Location = New System.Drawing.Point(101, 81)
        Me.Username.Name = "Username"
        Me.Username.ReadOnly = True
        Me.Username.Size = New System.Drawing.Size(351, 13)
        Me.Username.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(299, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Port"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(459, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(209, 33)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "The database schema to use in the application. (Important)"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(459, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(209, 33)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "The user's password."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Password"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(459, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 33)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Name of the user to connect with."
        '
        'PasswordTxt
        '
        Me.PasswordTxt.BackColor = System.Drawing.Color.White
        Me.PasswordTxt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PasswordTxt.Location = New System.Drawing.Point(101, 116)
        Me.PasswordTxt.Name = "PasswordTxt"
        Me.PasswordTxt.ReadOnly = True
        Me.PasswordTxt.Size = New System.Drawing.Size(351, 13)
        Me.PasswordTxt.TabIndex = 7
        Me.PasswordTxt.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(459, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(209, 33)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Name or IP address of the server host, and TCP/IP port."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Default Schema"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ServerPanel)
        Me.Panel1.Controls.Add(Me.TitlePanel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(689, 504)
        Me.Panel1.TabIndex = 3
        '
        'ServerPanel
        '
        Me.ServerPanel.BackColor = System.Drawing.Color.White
        Me.ServerPanel.Controls.Add(Me.ApplicationSettings)
        Me.ServerPanel.Controls.Add(Me.ServerSettingsPanel)
        Me.ServerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServerPanel.Location = New System.Drawing.Point(0, 37)
        Me.ServerPanel.Name = "ServerPanel"
        Me.ServerPanel.Size = New System.Drawing.Size(687, 465)
        Me.ServerPanel.TabIndex = 1
        '
        'ApplicationSettings
        '
        Me.ApplicationSettings.Controls.Add(Me.CancelBtn)
        Me.ApplicationSettings.Controls.Add(Me.ResetBtn)
        Me.ApplicationSettings.Controls.Add(Me.OKBtn)
        Me.ApplicationSettings.Controls.Add(Me.Panel13)
        Me.ApplicationSettings.Controls.Add(Me.ISO)
        Me.ApplicationSettings.Controls.Add(Me.Label20)
        Me.ApplicationSettings.Controls.Add(Me.Label21)
        Me.ApplicationSettings.Controls.Add(Me.Panel12)
        Me.ApplicationSettings.Controls.Add(Me.Address)
        Me.ApplicationSettings.Controls.Add(Me.Label18)
        Me.ApplicationSettings.Controls.Add(Me.Label19)
        Me.ApplicationSettings.Controls.Add(Me.Panel8)
        Me.ApplicationSettings.Controls.Add(Me.Panel7)
        Me.ApplicationSettings.Controls.Add(Me.Panel6)
        Me.ApplicationSettings.Controls.Add(Me.AppAdmin)
        Me.ApplicationSettings.Controls.Add(Me.Label15)
        Me.ApplicationSettings.Controls.Add(Me.Label16)
        Me.ApplicationSettings.Controls.Add(Me.AppTitle)
        Me.ApplicationSettings.Controls.Add(Me.Label13)
        Me.ApplicationSettings.Controls.Add(Me.Label14)
        Me.ApplicationSettings.Controls.Add(Me.Label12)
        Me.ApplicationSettings.Controls.Add(Me.Panel4)
        Me.ApplicationSettings.Controls.Add(Me.LGU)
        Me.ApplicationSettings.Controls.Add(Me.Label11)
        Me.ApplicationSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplicationSettings.Location = New System.Drawing.Point(0, 194)
        Me.ApplicationSettings.Name = "ApplicationSettings"
        Me.ApplicationSettings.Size = New System.Drawing.Size(687, 271)
        Me.ApplicationSettings.TabIndex = 1
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel13.Location = New System.Drawing.Point(101, 204)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(351, 1)
        Me.Panel13.TabIndex = 37
        '
        'ISO
        '
        Me.ISO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ISO.Location = New System.Drawing.Point(101, 185)
        Me.ISO.Name = "ISO"
        Me.ISO.Size = New System.Drawing.Size(351, 13)
        Me.ISO.TabIndex = 35
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(459, 188)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(214, 33)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "LGU ISO number."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(70, 185)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "ISO"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel12.Location = New System.Drawing.Point(101, 169)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(351, 1)
        Me.Panel12.TabIndex = 33
        '
        'Address
        '
        Me.Address.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Address.Location = New System.Drawing.Point(101, 150)
        Me.Address.Name = "Address"
        Me.Address.Size = New System.Drawing.Size(351, 13)
        Me.Address.TabIndex = 31
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(459, 153)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(214, 33)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "LGU address."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(56, 150)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Adress"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel8.Location = New System.Drawing.Point(101, 63)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(351, 1)
        Me.Panel8.TabIndex = 29
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel7.Location = New System.Drawing.Point(101, 134)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(351, 1)
        Me.Panel7.TabIndex = 28
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel6.Location = New System.Drawing.Point(101, 99)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(351, 1)
        Me.Panel6.TabIndex = 28
        '
        'AppAdmin
        '
        Me.AppAdmin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AppAdmin.Location = New System.Drawing.Point(101, 115)
        Me.AppAdmin.Name = "AppAdmin"
        Me.AppAdmin.Size = New System.Drawing.Size(351, 13)
        Me.AppAdmin.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(459, 118)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(214, 33)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "The application's admin name."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(39, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Sys Admin"
        '
        'AppTitle
        '
        Me.AppTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AppTitle.Location = New System.Drawing.Point(101, 80)
        Me.AppTitle.Name = "AppTitle"
        Me.AppTitle.Size = New System.Drawing.Size(351, 13)
        Me.AppTitle.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(459, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(214, 33)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "The application title assigned to LGU."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(46, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "App Title"
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(459, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(214, 33)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "The Local Government Unit."
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(687, 37)
        Me.Panel4.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Consolas", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(685, 35)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "APPLICATION SETTINGS"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LGU
        '
        Me.LGU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LGU.FormattingEnabled = True
        Me.LGU.Items.AddRange(New Object() {"Alleria Provincial Government", "Jalleren City Government"})
        Me.LGU.Location = New System.Drawing.Point(101, 43)
        Me.LGU.Name = "LGU"
        Me.LGU.Size = New System.Drawing.Size(351, 21)
        Me.LGU.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(66, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "LGU"
        '
        'ServerSettingsPanel
        '
        Me.ServerSettingsPanel.BackColor = System.Drawing.Color.White
        Me.ServerSettingsPanel.Controls.Add(Me.Panel11)
        Me.ServerSettingsPanel.Controls.Add(Me.Panel10)
        Me.ServerSettingsPanel.Controls.Add(Me.Panel9)
        Me.ServerSettingsPanel.Controls.Add(Me.Panel5)
        Me.ServerSettingsPanel.Controls.Add(Me.Panel3)
        Me.ServerSettingsPanel.Controls.Add(Me.Panel2)
        Me.ServerSettingsPanel.Controls.Add(Me.Hostname)
        Me.ServerSettingsPanel.Controls.Add(Me.Label1)
        Me.ServerSettingsPanel.Controls.Add(Me.DefSchema)
        Me.ServerSettingsPanel.Controls.Add(Me.Label2)
        Me.ServerSettingsPanel.Controls.Add(Me.Username)
        Me.ServerSettingsPanel.Controls.Add(Me.Label3)
        Me.ServerSettingsPanel.Controls.Add(Me.Label9)
        Me.ServerSettingsPanel.Controls.Add(Me.PortAddress)
        Me.ServerSettingsPanel.Controls.Add(Me.Label8)
        Me.ServerSettingsPanel.Controls.Add(Me.Label4)
        Me.ServerSettingsPanel.Controls.Add(Me.Label7)
        Me.ServerSettingsPanel.Controls.Add(Me.PasswordTxt)
        Me.ServerSettingsPanel.Controls.Add(Me.Label6)
        Me.ServerSettingsPanel.Controls.Add(Me.Label5)
        Me.ServerSettingsPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ServerSettingsPanel.Location = New System.Drawing.Point(0, 0)
        Me.ServerSettingsPanel.Name = "ServerSettingsPanel"
        Me.ServerSettingsPanel.Size = New System.Drawing.Size(687, 194)
        Me.ServerSettingsPanel.TabIndex = 0
        '
        'PortAddress
        '
        Me.PortAddress.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PortAddress.Location = New System.Drawing.Point(331, 45)
        Me.PortAddress.Name = "PortAddress"
        Me.PortAddress.Size = New System.Drawing.Size(121, 13)
        Me.PortAddress.TabIndex = 3
        '
        'TitlePanel
        '
        Me.TitlePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TitlePanel.Controls.Add(Me.ExitButton)
        Me.TitlePanel.Controls.Add(Me.BunifuImageButton1)
        Me.TitlePanel.Controls.Add(Me.Title)
        Me.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitlePanel.Location = New System.Drawing.Point(0, 0)
        Me.TitlePanel.Name = "TitlePanel"
        Me.TitlePanel.Size = New System.Drawing.Size(687, 37)
        Me.TitlePanel.TabIndex = 0
        '
        'BunifuImageButton1
        '
        Me.BunifuImageButton1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BunifuImageButton1.Image = My.Resources.Resources.Settings___13
        Me.BunifuImageButton1.ImageActive = Nothing
        Me.BunifuImageButton1.Location = New System.Drawing.Point(205, 0)
        Me.BunifuImageButton1.Name = "BunifuImageButton1"
        Me.BunifuImageButton1.Size = New System.Drawing.Size(30, 37)
        Me.BunifuImageButton1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BunifuImageButton1.TabIndex = 20
        Me.BunifuImageButton1.TabStop = False
        Me.BunifuImageButton1.Zoom = 5
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Title.Font = New System.Drawing.Font("Consolas", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.Title.Location = New System.Drawing.Point(0, 0)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(687, 37)
        Me.Title.TabIndex = 0
        Me.Title.Text = "ADVANCED SETTINGS"
        Me.Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BunifuDragControl4
        '
        Me.BunifuDragControl4.Fixed = True
        Me.BunifuDragControl4.Horizontal = True
        Me.BunifuDragControl4.TargetControl = Me.Title
        Me.BunifuDragControl4.Vertical = True
        '
        'BunifuDragControl1
        '
        Me.BunifuDragControl1.Fixed = True
        Me.BunifuDragControl1.Horizontal = True
        Me.BunifuDragControl1.TargetControl = Me.TitlePanel
        Me.BunifuDragControl1.Vertical = True
        '
        'OKBtn
        '
        Me.OKBtn.ActiveBorderThickness = 1
        Me.OKBtn.ActiveCornerRadius = 10
        Me.OKBtn.ActiveFillColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.OKBtn.ActiveForecolor = System.Drawing.Color.White
        Me.OKBtn.ActiveLineColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.OKBtn.BackColor = System.Drawing.Color.White
        Me.OKBtn.BackgroundImage = CType(resources.GetObject("OKBtn.BackgroundImage"), System.Drawing.Image)
        Me.OKBtn.ButtonText = "OK"
        Me.OKBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OKBtn.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKBtn.ForeColor = System.Drawing.Color.SeaGreen
        Me.OKBtn.IdleBorderThickness = 1
        Me.OKBtn.IdleCornerRadius = 10
        Me.OKBtn.IdleFillColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OKBtn.IdleForecolor = System.Drawing.Color.White
        Me.OKBtn.IdleLineColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.OKBtn.Location = New System.Drawing.Point(177, 213)
        Me.OKBtn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.Size = New System.Drawing.Size(69, 46)
        Me.OKBtn.TabIndex = 38
        Me.OKBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResetBtn
        '
        Me.ResetBtn.ActiveBorderThickness = 1
        Me.ResetBtn.ActiveCornerRadius = 10
        Me.ResetBtn.ActiveFillColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ResetBtn.ActiveForecolor = System.Drawing.Color.White
        Me.ResetBtn.ActiveLineColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ResetBtn.BackColor = System.Drawing.Color.White
        Me.ResetBtn.BackgroundImage = CType(resources.GetObject("ResetBtn.BackgroundImage"), System.Drawing.Image)
        Me.ResetBtn.ButtonText = "RESET"
        Me.ResetBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetBtn.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetBtn.ForeColor = System.Drawing.Color.SeaGreen
        Me.ResetBtn.IdleBorderThickness = 1
        Me.ResetBtn.IdleCornerRadius = 10
        Me.ResetBtn.IdleFillColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ResetBtn.IdleForecolor = System.Drawing.Color.White
        Me.ResetBtn.IdleLineColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ResetBtn.Location = New System.Drawing.Point(254, 213)
        Me.ResetBtn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ResetBtn.Name = "ResetBtn"
        Me.ResetBtn.Size = New System.Drawing.Size(69, 46)
        Me.ResetBtn.TabIndex = 39
        Me.ResetBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CancelBtn
        '
        Me.CancelBtn.ActiveBorderThickness = 1
        Me.CancelBtn.ActiveCornerRadius = 10
        Me.CancelBtn.ActiveFillColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.CancelBtn.ActiveForecolor = System.Drawing.Color.White
        Me.CancelBtn.ActiveLineColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.CancelBtn.BackColor = System.Drawing.Color.White
        Me.CancelBtn.BackgroundImage = CType(resources.GetObject("CancelBtn.BackgroundImage"), System.Drawing.Image)
        Me.CancelBtn.ButtonText = "CANCEL"
        Me.CancelBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelBtn.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.ForeColor = System.Drawing.Color.SeaGreen
        Me.CancelBtn.IdleBorderThickness = 1
        Me.CancelBtn.IdleCornerRadius = 10
        Me.CancelBtn.IdleFillColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CancelBtn.IdleForecolor = System.Drawing.Color.White
        Me.CancelBtn.IdleLineColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.CancelBtn.Location = New System.Drawing.Point(331, 213)
        Me.CancelBtn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(69, 46)
        Me.CancelBtn.TabIndex = 40
        Me.CancelBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExitButton
        '
        Me.ExitButton.Image = My.Resources.Resources.Close
        Me.ExitButton.ImageActive = Nothing
        Me.ExitButton.Location = New System.Drawing.Point(658, 0)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(30, 37)
        Me.ExitButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ExitButton.TabIndex = 41
        Me.ExitButton.TabStop = False
        Me.ExitButton.Zoom = 10
        '
        'Server
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 504)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Server"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup"
        Me.Panel11.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ServerPanel.ResumeLayout(False)
        Me.ApplicationSettings.ResumeLayout(False)
        Me.ApplicationSettings.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ServerSettingsPanel.ResumeLayout(False)
        Me.ServerSettingsPanel.PerformLayout()
        Me.TitlePanel.ResumeLayout(False)
        CType(Me.BunifuImageButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Hostname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DefSchema As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Username As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PasswordTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ServerPanel As System.Windows.Forms.Panel
    Friend WithEvents ApplicationSettings As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents ISO As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Address As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents AppAdmin As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents AppTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LGU As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ServerSettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents PortAddress As System.Windows.Forms.TextBox
    Friend WithEvents TitlePanel As System.Windows.Forms.Panel
    Friend WithEvents BunifuImageButton1 As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents Title As System.Windows.Forms.Label
    Friend WithEvents BunifuDragControl4 As Bunifu.Framework.UI.BunifuDragControl
    Friend WithEvents BunifuDragControl1 As Bunifu.Framework.UI.BunifuDragControl
    Friend WithEvents CancelBtn As Bunifu.Framework.UI.BunifuThinButton2
    Friend WithEvents ResetBtn As Bunifu.Framework.UI.BunifuThinButton2
    Friend WithEvents OKBtn As Bunifu.Framework.UI.BunifuThinButton2
    Friend WithEvents ExitButton As Bunifu.Framework.UI.BunifuImageButton
End Class
