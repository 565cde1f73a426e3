<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AcctMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.WrapperPanel = New System.Windows.Forms.Panel()
        Me.ContainerPanel = New System.Windows.Forms.Panel()
        Me.TopHeader = New System.Windows.Forms.Panel()
        Me.MultiVoucherBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.ReportBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.MaximizeBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.MinimizeBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.Server = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.Officelabel = New System.Windows.Forms.Label()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.ExitBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.LogoutBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.AppLabel = New System.Windows.Forms.Label()
        Me.AugmentBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.WrapperPanel.SuspendLayout()
        Me.TopHeader.SuspendLayout()
        CType(Me.MultiVoucherBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaximizeBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinimizeBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoutBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AugmentBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WrapperPanel
        '
        Me.WrapperPanel.BackColor = System.Drawing.Color.White
        Me.WrapperPanel.Controls.Add(Me.ContainerPanel)
        Me.WrapperPanel.Controls.Add(Me.TopHeader)
        Me.WrapperPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WrapperPanel.Location = New System.Drawing.Point(0, 0)
        Me.WrapperPanel.Name = "WrapperPanel"
        Me.WrapperPanel.Size = New System.Drawing.Size(1355, 665)
        Me.WrapperPanel.TabIndex = 0
        '
        'ContainerPanel
        '
        Me.ContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContainerPanel.Location = New System.Drawing.Point(0, 169)
        Me.ContainerPanel.Name = "ContainerPanel"
        Me.ContainerPanel.Size = New System.Drawing.Size(1355, 496)
        Me.ContainerPanel.TabIndex = 2
        '
        'TopHeader
        '
        Me.TopHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TopHeader.Controls.Add(Me.MultiVoucherBtn)
        Me.TopHeader.Controls.Add(Me.ReportBtn)
        Me.TopHeader.Controls.Add(Me.MaximizeBtn)
        Me.TopHeader.Controls.Add(Me.MinimizeBtn)
        Me.TopHeader.Controls.Add(Me.Server)
        Me.TopHeader.Controls.Add(Me.StatusLabel)
        Me.TopHeader.Controls.Add(Me.VersionLabel)
        Me.TopHeader.Controls.Add(Me.Officelabel)
        Me.TopHeader.Controls.Add(Me.Logo)
        Me.TopHeader.Controls.Add(Me.ExitBtn)
        Me.TopHeader.Controls.Add(Me.LogoutBtn)
        Me.TopHeader.Controls.Add(Me.AppLabel)
        Me.TopHeader.Controls.Add(Me.AugmentBtn)
        Me.TopHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopHeader.Location = New System.Drawing.Point(0, 0)
        Me.TopHeader.Name = "TopHeader"
        Me.TopHeader.Size = New System.Drawing.Size(1355, 169)
        Me.TopHeader.TabIndex = 0
        '
        'MultiVoucherBtn
        '
        Me.MultiVoucherBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MultiVoucherBtn.Image = My.Resources.Resources.Chart___04
        Me.MultiVoucherBtn.ImageActive = Nothing
        Me.MultiVoucherBtn.Location = New System.Drawing.Point(1167, 121)
        Me.MultiVoucherBtn.Name = "MultiVoucherBtn"
        Me.MultiVoucherBtn.Size = New System.Drawing.Size(47, 45)
        Me.MultiVoucherBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.MultiVoucherBtn.TabIndex = 12
        Me.MultiVoucherBtn.TabStop = False
        Me.MultiVoucherBtn.Zoom = 10
        '
        'ReportBtn
        '
        Me.ReportBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportBtn.Image = My.Resources.Resources.Analytics2
        Me.ReportBtn.ImageActive = Nothing
        Me.ReportBtn.Location = New System.Drawing.Point(1261, 121)
        Me.ReportBtn.Name = "ReportBtn"
        Me.ReportBtn.Size = New System.Drawing.Size(47, 45)
        Me.ReportBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ReportBtn.TabIndex = 10
        Me.ReportBtn.TabStop = False
        Me.ReportBtn.Zoom = 10
        '
        'MaximizeBtn
        '
        Me.MaximizeBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaximizeBtn.Image = My.Resources.Resources.Maximize4_WF
        Me.MaximizeBtn.ImageActive = Nothing
        Me.MaximizeBtn.Location = New System.Drawing.Point(1261, 3)
        Me.MaximizeBtn.Name = "MaximizeBtn"
        Me.MaximizeBtn.Size = New System.Drawing.Size(47, 45)
        Me.MaximizeBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.MaximizeBtn.TabIndex = 9
        Me.MaximizeBtn.TabStop = False
        Me.MaximizeBtn.Zoom = 10
        '
        'MinimizeBtn
        '
        Me.MinimizeBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MinimizeBtn.Image = My.Resources.Resources.Minimize_WF
        Me.MinimizeBtn.ImageActive = Nothing
        Me.MinimizeBtn.Location = New System.Drawing.Point(1214, 3)
        Me.MinimizeBtn.Name = "MinimizeBtn"
        Me.MinimizeBtn.Size = New System.Drawing.Size(47, 45)
        Me.MinimizeBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.MinimizeBtn.TabIndex = 8
        Me.MinimizeBtn.TabStop = False
        Me.MinimizeBtn.Zoom = 10
        '
        'Server
        '
        Me.Server.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Server.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Server.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Server.Location = New System.Drawing.Point(548, 123)
        Me.Server.Name = "Server"
        Me.Server.Size = New System.Drawing.Size(259, 17)
        Me.Server.TabIndex = 7
        Me.Server.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.StatusLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(548, 106)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(259, 17)
        Me.StatusLabel.TabIndex = 6
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VersionLabel
        '
        Me.VersionLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VersionLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.VersionLabel.Location = New System.Drawing.Point(548, 89)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(259, 17)
        Me.VersionLabel.TabIndex = 5
        Me.VersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Officelabel
        '
        Me.Officelabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Officelabel.AutoSize = True
        Me.Officelabel.Font = New System.Drawing.Font("Tahoma", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Officelabel.ForeColor = System.Drawing.Color.White
        Me.Officelabel.Location = New System.Drawing.Point(483, 17)
        Me.Officelabel.Name = "Officelabel"
        Me.Officelabel.Size = New System.Drawing.Size(388, 41)
        Me.Officelabel.TabIndex = 4
        Me.Officelabel.Text = "ACCOUNTING OFFICE"
        '
        'Logo
        '
        Me.Logo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Logo.Location = New System.Drawing.Point(12, 17)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(168, 134)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Logo.TabIndex = 3
        Me.Logo.TabStop = False
        '
        'ExitBtn
        '
        Me.ExitBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitBtn.Image = My.Resources.Resources.Close
        Me.ExitBtn.ImageActive = Nothing
        Me.ExitBtn.Location = New System.Drawing.Point(1308, 3)
        Me.ExitBtn.Name = "ExitBtn"
        Me.ExitBtn.Size = New System.Drawing.Size(47, 45)
        Me.ExitBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ExitBtn.TabIndex = 2
        Me.ExitBtn.TabStop = False
        Me.ExitBtn.Zoom = 10
        '
        'LogoutBtn
        '
        Me.LogoutBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogoutBtn.Image = My.Resources.Resources.User_Delete
        Me.LogoutBtn.ImageActive = Nothing
        Me.LogoutBtn.Location = New System.Drawing.Point(1308, 121)
        Me.LogoutBtn.Name = "LogoutBtn"
        Me.LogoutBtn.Size = New System.Drawing.Size(47, 45)
        Me.LogoutBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoutBtn.TabIndex = 1
        Me.LogoutBtn.TabStop = False
        Me.LogoutBtn.Zoom = 10
        '
        'AppLabel
        '
        Me.AppLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AppLabel.AutoSize = True
        Me.AppLabel.Font = New System.Drawing.Font("Tahoma", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppLabel.ForeColor = System.Drawing.Color.White
        Me.AppLabel.Location = New System.Drawing.Point(548, 68)
        Me.AppLabel.Name = "AppLabel"
        Me.AppLabel.Size = New System.Drawing.Size(259, 21)
        Me.AppLabel.TabIndex = 0
        Me.AppLabel.Text = "Automated Disbursement System"
        '
        'AugmentBtn
        '
        Me.AugmentBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AugmentBtn.Image = My.Resources.Resources.Accounting_02_WF
        Me.AugmentBtn.ImageActive = Nothing
        Me.AugmentBtn.Location = New System.Drawing.Point(1214, 121)
        Me.AugmentBtn.Name = "AugmentBtn"
        Me.AugmentBtn.Size = New System.Drawing.Size(47, 45)
        Me.AugmentBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AugmentBtn.TabIndex = 11
        Me.AugmentBtn.TabStop = False
        Me.AugmentBtn.Zoom = 10
        '
        'AcctMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1355, 665)
        Me.ControlBox = False
        Me.Controls.Add(Me.WrapperPanel)
        Me.Name = "AcctMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.WrapperPanel.ResumeLayout(False)
        Me.TopHeader.ResumeLayout(False)
        Me.TopHeader.PerformLayout()
        CType(Me.MultiVoucherBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaximizeBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinimizeBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoutBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AugmentBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WrapperPanel As Panel
    Friend WithEvents TopHeader As Panel
    Friend WithEvents ContainerPanel As Panel
    Friend WithEvents AppLabel As Label
    Friend WithEvents LogoutBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents ExitBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents Logo As PictureBox
    Friend WithEvents Officelabel As Label
    Friend WithEvents StatusLabel As Label
    Friend WithEvents VersionLabel As Label
    Friend WithEvents Server As Label
    Friend WithEvents MinimizeBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents MaximizeBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents ReportBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents AugmentBtn As Bunifu.Framework.UI.BunifuImageButton
    Friend WithEvents MultiVoucherBtn As Bunifu.Framework.UI.BunifuImageButton
End Class
