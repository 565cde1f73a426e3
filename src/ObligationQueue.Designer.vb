Partial Class ObligationQueue
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ObligationDG = New System.Windows.Forms.DataGridView()
        Me.AllPanel = New System.Windows.Forms.Panel()
        Me.VoucherPanel = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel42 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.ButtonsLabelVouchers = New System.Windows.Forms.Label()
        Me.AddBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.RefreshBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.VoucherPayee = New System.Windows.Forms.TextBox()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.VoucherParticulars = New System.Windows.Forms.TextBox()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.VoucherNote = New System.Windows.Forms.TextBox()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.DVNumber = New System.Windows.Forms.TextBox()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.DVDateLabel = New System.Windows.Forms.Label()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.DVDate = New System.Windows.Forms.MaskedTextBox()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.ReloadLinkVoucher = New System.Windows.Forms.Label()
        Me.Panel47 = New System.Windows.Forms.Panel()
        Me.LinkDropDown = New Bunifu.Framework.UI.BunifuDropdown()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.VoucherStatus = New System.Windows.Forms.TextBox()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.TransactVoucherDG = New System.Windows.Forms.DataGridView()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel41 = New System.Windows.Forms.Panel()
        Me.TotalVoucherAmount = New System.Windows.Forms.TextBox()
        Me.Panel44 = New System.Windows.Forms.Panel()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.SaveBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.UpdateBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.OfficeName = New System.Windows.Forms.TextBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.OfficeNumber = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PayeeText = New System.Windows.Forms.TextBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.TransNumber = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ParticularsText = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.OBRNumber = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.StatusText = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TotalAmountText = New System.Windows.Forms.TextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.DateOfEntryText = New System.Windows.Forms.TextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.NoteText = New System.Windows.Forms.TextBox()
        Me.Panel50 = New System.Windows.Forms.Panel()
        Me.forCancellationBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.ButtonLabel = New System.Windows.Forms.Label()
        Me.ReturnBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.ReloadBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.PPAsLabel = New System.Windows.Forms.Label()
        Me.PPAsCode = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.VoucherDG = New System.Windows.Forms.DataGridView()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.TotalDVAmt = New System.Windows.Forms.Label()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CloseBtn = New Bunifu.Framework.UI.BunifuImageButton()
        CType(Me.ObligationDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AllPanel.SuspendLayout()
        Me.VoucherPanel.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Panel51.SuspendLayout()
        CType(Me.AddBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RefreshBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel27.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel45.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel46.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel35.SuspendLayout()
        CType(Me.TransactVoucherDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel40.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel44.SuspendLayout()
        CType(Me.SaveBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdateBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel50.SuspendLayout()
        CType(Me.forCancellationBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReturnBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReloadBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        CType(Me.VoucherDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel48.SuspendLayout()
        Me.Panel49.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        CType(Me.CloseBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ObligationDG
        '
        Me.ObligationDG.AllowUserToAddRows = False
        Me.ObligationDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObligationDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ObligationDG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ObligationDG.BackgroundColor = System.Drawing.Color.White
        Me.ObligationDG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ObligationDG.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.ObligationDG.ColumnHeadersHeight = 40
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ObligationDG.DefaultCellStyle = DataGridViewCellStyle2
        Me.ObligationDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ObligationDG.Location = New System.Drawing.Point(0, 0)
        Me.ObligationDG.Margin = New System.Windows.Forms.Padding(4)
        Me.ObligationDG.Name = "ObligationDG"
        Me.ObligationDG.RowHeadersVisible = False
        Me.ObligationDG.RowTemplate.Height = 40
        Me.ObligationDG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ObligationDG.Size = New System.Drawing.Size(1031, 375)
        Me.ObligationDG.TabIndex = 0
        '
        'AllPanel
        '
        Me.AllPanel.Controls.Add(Me.VoucherPanel)
        Me.AllPanel.Controls.Add(Me.FlowLayoutPanel1)
        Me.AllPanel.Controls.Add(Me.HeaderPanel)
        Me.AllPanel.Location = New System.Drawing.Point(0, 0)
        Me.AllPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.AllPanel.Name = "AllPanel"
        Me.AllPanel.Size = New System.Drawing.Size(1763, 971)
        Me.AllPanel.TabIndex = 1
        '
        'VoucherPanel
        '
        Me.VoucherPanel.Controls.Add(Me.FlowLayoutPanel2)
        Me.VoucherPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VoucherPanel.Location = New System.Drawing.Point(1042, 42)
        Me.VoucherPanel.Name = "VoucherPanel"
        Me.VoucherPanel.Size = New System.Drawing.Size(721, 929)
        Me.VoucherPanel.TabIndex = 3
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel42)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel27)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel22)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel45)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel28)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel29)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel38)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel39)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel30)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel31)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel32)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel33)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel46)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel47)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel36)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel37)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel34)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel35)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel43)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel40)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel41)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel44)
        Me.FlowLayoutPanel2.Controls.Add(Me.SaveBtn)
        Me.FlowLayoutPanel2.Controls.Add(Me.UpdateBtn)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(721, 929)
        Me.FlowLayoutPanel2.TabIndex = 0
        '
        'Panel42
        '
        Me.Panel42.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Panel42.Controls.Add(Me.FlowLayoutPanel3)
        Me.Panel42.Location = New System.Drawing.Point(3, 3)
        Me.Panel42.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(715, 56)
        Me.Panel42.TabIndex = 40
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel51)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(715, 56)
        Me.FlowLayoutPanel3.TabIndex = 0
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.ButtonsLabelVouchers)
        Me.Panel51.Controls.Add(Me.AddBtn)
        Me.Panel51.Controls.Add(Me.RefreshBtn)
        Me.Panel51.Location = New System.Drawing.Point(0, 0)
        Me.Panel51.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(286, 56)
        Me.Panel51.TabIndex = 3
        '
        'ButtonsLabelVouchers
        '
        Me.ButtonsLabelVouchers.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonsLabelVouchers.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonsLabelVouchers.ForeColor = System.Drawing.Color.White
        Me.ButtonsLabelVouchers.Location = New System.Drawing.Point(117, 0)
        Me.ButtonsLabelVouchers.Name = "ButtonsLabelVouchers"
        Me.ButtonsLabelVouchers.Size = New System.Drawing.Size(169, 56)
        Me.ButtonsLabelVouchers.TabIndex = 27
        Me.ButtonsLabelVouchers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddBtn
        '
        Me.AddBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AddBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.Document_Add_01
        Me.AddBtn.ImageActive = Nothing
        Me.AddBtn.Location = New System.Drawing.Point(1, 0)
        Me.AddBtn.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.AddBtn.Name = "AddBtn"
        Me.AddBtn.Size = New System.Drawing.Size(51, 56)
        Me.AddBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AddBtn.TabIndex = 1
        Me.AddBtn.TabStop = False
        Me.AddBtn.Zoom = 10
        '
        'RefreshBtn
        '
        Me.RefreshBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RefreshBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.DocumentSync_WF
        Me.RefreshBtn.ImageActive = Nothing
        Me.RefreshBtn.Location = New System.Drawing.Point(54, 0)
        Me.RefreshBtn.Margin = New System.Windows.Forms.Padding(1, 0, 3, 3)
        Me.RefreshBtn.Name = "RefreshBtn"
        Me.RefreshBtn.Size = New System.Drawing.Size(51, 56)
        Me.RefreshBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.RefreshBtn.TabIndex = 2
        Me.RefreshBtn.TabStop = False
        Me.RefreshBtn.Zoom = 10
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel27.Controls.Add(Me.Label14)
        Me.Panel27.Location = New System.Drawing.Point(3, 62)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(715, 23)
        Me.Panel27.TabIndex = 25
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(715, 23)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "DISBURSEMENT RECORD DETAILS"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.SystemColors.Control
        Me.Panel22.Controls.Add(Me.Label22)
        Me.Panel22.Location = New System.Drawing.Point(3, 91)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(111, 24)
        Me.Panel22.TabIndex = 29
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(111, 24)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "PAYEE"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.SystemColors.Control
        Me.Panel45.Controls.Add(Me.VoucherPayee)
        Me.Panel45.Location = New System.Drawing.Point(120, 91)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(598, 24)
        Me.Panel45.TabIndex = 0
        '
        'VoucherPayee
        '
        Me.VoucherPayee.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VoucherPayee.Location = New System.Drawing.Point(3, 4)
        Me.VoucherPayee.Name = "VoucherPayee"
        Me.VoucherPayee.Size = New System.Drawing.Size(592, 16)
        Me.VoucherPayee.TabIndex = 0
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.SystemColors.Control
        Me.Panel28.Controls.Add(Me.Label15)
        Me.Panel28.Location = New System.Drawing.Point(3, 119)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(111, 65)
        Me.Panel28.TabIndex = 26
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(111, 65)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "PARTICULARS"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.SystemColors.Control
        Me.Panel29.Controls.Add(Me.VoucherParticulars)
        Me.Panel29.Location = New System.Drawing.Point(120, 119)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(598, 65)
        Me.Panel29.TabIndex = 1
        '
        'VoucherParticulars
        '
        Me.VoucherParticulars.BackColor = System.Drawing.Color.White
        Me.VoucherParticulars.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VoucherParticulars.Location = New System.Drawing.Point(3, 4)
        Me.VoucherParticulars.Multiline = True
        Me.VoucherParticulars.Name = "VoucherParticulars"
        Me.VoucherParticulars.Size = New System.Drawing.Size(592, 57)
        Me.VoucherParticulars.TabIndex = 0
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.SystemColors.Control
        Me.Panel38.Controls.Add(Me.Label20)
        Me.Panel38.Location = New System.Drawing.Point(3, 190)
        Me.Panel38.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(111, 65)
        Me.Panel38.TabIndex = 43
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 65)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "VOUCHER NOTE"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.SystemColors.Control
        Me.Panel39.Controls.Add(Me.VoucherNote)
        Me.Panel39.Location = New System.Drawing.Point(120, 190)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(598, 65)
        Me.Panel39.TabIndex = 2
        '
        'VoucherNote
        '
        Me.VoucherNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VoucherNote.Location = New System.Drawing.Point(3, 4)
        Me.VoucherNote.Multiline = True
        Me.VoucherNote.Name = "VoucherNote"
        Me.VoucherNote.Size = New System.Drawing.Size(592, 57)
        Me.VoucherNote.TabIndex = 0
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.SystemColors.Control
        Me.Panel30.Controls.Add(Me.Label16)
        Me.Panel30.Location = New System.Drawing.Point(3, 261)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(111, 24)
        Me.Panel30.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(111, 24)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "DV NUM/CAFOA"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.SystemColors.Control
        Me.Panel31.Controls.Add(Me.DVNumber)
        Me.Panel31.Location = New System.Drawing.Point(120, 261)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(169, 24)
        Me.Panel31.TabIndex = 3
        '
        'DVNumber
        '
        Me.DVNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DVNumber.Location = New System.Drawing.Point(3, 4)
        Me.DVNumber.Name = "DVNumber"
        Me.DVNumber.Size = New System.Drawing.Size(163, 16)
        Me.DVNumber.TabIndex = 0
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.SystemColors.Control
        Me.Panel32.Controls.Add(Me.DVDateLabel)
        Me.Panel32.Location = New System.Drawing.Point(295, 261)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(72, 24)
        Me.Panel32.TabIndex = 30
        '
        'DVDateLabel
        '
        Me.DVDateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.DVDateLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DVDateLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DVDateLabel.ForeColor = System.Drawing.Color.White
        Me.DVDateLabel.Location = New System.Drawing.Point(0, 0)
        Me.DVDateLabel.Name = "DVDateLabel"
        Me.DVDateLabel.Size = New System.Drawing.Size(72, 24)
        Me.DVDateLabel.TabIndex = 0
        Me.DVDateLabel.Text = "DV DATE"
        Me.DVDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel33
        '
        Me.Panel33.BackColor = System.Drawing.SystemColors.Control
        Me.Panel33.Controls.Add(Me.DVDate)
        Me.Panel33.Location = New System.Drawing.Point(373, 261)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(52, 24)
        Me.Panel33.TabIndex = 3
        '
        'DVDate
        '
        Me.DVDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DVDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DVDate.Location = New System.Drawing.Point(3, 4)
        Me.DVDate.Mask = "00-00"
        Me.DVDate.Name = "DVDate"
        Me.DVDate.Size = New System.Drawing.Size(46, 16)
        Me.DVDate.TabIndex = 0
        Me.DVDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel46
        '
        Me.Panel46.BackColor = System.Drawing.SystemColors.Control
        Me.Panel46.Controls.Add(Me.ReloadLinkVoucher)
        Me.Panel46.Location = New System.Drawing.Point(431, 261)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(111, 24)
        Me.Panel46.TabIndex = 36
        '
        'ReloadLinkVoucher
        '
        Me.ReloadLinkVoucher.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.ReloadLinkVoucher.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReloadLinkVoucher.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReloadLinkVoucher.ForeColor = System.Drawing.Color.White
        Me.ReloadLinkVoucher.Location = New System.Drawing.Point(0, 0)
        Me.ReloadLinkVoucher.Name = "ReloadLinkVoucher"
        Me.ReloadLinkVoucher.Size = New System.Drawing.Size(111, 24)
        Me.ReloadLinkVoucher.TabIndex = 0
        Me.ReloadLinkVoucher.Text = "LINK VOUCHER"
        Me.ReloadLinkVoucher.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel47
        '
        Me.Panel47.BackColor = System.Drawing.SystemColors.Control
        Me.Panel47.Controls.Add(Me.LinkDropDown)
        Me.Panel47.Location = New System.Drawing.Point(548, 261)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(170, 24)
        Me.Panel47.TabIndex = 5
        '
        'LinkDropDown
        '
        Me.LinkDropDown.BackColor = System.Drawing.Color.Transparent
        Me.LinkDropDown.BorderRadius = 3
        Me.LinkDropDown.DisabledColor = System.Drawing.Color.Gray
        Me.LinkDropDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkDropDown.ForeColor = System.Drawing.Color.White
        Me.LinkDropDown.Location = New System.Drawing.Point(0, 0)
        Me.LinkDropDown.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LinkDropDown.Name = "LinkDropDown"
        Me.LinkDropDown.NomalColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LinkDropDown.onHoverColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LinkDropDown.selectedIndex = -1
        Me.LinkDropDown.Size = New System.Drawing.Size(170, 24)
        Me.LinkDropDown.TabIndex = 0
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.SystemColors.Control
        Me.Panel36.Controls.Add(Me.Label19)
        Me.Panel36.Location = New System.Drawing.Point(3, 291)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(111, 24)
        Me.Panel36.TabIndex = 34
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(111, 24)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "STATUS"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.SystemColors.Control
        Me.Panel37.Controls.Add(Me.VoucherStatus)
        Me.Panel37.Location = New System.Drawing.Point(120, 291)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(104, 24)
        Me.Panel37.TabIndex = 7
        '
        'VoucherStatus
        '
        Me.VoucherStatus.BackColor = System.Drawing.Color.White
        Me.VoucherStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VoucherStatus.Location = New System.Drawing.Point(3, 4)
        Me.VoucherStatus.Name = "VoucherStatus"
        Me.VoucherStatus.ReadOnly = True
        Me.VoucherStatus.Size = New System.Drawing.Size(98, 16)
        Me.VoucherStatus.TabIndex = 0
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel34.Controls.Add(Me.Label18)
        Me.Panel34.Location = New System.Drawing.Point(3, 321)
        Me.Panel34.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(716, 23)
        Me.Panel34.TabIndex = 33
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(716, 23)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "DISBURSEMENT ACCOUNT ENTRIES"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel35
        '
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Controls.Add(Me.TransactVoucherDG)
        Me.Panel35.Location = New System.Drawing.Point(3, 344)
        Me.Panel35.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(716, 370)
        Me.Panel35.TabIndex = 5
        '
        'TransactVoucherDG
        '
        Me.TransactVoucherDG.AllowUserToAddRows = False
        Me.TransactVoucherDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransactVoucherDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.TransactVoucherDG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.TransactVoucherDG.BackgroundColor = System.Drawing.Color.White
        Me.TransactVoucherDG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransactVoucherDG.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.TransactVoucherDG.ColumnHeadersHeight = 30
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransactVoucherDG.DefaultCellStyle = DataGridViewCellStyle4
        Me.TransactVoucherDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TransactVoucherDG.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.TransactVoucherDG.Location = New System.Drawing.Point(0, 0)
        Me.TransactVoucherDG.Margin = New System.Windows.Forms.Padding(4)
        Me.TransactVoucherDG.Name = "TransactVoucherDG"
        Me.TransactVoucherDG.RowHeadersVisible = False
        Me.TransactVoucherDG.RowTemplate.Height = 30
        Me.TransactVoucherDG.Size = New System.Drawing.Size(714, 368)
        Me.TransactVoucherDG.TabIndex = 0
        '
        'Panel43
        '
        Me.Panel43.Location = New System.Drawing.Point(3, 720)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(419, 24)
        Me.Panel43.TabIndex = 9
        '
        'Panel40
        '
        Me.Panel40.BackColor = System.Drawing.SystemColors.Control
        Me.Panel40.Controls.Add(Me.Label21)
        Me.Panel40.Location = New System.Drawing.Point(428, 720)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(168, 20)
        Me.Panel40.TabIndex = 45
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(168, 20)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "TOTAL VOUCHER AMOUNT"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel41
        '
        Me.Panel41.BackColor = System.Drawing.SystemColors.Control
        Me.Panel41.Controls.Add(Me.TotalVoucherAmount)
        Me.Panel41.Location = New System.Drawing.Point(602, 720)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(116, 24)
        Me.Panel41.TabIndex = 6
        '
        'TotalVoucherAmount
        '
        Me.TotalVoucherAmount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TotalVoucherAmount.Location = New System.Drawing.Point(3, 4)
        Me.TotalVoucherAmount.Name = "TotalVoucherAmount"
        Me.TotalVoucherAmount.Size = New System.Drawing.Size(110, 16)
        Me.TotalVoucherAmount.TabIndex = 0
        Me.TotalVoucherAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.StatusLabel)
        Me.Panel44.Location = New System.Drawing.Point(3, 750)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(654, 55)
        Me.Panel44.TabIndex = 3
        '
        'StatusLabel
        '
        Me.StatusLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusLabel.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(0, 0)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(654, 55)
        Me.StatusLabel.TabIndex = 0
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveBtn
        '
        Me.SaveBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.SaveBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.Save
        Me.SaveBtn.ImageActive = Nothing
        Me.SaveBtn.Location = New System.Drawing.Point(663, 750)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(55, 55)
        Me.SaveBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SaveBtn.TabIndex = 41
        Me.SaveBtn.TabStop = False
        Me.SaveBtn.Zoom = 0
        '
        'UpdateBtn
        '
        Me.UpdateBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.UpdateBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.Save
        Me.UpdateBtn.ImageActive = Nothing
        Me.UpdateBtn.Location = New System.Drawing.Point(3, 811)
        Me.UpdateBtn.Name = "UpdateBtn"
        Me.UpdateBtn.Size = New System.Drawing.Size(55, 55)
        Me.UpdateBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.UpdateBtn.TabIndex = 47
        Me.UpdateBtn.TabStop = False
        Me.UpdateBtn.Visible = False
        Me.UpdateBtn.Zoom = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel26)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel16)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel17)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel18)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel19)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel20)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel21)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel6)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel7)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel8)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel9)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel10)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel14)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel15)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel12)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel13)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel50)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel23)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel11)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel24)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel25)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 42)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1042, 929)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel26.Controls.Add(Me.Label13)
        Me.Panel26.Location = New System.Drawing.Point(3, 3)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(1033, 23)
        Me.Panel26.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1033, 23)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "OBLIGATION RECORD DETAILS"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.SystemColors.Control
        Me.Panel16.Controls.Add(Me.Label8)
        Me.Panel16.Location = New System.Drawing.Point(3, 26)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(111, 24)
        Me.Panel16.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "OFFICE"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.SystemColors.Control
        Me.Panel17.Controls.Add(Me.OfficeName)
        Me.Panel17.Location = New System.Drawing.Point(120, 26)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(605, 24)
        Me.Panel17.TabIndex = 16
        '
        'OfficeName
        '
        Me.OfficeName.BackColor = System.Drawing.Color.White
        Me.OfficeName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OfficeName.Location = New System.Drawing.Point(1, 4)
        Me.OfficeName.Name = "OfficeName"
        Me.OfficeName.ReadOnly = True
        Me.OfficeName.Size = New System.Drawing.Size(599, 16)
        Me.OfficeName.TabIndex = 0
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.SystemColors.Control
        Me.Panel18.Controls.Add(Me.Label9)
        Me.Panel18.Location = New System.Drawing.Point(731, 26)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(111, 24)
        Me.Panel18.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 24)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "OFFICE NUMBER"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.SystemColors.Control
        Me.Panel19.Controls.Add(Me.OfficeNumber)
        Me.Panel19.Location = New System.Drawing.Point(848, 26)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(188, 24)
        Me.Panel19.TabIndex = 18
        '
        'OfficeNumber
        '
        Me.OfficeNumber.BackColor = System.Drawing.Color.White
        Me.OfficeNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OfficeNumber.Location = New System.Drawing.Point(3, 4)
        Me.OfficeNumber.Name = "OfficeNumber"
        Me.OfficeNumber.ReadOnly = True
        Me.OfficeNumber.Size = New System.Drawing.Size(182, 16)
        Me.OfficeNumber.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(111, 24)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PAYEE"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.PayeeText)
        Me.Panel2.Location = New System.Drawing.Point(120, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(605, 24)
        Me.Panel2.TabIndex = 1
        '
        'PayeeText
        '
        Me.PayeeText.BackColor = System.Drawing.Color.White
        Me.PayeeText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PayeeText.Location = New System.Drawing.Point(3, 4)
        Me.PayeeText.Name = "PayeeText"
        Me.PayeeText.ReadOnly = True
        Me.PayeeText.Size = New System.Drawing.Size(599, 16)
        Me.PayeeText.TabIndex = 0
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.SystemColors.Control
        Me.Panel20.Controls.Add(Me.Label10)
        Me.Panel20.Location = New System.Drawing.Point(731, 56)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(111, 24)
        Me.Panel20.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 24)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "TRANS #"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.SystemColors.Control
        Me.Panel21.Controls.Add(Me.TransNumber)
        Me.Panel21.Location = New System.Drawing.Point(848, 56)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(188, 24)
        Me.Panel21.TabIndex = 20
        '
        'TransNumber
        '
        Me.TransNumber.BackColor = System.Drawing.Color.White
        Me.TransNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransNumber.Location = New System.Drawing.Point(3, 4)
        Me.TransNumber.Name = "TransNumber"
        Me.TransNumber.ReadOnly = True
        Me.TransNumber.Size = New System.Drawing.Size(182, 16)
        Me.TransNumber.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(3, 86)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(111, 44)
        Me.Panel3.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 44)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "PARTICULARS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.ParticularsText)
        Me.Panel4.Location = New System.Drawing.Point(120, 86)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(916, 44)
        Me.Panel4.TabIndex = 3
        '
        'ParticularsText
        '
        Me.ParticularsText.BackColor = System.Drawing.Color.White
        Me.ParticularsText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ParticularsText.Location = New System.Drawing.Point(3, 4)
        Me.ParticularsText.Multiline = True
        Me.ParticularsText.Name = "ParticularsText"
        Me.ParticularsText.ReadOnly = True
        Me.ParticularsText.Size = New System.Drawing.Size(910, 36)
        Me.ParticularsText.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(3, 136)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(111, 24)
        Me.Panel5.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "OBR NUMBER"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.Controls.Add(Me.OBRNumber)
        Me.Panel6.Location = New System.Drawing.Point(120, 136)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(148, 24)
        Me.Panel6.TabIndex = 5
        '
        'OBRNumber
        '
        Me.OBRNumber.BackColor = System.Drawing.Color.White
        Me.OBRNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OBRNumber.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.OBRNumber.Location = New System.Drawing.Point(3, 4)
        Me.OBRNumber.Name = "OBRNumber"
        Me.OBRNumber.ReadOnly = True
        Me.OBRNumber.Size = New System.Drawing.Size(143, 16)
        Me.OBRNumber.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Location = New System.Drawing.Point(274, 136)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(97, 24)
        Me.Panel7.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "STATUS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.Controls.Add(Me.StatusText)
        Me.Panel8.Location = New System.Drawing.Point(377, 136)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(100, 24)
        Me.Panel8.TabIndex = 7
        '
        'StatusText
        '
        Me.StatusText.BackColor = System.Drawing.Color.White
        Me.StatusText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StatusText.Location = New System.Drawing.Point(3, 4)
        Me.StatusText.Name = "StatusText"
        Me.StatusText.ReadOnly = True
        Me.StatusText.Size = New System.Drawing.Size(95, 16)
        Me.StatusText.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Location = New System.Drawing.Point(483, 136)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(111, 24)
        Me.Panel9.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "TOTAL AMOUNT"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.SystemColors.Control
        Me.Panel10.Controls.Add(Me.TotalAmountText)
        Me.Panel10.Location = New System.Drawing.Point(600, 136)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(125, 24)
        Me.Panel10.TabIndex = 9
        '
        'TotalAmountText
        '
        Me.TotalAmountText.BackColor = System.Drawing.Color.White
        Me.TotalAmountText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TotalAmountText.Location = New System.Drawing.Point(3, 4)
        Me.TotalAmountText.Name = "TotalAmountText"
        Me.TotalAmountText.ReadOnly = True
        Me.TotalAmountText.Size = New System.Drawing.Size(119, 16)
        Me.TotalAmountText.TabIndex = 0
        Me.TotalAmountText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.SystemColors.Control
        Me.Panel14.Controls.Add(Me.Label7)
        Me.Panel14.Location = New System.Drawing.Point(731, 136)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(111, 24)
        Me.Panel14.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "DATE OF ENTRY"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.SystemColors.Control
        Me.Panel15.Controls.Add(Me.DateOfEntryText)
        Me.Panel15.Location = New System.Drawing.Point(848, 136)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(188, 24)
        Me.Panel15.TabIndex = 14
        '
        'DateOfEntryText
        '
        Me.DateOfEntryText.BackColor = System.Drawing.Color.White
        Me.DateOfEntryText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DateOfEntryText.Location = New System.Drawing.Point(3, 4)
        Me.DateOfEntryText.Name = "DateOfEntryText"
        Me.DateOfEntryText.ReadOnly = True
        Me.DateOfEntryText.Size = New System.Drawing.Size(182, 16)
        Me.DateOfEntryText.TabIndex = 0
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.Control
        Me.Panel12.Controls.Add(Me.Label6)
        Me.Panel12.Location = New System.Drawing.Point(3, 166)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(111, 44)
        Me.Panel12.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 44)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "NOTE"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.SystemColors.Control
        Me.Panel13.Controls.Add(Me.NoteText)
        Me.Panel13.Location = New System.Drawing.Point(120, 166)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(605, 44)
        Me.Panel13.TabIndex = 12
        '
        'NoteText
        '
        Me.NoteText.BackColor = System.Drawing.Color.White
        Me.NoteText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NoteText.Location = New System.Drawing.Point(3, 4)
        Me.NoteText.Multiline = True
        Me.NoteText.Name = "NoteText"
        Me.NoteText.Size = New System.Drawing.Size(599, 36)
        Me.NoteText.TabIndex = 0
        '
        'Panel50
        '
        Me.Panel50.Controls.Add(Me.forCancellationBtn)
        Me.Panel50.Controls.Add(Me.ButtonLabel)
        Me.Panel50.Controls.Add(Me.ReturnBtn)
        Me.Panel50.Controls.Add(Me.ReloadBtn)
        Me.Panel50.Location = New System.Drawing.Point(731, 166)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(305, 44)
        Me.Panel50.TabIndex = 26
        '
        'forCancellationBtn
        '
        Me.forCancellationBtn.BackColor = System.Drawing.Color.Red
        Me.forCancellationBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.Form_delete_01_WF
        Me.forCancellationBtn.ImageActive = Nothing
        Me.forCancellationBtn.Location = New System.Drawing.Point(76, 0)
        Me.forCancellationBtn.Name = "forCancellationBtn"
        Me.forCancellationBtn.Size = New System.Drawing.Size(35, 44)
        Me.forCancellationBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.forCancellationBtn.TabIndex = 27
        Me.forCancellationBtn.TabStop = False
        Me.forCancellationBtn.Zoom = 5
        '
        'ButtonLabel
        '
        Me.ButtonLabel.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.ButtonLabel.Location = New System.Drawing.Point(117, 0)
        Me.ButtonLabel.Name = "ButtonLabel"
        Me.ButtonLabel.Size = New System.Drawing.Size(188, 44)
        Me.ButtonLabel.TabIndex = 26
        Me.ButtonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ReturnBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.Data_previous_WF
        Me.ReturnBtn.ImageActive = Nothing
        Me.ReturnBtn.Location = New System.Drawing.Point(0, 0)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(35, 44)
        Me.ReturnBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ReturnBtn.TabIndex = 25
        Me.ReturnBtn.TabStop = False
        Me.ReturnBtn.Zoom = 5
        '
        'ReloadBtn
        '
        Me.ReloadBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.ReloadBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.File_Sync_WF
        Me.ReloadBtn.ImageActive = Nothing
        Me.ReloadBtn.Location = New System.Drawing.Point(38, 0)
        Me.ReloadBtn.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.ReloadBtn.Name = "ReloadBtn"
        Me.ReloadBtn.Size = New System.Drawing.Size(35, 44)
        Me.ReloadBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ReloadBtn.TabIndex = 3
        Me.ReloadBtn.TabStop = False
        Me.ReloadBtn.Zoom = 5
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel23.Controls.Add(Me.PPAsLabel)
        Me.Panel23.Controls.Add(Me.PPAsCode)
        Me.Panel23.Controls.Add(Me.Label11)
        Me.Panel23.Location = New System.Drawing.Point(3, 216)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(1033, 62)
        Me.Panel23.TabIndex = 21
        '
        'PPAsLabel
        '
        Me.PPAsLabel.BackColor = System.Drawing.Color.White
        Me.PPAsLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PPAsLabel.Font = New System.Drawing.Font("Tahoma", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PPAsLabel.ForeColor = System.Drawing.Color.Black
        Me.PPAsLabel.Location = New System.Drawing.Point(242, 23)
        Me.PPAsLabel.Name = "PPAsLabel"
        Me.PPAsLabel.Size = New System.Drawing.Size(791, 39)
        Me.PPAsLabel.TabIndex = 2
        Me.PPAsLabel.Text = "Programs, Projects, and Activities"
        Me.PPAsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PPAsCode
        '
        Me.PPAsCode.BackColor = System.Drawing.SystemColors.Control
        Me.PPAsCode.Dock = System.Windows.Forms.DockStyle.Left
        Me.PPAsCode.Font = New System.Drawing.Font("Tahoma", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PPAsCode.ForeColor = System.Drawing.Color.Black
        Me.PPAsCode.Location = New System.Drawing.Point(0, 23)
        Me.PPAsCode.Name = "PPAsCode"
        Me.PPAsCode.Size = New System.Drawing.Size(242, 39)
        Me.PPAsCode.TabIndex = 3
        Me.PPAsCode.Text = "100-100-100"
        Me.PPAsCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1033, 23)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "OBLIGATION ACCOUNT ENTRIES"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.ObligationDG)
        Me.Panel11.Location = New System.Drawing.Point(3, 278)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1033, 377)
        Me.Panel11.TabIndex = 10
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.SystemColors.Control
        Me.Panel24.Controls.Add(Me.Label12)
        Me.Panel24.Location = New System.Drawing.Point(3, 661)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(1032, 23)
        Me.Panel24.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1032, 23)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "DISBURSEMENT VOUCHERS"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.VoucherDG)
        Me.Panel25.Controls.Add(Me.Panel48)
        Me.Panel25.Location = New System.Drawing.Point(3, 684)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(1032, 242)
        Me.Panel25.TabIndex = 23
        '
        'VoucherDG
        '
        Me.VoucherDG.AllowUserToAddRows = False
        Me.VoucherDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoucherDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.VoucherDG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.VoucherDG.BackgroundColor = System.Drawing.Color.White
        Me.VoucherDG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VoucherDG.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.VoucherDG.ColumnHeadersHeight = 30
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VoucherDG.DefaultCellStyle = DataGridViewCellStyle6
        Me.VoucherDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VoucherDG.EnableHeadersVisualStyles = False
        Me.VoucherDG.Location = New System.Drawing.Point(0, 0)
        Me.VoucherDG.Margin = New System.Windows.Forms.Padding(4)
        Me.VoucherDG.Name = "VoucherDG"
        Me.VoucherDG.ReadOnly = True
        Me.VoucherDG.RowHeadersVisible = False
        Me.VoucherDG.RowTemplate.Height = 30
        Me.VoucherDG.Size = New System.Drawing.Size(1030, 215)
        Me.VoucherDG.TabIndex = 0
        '
        'Panel48
        '
        Me.Panel48.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel48.Controls.Add(Me.TotalDVAmt)
        Me.Panel48.Controls.Add(Me.Panel49)
        Me.Panel48.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel48.Location = New System.Drawing.Point(0, 215)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(1030, 25)
        Me.Panel48.TabIndex = 3
        '
        'TotalDVAmt
        '
        Me.TotalDVAmt.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TotalDVAmt.Dock = System.Windows.Forms.DockStyle.Left
        Me.TotalDVAmt.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalDVAmt.ForeColor = System.Drawing.Color.White
        Me.TotalDVAmt.Location = New System.Drawing.Point(671, 0)
        Me.TotalDVAmt.Name = "TotalDVAmt"
        Me.TotalDVAmt.Size = New System.Drawing.Size(141, 25)
        Me.TotalDVAmt.TabIndex = 4
        Me.TotalDVAmt.Text = "1,000,000,000.00"
        Me.TotalDVAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel49
        '
        Me.Panel49.Controls.Add(Me.Label17)
        Me.Panel49.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel49.Location = New System.Drawing.Point(0, 0)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(671, 25)
        Me.Panel49.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(671, 25)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "TOTAL DISBURSEMENT"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.HeaderPanel.Controls.Add(Me.Label23)
        Me.HeaderPanel.Controls.Add(Me.CloseBtn)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(1763, 42)
        Me.HeaderPanel.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(725, 42)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "DISBURSEMENT RECORD MANAGEMENT"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CloseBtn
        '
        Me.CloseBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.Close
        Me.CloseBtn.ImageActive = Nothing
        Me.CloseBtn.Location = New System.Drawing.Point(1719, 3)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(42, 36)
        Me.CloseBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CloseBtn.TabIndex = 0
        Me.CloseBtn.TabStop = False
        Me.CloseBtn.Zoom = 10
        '
        'ObligationQueue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1763, 971)
        Me.ControlBox = False
        Me.Controls.Add(Me.AllPanel)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ObligationQueue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.ObligationDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AllPanel.ResumeLayout(False)
        Me.VoucherPanel.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.Panel51.ResumeLayout(False)
        CType(Me.AddBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RefreshBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel27.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        Me.Panel45.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        Me.Panel46.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        Me.Panel34.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        CType(Me.TransactVoucherDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel40.ResumeLayout(False)
        Me.Panel41.ResumeLayout(False)
        Me.Panel41.PerformLayout()
        Me.Panel44.ResumeLayout(False)
        CType(Me.SaveBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdateBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel50.ResumeLayout(False)
        CType(Me.forCancellationBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReturnBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReloadBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        CType(Me.VoucherDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel48.ResumeLayout(False)
        Me.Panel49.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        CType(Me.CloseBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
