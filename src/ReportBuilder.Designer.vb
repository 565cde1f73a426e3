Partial Class ReportBuilder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportBuilder))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.RegistryCheck = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.OfficeCheck = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.AcctType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelDateCovered = New System.Windows.Forms.Panel()
        Me.ApplyDatebtn = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ReportYr = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DateFrom = New System.Windows.Forms.TextBox()
        Me.DateTo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ExportBtn = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.ResetBtn = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.AllBtn = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Office = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OfficeBtn = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FilterText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Sectors = New System.Windows.Forms.ComboBox()
        Me.RegistryFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.RegistryPanel = New System.Windows.Forms.Panel()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.RegistryLabel = New System.Windows.Forms.Label()
        Me.OfficeDG = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelDateCovered.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.RegistryPanel.SuspendLayout()
        Me.TopPanel.SuspendLayout()
        CType(Me.OfficeDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.RegistryCheck)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.OfficeCheck)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1283, 154)
        Me.Panel1.TabIndex = 0
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CalendarFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(1121, 110)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(200, 21)
        Me.DateTimePicker2.TabIndex = 17
        Me.DateTimePicker2.Visible = False
        '
        'RegistryCheck
        '
        Me.RegistryCheck.AutoSize = True
        Me.RegistryCheck.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistryCheck.ForeColor = System.Drawing.Color.White
        Me.RegistryCheck.Location = New System.Drawing.Point(1189, 58)
        Me.RegistryCheck.Name = "RegistryCheck"
        Me.RegistryCheck.Size = New System.Drawing.Size(82, 18)
        Me.RegistryCheck.TabIndex = 12
        Me.RegistryCheck.Text = "REGISTRY"
        Me.RegistryCheck.UseVisualStyleBackColor = True
        Me.RegistryCheck.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(1175, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 14)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "COLUMNS"
        Me.Label8.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(1121, 82)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 21)
        Me.DateTimePicker1.TabIndex = 15
        Me.DateTimePicker1.Visible = False
        '
        'OfficeCheck
        '
        Me.OfficeCheck.AutoSize = True
        Me.OfficeCheck.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OfficeCheck.ForeColor = System.Drawing.Color.White
        Me.OfficeCheck.Location = New System.Drawing.Point(1189, 34)
        Me.OfficeCheck.Name = "OfficeCheck"
        Me.OfficeCheck.Size = New System.Drawing.Size(66, 18)
        Me.OfficeCheck.TabIndex = 9
        Me.OfficeCheck.Text = "ORIGIN"
        Me.OfficeCheck.UseVisualStyleBackColor = True
        Me.OfficeCheck.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.PanelDateCovered)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(519, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(596, 154)
        Me.Panel3.TabIndex = 8
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Controls.Add(Me.AcctType)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(243, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(353, 154)
        Me.Panel5.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(6, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(176, 17)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "MORE FILTER OPTIONS"
        '
        'AcctType
        '
        Me.AcctType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AcctType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcctType.FormattingEnabled = True
        Me.AcctType.Location = New System.Drawing.Point(148, 30)
        Me.AcctType.Name = "AcctType"
        Me.AcctType.Size = New System.Drawing.Size(183, 22)
        Me.AcctType.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightSalmon
        Me.Label3.Location = New System.Drawing.Point(20, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "SET ACCOUNT TYPE"
        '
        'PanelDateCovered
        '
        Me.PanelDateCovered.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.PanelDateCovered.Controls.Add(Me.ApplyDatebtn)
        Me.PanelDateCovered.Controls.Add(Me.Label6)
        Me.PanelDateCovered.Controls.Add(Me.Label4)
        Me.PanelDateCovered.Controls.Add(Me.Label5)
        Me.PanelDateCovered.Controls.Add(Me.Label11)
        Me.PanelDateCovered.Controls.Add(Me.ReportYr)
        Me.PanelDateCovered.Controls.Add(Me.Label9)
        Me.PanelDateCovered.Controls.Add(Me.DateFrom)
        Me.PanelDateCovered.Controls.Add(Me.DateTo)
        Me.PanelDateCovered.Controls.Add(Me.Label7)
        Me.PanelDateCovered.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelDateCovered.Location = New System.Drawing.Point(0, 0)
        Me.PanelDateCovered.Name = "PanelDateCovered"
        Me.PanelDateCovered.Size = New System.Drawing.Size(243, 154)
        Me.PanelDateCovered.TabIndex = 18
        '
        'ApplyDatebtn
        '
        Me.ApplyDatebtn.ActiveBorderThickness = 1
        Me.ApplyDatebtn.ActiveCornerRadius = 5
        Me.ApplyDatebtn.ActiveFillColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.ApplyDatebtn.ActiveForecolor = System.Drawing.Color.White
        Me.ApplyDatebtn.ActiveLineColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.ApplyDatebtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ApplyDatebtn.BackgroundImage = CType(resources.GetObject("ApplyDatebtn.BackgroundImage"), System.Drawing.Image)
        Me.ApplyDatebtn.ButtonText = "APPLY"
        Me.ApplyDatebtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApplyDatebtn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyDatebtn.ForeColor = System.Drawing.Color.White
        Me.ApplyDatebtn.IdleBorderThickness = 1
        Me.ApplyDatebtn.IdleCornerRadius = 5
        Me.ApplyDatebtn.IdleFillColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.ApplyDatebtn.IdleForecolor = System.Drawing.Color.White
        Me.ApplyDatebtn.IdleLineColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.ApplyDatebtn.Location = New System.Drawing.Point(164, 82)
        Me.ApplyDatebtn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ApplyDatebtn.Name = "ApplyDatebtn"
        Me.ApplyDatebtn.Size = New System.Drawing.Size(61, 35)
        Me.ApplyDatebtn.TabIndex = 18
        Me.ApplyDatebtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.LightSalmon
        Me.Label6.Location = New System.Drawing.Point(17, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 14)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "FROM"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.LightSalmon
        Me.Label4.Location = New System.Drawing.Point(17, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 14)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "YEAR"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(174, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "DATE COVERED FILTER"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(6, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "(Leave blank for current year)"
        '
        'ReportYr
        '
        Me.ReportYr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportYr.Location = New System.Drawing.Point(61, 91)
        Me.ReportYr.Name = "ReportYr"
        Me.ReportYr.Size = New System.Drawing.Size(61, 22)
        Me.ReportYr.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(6, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "(Use mm-dd only)"
        '
        'DateFrom
        '
        Me.DateFrom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateFrom.Location = New System.Drawing.Point(61, 31)
        Me.DateFrom.Name = "DateFrom"
        Me.DateFrom.Size = New System.Drawing.Size(61, 22)
        Me.DateFrom.TabIndex = 9
        '
        'DateTo
        '
        Me.DateTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTo.Location = New System.Drawing.Point(164, 31)
        Me.DateTo.Name = "DateTo"
        Me.DateTo.Size = New System.Drawing.Size(61, 22)
        Me.DateTo.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.LightSalmon
        Me.Label7.Location = New System.Drawing.Point(134, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 14)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "TO"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ExportBtn)
        Me.Panel2.Controls.Add(Me.ResetBtn)
        Me.Panel2.Controls.Add(Me.AllBtn)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Office)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.OfficeBtn)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.FilterText)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Sectors)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(519, 154)
        Me.Panel2.TabIndex = 7
        '
        'ExportBtn
        '
        Me.ExportBtn.ActiveBorderThickness = 1
        Me.ExportBtn.ActiveCornerRadius = 5
        Me.ExportBtn.ActiveFillColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.ExportBtn.ActiveForecolor = System.Drawing.Color.White
        Me.ExportBtn.ActiveLineColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.ExportBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.ExportBtn.BackgroundImage = CType(resources.GetObject("ExportBtn.BackgroundImage"), System.Drawing.Image)
        Me.ExportBtn.ButtonText = "EXPORT TO EXCEL"
        Me.ExportBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportBtn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportBtn.ForeColor = System.Drawing.Color.White
        Me.ExportBtn.IdleBorderThickness = 1
        Me.ExportBtn.IdleCornerRadius = 5
        Me.ExportBtn.IdleFillColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.ExportBtn.IdleForecolor = System.Drawing.Color.White
        Me.ExportBtn.IdleLineColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(186, Byte), Integer))
        Me.ExportBtn.Location = New System.Drawing.Point(362, 113)
        Me.ExportBtn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ExportBtn.Name = "ExportBtn"
        Me.ExportBtn.Size = New System.Drawing.Size(127, 35)
        Me.ExportBtn.TabIndex = 14
        Me.ExportBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResetBtn
        '
        Me.ResetBtn.ActiveBorderThickness = 1
        Me.ResetBtn.ActiveCornerRadius = 5
        Me.ResetBtn.ActiveFillColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(8, Byte), Integer))
        Me.ResetBtn.ActiveForecolor = System.Drawing.Color.White
        Me.ResetBtn.ActiveLineColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(8, Byte), Integer))
        Me.ResetBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.ResetBtn.BackgroundImage = CType(resources.GetObject("ResetBtn.BackgroundImage"), System.Drawing.Image)
        Me.ResetBtn.ButtonText = "RESET"
        Me.ResetBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetBtn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetBtn.ForeColor = System.Drawing.Color.White
        Me.ResetBtn.IdleBorderThickness = 1
        Me.ResetBtn.IdleCornerRadius = 5
        Me.ResetBtn.IdleFillColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(8, Byte), Integer))
        Me.ResetBtn.IdleForecolor = System.Drawing.Color.White
        Me.ResetBtn.IdleLineColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(8, Byte), Integer))
        Me.ResetBtn.Location = New System.Drawing.Point(170, 113)
        Me.ResetBtn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ResetBtn.Name = "ResetBtn"
        Me.ResetBtn.Size = New System.Drawing.Size(56, 35)
        Me.ResetBtn.TabIndex = 13
        Me.ResetBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AllBtn
        '
        Me.AllBtn.ActiveBorderThickness = 1
        Me.AllBtn.ActiveCornerRadius = 5
        Me.AllBtn.ActiveFillColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.AllBtn.ActiveForecolor = System.Drawing.Color.White
        Me.AllBtn.ActiveLineColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.AllBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.AllBtn.BackgroundImage = CType(resources.GetObject("AllBtn.BackgroundImage"), System.Drawing.Image)
        Me.AllBtn.ButtonText = "ALL"
        Me.AllBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AllBtn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllBtn.ForeColor = System.Drawing.Color.White
        Me.AllBtn.IdleBorderThickness = 1
        Me.AllBtn.IdleCornerRadius = 5
        Me.AllBtn.IdleFillColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.AllBtn.IdleForecolor = System.Drawing.Color.White
        Me.AllBtn.IdleLineColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.AllBtn.Location = New System.Drawing.Point(106, 113)
        Me.AllBtn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AllBtn.Name = "AllBtn"
        Me.AllBtn.Size = New System.Drawing.Size(56, 35)
        Me.AllBtn.TabIndex = 12
        Me.AllBtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(3, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 17)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "FILTER OPTIONS"
        '
        'Office
        '
        Me.Office.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Office.Location = New System.Drawing.Point(107, 29)
        Me.Office.Name = "Office"
        Me.Office.ReadOnly = True
        Me.Office.Size = New System.Drawing.Size(382, 22)
        Me.Office.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(53, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 14)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "OFFICE"
        '
        'OfficeBtn
        '
        Me.OfficeBtn.Location = New System.Drawing.Point(28, 20)
        Me.OfficeBtn.Name = "OfficeBtn"
        Me.OfficeBtn.Size = New System.Drawing.Size(0, 27)
        Me.OfficeBtn.TabIndex = 1
        Me.OfficeBtn.Text = "Button1"
        Me.OfficeBtn.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightSalmon
        Me.Label2.Location = New System.Drawing.Point(49, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "SECTOR"
        '
        'FilterText
        '
        Me.FilterText.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterText.Location = New System.Drawing.Point(107, 89)
        Me.FilterText.Name = "FilterText"
        Me.FilterText.Size = New System.Drawing.Size(382, 22)
        Me.FilterText.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightSalmon
        Me.Label1.Location = New System.Drawing.Point(56, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "FILTER"
        '
        'Sectors
        '
        Me.Sectors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sectors.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sectors.FormattingEnabled = True
        Me.Sectors.Location = New System.Drawing.Point(107, 59)
        Me.Sectors.Name = "Sectors"
        Me.Sectors.Size = New System.Drawing.Size(382, 22)
        Me.Sectors.TabIndex = 3
        '
        'RegistryFlowPanel
        '
        Me.RegistryFlowPanel.AutoScroll = True
        Me.RegistryFlowPanel.BackColor = System.Drawing.Color.White
        Me.RegistryFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RegistryFlowPanel.Location = New System.Drawing.Point(0, 154)
        Me.RegistryFlowPanel.Name = "RegistryFlowPanel"
        Me.RegistryFlowPanel.Size = New System.Drawing.Size(1283, 487)
        Me.RegistryFlowPanel.TabIndex = 2
        '
        'RegistryPanel
        '
        Me.RegistryPanel.AutoScroll = True
        Me.RegistryPanel.BackColor = System.Drawing.Color.White
        Me.RegistryPanel.Controls.Add(Me.TopPanel)
        Me.RegistryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RegistryPanel.Location = New System.Drawing.Point(0, 154)
        Me.RegistryPanel.Name = "RegistryPanel"
        Me.RegistryPanel.Size = New System.Drawing.Size(1283, 487)
        Me.RegistryPanel.TabIndex = 3
        Me.RegistryPanel.Visible = False
        '
        'TopPanel
        '
        Me.TopPanel.Controls.Add(Me.RegistryLabel)
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(1283, 30)
        Me.TopPanel.TabIndex = 2
        '
        'RegistryLabel
        '
        Me.RegistryLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.RegistryLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RegistryLabel.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistryLabel.ForeColor = System.Drawing.Color.White
        Me.RegistryLabel.Location = New System.Drawing.Point(0, 0)
        Me.RegistryLabel.Name = "RegistryLabel"
        Me.RegistryLabel.Size = New System.Drawing.Size(1283, 30)
        Me.RegistryLabel.TabIndex = 0
        Me.RegistryLabel.Text = "PERSONAL SERVICES"
        Me.RegistryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OfficeDG
        '
        Me.OfficeDG.AllowUserToAddRows = False
        Me.OfficeDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OfficeDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.OfficeDG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.OfficeDG.BackgroundColor = System.Drawing.Color.White
        Me.OfficeDG.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.OfficeDG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.OfficeDG.ColumnHeadersHeight = 30
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OfficeDG.DefaultCellStyle = DataGridViewCellStyle3
        Me.OfficeDG.Location = New System.Drawing.Point(108, 113)
        Me.OfficeDG.MultiSelect = False
        Me.OfficeDG.Name = "OfficeDG"
        Me.OfficeDG.ReadOnly = True
        Me.OfficeDG.RowHeadersVisible = False
        Me.OfficeDG.RowTemplate.Height = 30
        Me.OfficeDG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.OfficeDG.Size = New System.Drawing.Size(654, 321)
        Me.OfficeDG.TabIndex = 4
        Me.OfficeDG.Visible = False
        '
        'ReportBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1283, 641)
        Me.Controls.Add(Me.OfficeDG)
        Me.Controls.Add(Me.RegistryPanel)
        Me.Controls.Add(Me.RegistryFlowPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ReportBuilder"
        Me.Text = "REPORT BUILDER AND FILTER"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PanelDateCovered.ResumeLayout(False)
        Me.PanelDateCovered.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.RegistryPanel.ResumeLayout(False)
        Me.TopPanel.ResumeLayout(False)
        CType(Me.OfficeDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
