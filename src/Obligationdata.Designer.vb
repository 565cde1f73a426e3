<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Obligationdata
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Obligationdata))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.Panel1 = New Panel()
        Me.Panel6 = New Panel()
        Me.Particulars = New TextBox()
        Me.Label1 = New Label()
        Me.Panel7 = New Panel()
        Me.Panel5 = New Panel()
        Me.Payee = New TextBox()
        Me.Label2 = New Label()
        Me.Panel13 = New Panel()
        Me.Panel2 = New Panel()
        Me.Panel11 = New Panel()
        Me.BunifuThinButton22 = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.Label6 = New Label()
        Me.Panel14 = New Panel()
        Me.Note = New TextBox()
        Me.Panel3 = New Panel()
        Me.ExitBtn = New Button()
        Me.Panel4 = New Panel()
        Me.Panel16 = New Panel()
        Me.BudgetYear = New TextBox()
        Me.Label7 = New Label()
        Me.Panel10 = New Panel()
        Me.Status = New TextBox()
        Me.Label5 = New Label()
        Me.Panel9 = New Panel()
        Me.TotalAmount = New TextBox()
        Me.Label4 = New Label()
        Me.Panel8 = New Panel()
        Me.OBR = New TextBox()
        Me.Label3 = New Label()
        Me.Panel12 = New Panel()
        Me.ContentPanel = New Panel()
        Me.DisbursementDG = New DataGridView()
        Me.Panel15 = New Panel()
        Me.BunifuThinButton21 = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.Panel21 = New Panel()
        Me.TotalDVAmt = New TextBox()
        Me.Label10 = New Label()
        Me.Panel20 = New Panel()
        Me.DVDate = New TextBox()
        Me.Label9 = New Label()
        Me.Panel19 = New Panel()
        Me.DVnumber = New TextBox()
        Me.Label8 = New Label()
        Me.Panel18 = New Panel()
        Me.Panel17 = New Panel()
        Me.VoucherDG = New DataGridView()
        Me.Panel22 = New Panel()
        Me.DVOBRBtn = New Bunifu.Framework.UI.BunifuThinButton2()
        Me.DVLabel = New Label()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        CType(Me.DisbursementDG, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.VoucherDG, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel13)
        Me.Panel1.Dock = DockStyle.Top
        Me.Panel1.Location = New Point(0, 77)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(1424, 41)
        Me.Panel1.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Particulars)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Dock = DockStyle.Fill
        Me.Panel6.Location = New Point(609, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New Size(815, 40)
        Me.Panel6.TabIndex = 1
        '
        'Particulars
        '
        Me.Particulars.BorderStyle = BorderStyle.None
        Me.Particulars.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Particulars.Location = New Point(105, 11)
        Me.Particulars.Name = "Particulars"
        Me.Particulars.Size = New Size(562, 16)
        Me.Particulars.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = SystemColors.Control
        Me.Label1.Dock = DockStyle.Left
        Me.Label1.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(100, 40)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "PARTICULARS"
        Me.Label1.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.Dock = DockStyle.Left
        Me.Panel7.Location = New Point(592, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New Size(17, 40)
        Me.Panel7.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Payee)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Dock = DockStyle.Left
        Me.Panel5.Location = New Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New Size(592, 40)
        Me.Panel5.TabIndex = 0
        '
        'Payee
        '
        Me.Payee.BorderStyle = BorderStyle.None
        Me.Payee.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Payee.Location = New Point(60, 11)
        Me.Payee.Name = "Payee"
        Me.Payee.Size = New Size(523, 16)
        Me.Payee.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = SystemColors.Control
        Me.Label2.Dock = DockStyle.Left
        Me.Label2.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(55, 40)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "PAYEE"
        Me.Label2.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.BackColor = SystemColors.ControlDark
        Me.Panel13.Dock = DockStyle.Bottom
        Me.Panel13.Location = New Point(0, 40)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New Size(1424, 1)
        Me.Panel13.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel11)
        Me.Panel2.Dock = DockStyle.Top
        Me.Panel2.Location = New Point(0, 118)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New Size(1424, 41)
        Me.Panel2.TabIndex = 1
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.BunifuThinButton22)
        Me.Panel11.Controls.Add(Me.Label6)
        Me.Panel11.Controls.Add(Me.Panel14)
        Me.Panel11.Controls.Add(Me.Note)
        Me.Panel11.Dock = DockStyle.Fill
        Me.Panel11.Location = New Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New Size(1424, 41)
        Me.Panel11.TabIndex = 3
        '
        'BunifuThinButton22
        '
        Me.BunifuThinButton22.ActiveBorderThickness = 5
        Me.BunifuThinButton22.ActiveCornerRadius = 5
        Me.BunifuThinButton22.ActiveFillColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.BunifuThinButton22.ActiveForecolor = Color.White
        Me.BunifuThinButton22.ActiveLineColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.BunifuThinButton22.BackColor = Color.White
        Me.BunifuThinButton22.BackgroundImage = CType(resources.GetObject("BunifuThinButton22.BackgroundImage"), Image)
        Me.BunifuThinButton22.ButtonText = "Update Note"
        Me.BunifuThinButton22.Cursor = Cursors.Hand
        Me.BunifuThinButton22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.BunifuThinButton22.ForeColor = Color.White
        Me.BunifuThinButton22.IdleBorderThickness = 5
        Me.BunifuThinButton22.IdleCornerRadius = 5
        Me.BunifuThinButton22.IdleFillColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.BunifuThinButton22.IdleForecolor = Color.White
        Me.BunifuThinButton22.IdleLineColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.BunifuThinButton22.Location = New Point(1283, -5)
        Me.BunifuThinButton22.Margin = New Padding(4, 6, 4, 6)
        Me.BunifuThinButton22.Name = "BunifuThinButton22"
        Me.BunifuThinButton22.Size = New Size(113, 50)
        Me.BunifuThinButton22.TabIndex = 8
        Me.BunifuThinButton22.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = SystemColors.Control
        Me.Label6.Dock = DockStyle.Left
        Me.Label6.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(55, 40)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "NOTE"
        Me.Label6.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel14
        '
        Me.Panel14.BackColor = SystemColors.ControlDark
        Me.Panel14.Dock = DockStyle.Bottom
        Me.Panel14.Location = New Point(0, 40)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New Size(1424, 1)
        Me.Panel14.TabIndex = 6
        '
        'Note
        '
        Me.Note.BorderStyle = BorderStyle.None
        Me.Note.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Note.Location = New Point(61, 12)
        Me.Note.Name = "Note"
        Me.Note.Size = New Size(1215, 16)
        Me.Note.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ExitBtn)
        Me.Panel3.Dock = DockStyle.Top
        Me.Panel3.Location = New Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New Size(1424, 40)
        Me.Panel3.TabIndex = 2
        '
        'ExitBtn
        '
        Me.ExitBtn.Location = New Point(1205, 0)
        Me.ExitBtn.Name = "ExitBtn"
        Me.ExitBtn.Size = New Size(83, 40)
        Me.ExitBtn.TabIndex = 0
        Me.ExitBtn.Text = "CLOSE"
        Me.ExitBtn.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel16)
        Me.Panel4.Controls.Add(Me.Panel10)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Dock = DockStyle.Top
        Me.Panel4.Location = New Point(0, 40)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New Size(1424, 37)
        Me.Panel4.TabIndex = 3
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.BudgetYear)
        Me.Panel16.Controls.Add(Me.Label7)
        Me.Panel16.Dock = DockStyle.Left
        Me.Panel16.Location = New Point(609, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New Size(236, 36)
        Me.Panel16.TabIndex = 6
        '
        'BudgetYear
        '
        Me.BudgetYear.BorderStyle = BorderStyle.None
        Me.BudgetYear.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.BudgetYear.Location = New Point(105, 10)
        Me.BudgetYear.Name = "BudgetYear"
        Me.BudgetYear.Size = New Size(119, 16)
        Me.BudgetYear.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.BackColor = SystemColors.Control
        Me.Label7.Dock = DockStyle.Left
        Me.Label7.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Size(100, 36)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "BUDGET YEAR"
        Me.Label7.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Status)
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Dock = DockStyle.Left
        Me.Panel10.Location = New Point(392, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New Size(217, 36)
        Me.Panel10.TabIndex = 2
        '
        'Status
        '
        Me.Status.BorderStyle = BorderStyle.None
        Me.Status.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Status.Location = New Point(72, 10)
        Me.Status.Name = "Status"
        Me.Status.Size = New Size(119, 16)
        Me.Status.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = SystemColors.Control
        Me.Label5.Dock = DockStyle.Left
        Me.Label5.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(66, 36)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "STATUS"
        Me.Label5.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.TotalAmount)
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.Dock = DockStyle.Left
        Me.Panel9.Location = New Point(202, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New Size(190, 36)
        Me.Panel9.TabIndex = 1
        '
        'TotalAmount
        '
        Me.TotalAmount.BorderStyle = BorderStyle.None
        Me.TotalAmount.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.TotalAmount.Location = New Point(81, 10)
        Me.TotalAmount.Name = "TotalAmount"
        Me.TotalAmount.Size = New Size(104, 16)
        Me.TotalAmount.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.BackColor = SystemColors.Control
        Me.Label4.Dock = DockStyle.Left
        Me.Label4.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(80, 36)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "TOTAL"
        Me.Label4.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.OBR)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Dock = DockStyle.Left
        Me.Panel8.Location = New Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New Size(202, 36)
        Me.Panel8.TabIndex = 0
        '
        'OBR
        '
        Me.OBR.BorderStyle = BorderStyle.None
        Me.OBR.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.OBR.Location = New Point(61, 10)
        Me.OBR.Name = "OBR"
        Me.OBR.Size = New Size(134, 16)
        Me.OBR.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = SystemColors.Control
        Me.Label3.Dock = DockStyle.Left
        Me.Label3.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(55, 36)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "OBR"
        Me.Label3.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.BackColor = SystemColors.ControlDark
        Me.Panel12.Dock = DockStyle.Bottom
        Me.Panel12.Location = New Point(0, 36)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New Size(1424, 1)
        Me.Panel12.TabIndex = 5
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.DisbursementDG)
        Me.ContentPanel.Dock = DockStyle.Top
        Me.ContentPanel.Location = New Point(0, 201)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New Size(1424, 297)
        Me.ContentPanel.TabIndex = 4
        '
        'DisbursementDG
        '
        Me.DisbursementDG.AllowUserToAddRows = False
        Me.DisbursementDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = SystemColors.Control
        DataGridViewCellStyle1.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.DisbursementDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DisbursementDG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.DisbursementDG.BackgroundColor = Color.White
        Me.DisbursementDG.BorderStyle = BorderStyle.None
        Me.DisbursementDG.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = SystemColors.Control
        DataGridViewCellStyle2.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.[True]
        Me.DisbursementDG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DisbursementDG.ColumnHeadersHeight = 35
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = SystemColors.Window
        DataGridViewCellStyle3.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.[False]
        Me.DisbursementDG.DefaultCellStyle = DataGridViewCellStyle3
        Me.DisbursementDG.Dock = DockStyle.Fill
        Me.DisbursementDG.Location = New Point(0, 0)
        Me.DisbursementDG.Name = "DisbursementDG"
        Me.DisbursementDG.RowHeadersVisible = False
        Me.DisbursementDG.RowTemplate.Height = 35
        Me.DisbursementDG.SelectionMode = DataGridViewSelectionMode.CellSelect
        Me.DisbursementDG.Size = New Size(1424, 297)
        Me.DisbursementDG.TabIndex = 0
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.BunifuThinButton21)
        Me.Panel15.Controls.Add(Me.Panel21)
        Me.Panel15.Controls.Add(Me.Panel20)
        Me.Panel15.Controls.Add(Me.Panel19)
        Me.Panel15.Dock = DockStyle.Top
        Me.Panel15.Location = New Point(0, 159)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New Size(1424, 42)
        Me.Panel15.TabIndex = 5
        '
        'BunifuThinButton21
        '
        Me.BunifuThinButton21.ActiveBorderThickness = 5
        Me.BunifuThinButton21.ActiveCornerRadius = 5
        Me.BunifuThinButton21.ActiveFillColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.BunifuThinButton21.ActiveForecolor = Color.White
        Me.BunifuThinButton21.ActiveLineColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.BunifuThinButton21.BackColor = Color.White
        Me.BunifuThinButton21.BackgroundImage = CType(resources.GetObject("BunifuThinButton21.BackgroundImage"), Image)
        Me.BunifuThinButton21.ButtonText = "Save New DV"
        Me.BunifuThinButton21.Cursor = Cursors.Hand
        Me.BunifuThinButton21.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.BunifuThinButton21.ForeColor = Color.White
        Me.BunifuThinButton21.IdleBorderThickness = 5
        Me.BunifuThinButton21.IdleCornerRadius = 5
        Me.BunifuThinButton21.IdleFillColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.BunifuThinButton21.IdleForecolor = Color.White
        Me.BunifuThinButton21.IdleLineColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.BunifuThinButton21.Location = New Point(922, -4)
        Me.BunifuThinButton21.Margin = New Padding(4, 6, 4, 6)
        Me.BunifuThinButton21.Name = "BunifuThinButton21"
        Me.BunifuThinButton21.Size = New Size(113, 50)
        Me.BunifuThinButton21.TabIndex = 7
        Me.BunifuThinButton21.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel21
        '
        Me.Panel21.BackColor = Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Panel21.Controls.Add(Me.TotalDVAmt)
        Me.Panel21.Controls.Add(Me.Label10)
        Me.Panel21.Dock = DockStyle.Left
        Me.Panel21.Location = New Point(564, 0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New Size(333, 42)
        Me.Panel21.TabIndex = 5
        '
        'TotalDVAmt
        '
        Me.TotalDVAmt.BackColor = Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.TotalDVAmt.BorderStyle = BorderStyle.None
        Me.TotalDVAmt.Font = New Font("Tahoma", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.TotalDVAmt.Location = New Point(193, 11)
        Me.TotalDVAmt.Name = "TotalDVAmt"
        Me.TotalDVAmt.Size = New Size(137, 20)
        Me.TotalDVAmt.TabIndex = 2
        Me.TotalDVAmt.TextAlign = HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label10.Dock = DockStyle.Left
        Me.Label10.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = Color.White
        Me.Label10.Location = New Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Size(187, 42)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "DISBURSEMENT VOUCHER TOTAL AMOUNT"
        Me.Label10.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel20
        '
        Me.Panel20.BackColor = Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Panel20.Controls.Add(Me.DVDate)
        Me.Panel20.Controls.Add(Me.Label9)
        Me.Panel20.Dock = DockStyle.Left
        Me.Panel20.Location = New Point(282, 0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New Size(282, 42)
        Me.Panel20.TabIndex = 4
        '
        'DVDate
        '
        Me.DVDate.BackColor = Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.DVDate.BorderStyle = BorderStyle.None
        Me.DVDate.Font = New Font("Tahoma", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.DVDate.Location = New Point(140, 11)
        Me.DVDate.Name = "DVDate"
        Me.DVDate.Size = New Size(137, 20)
        Me.DVDate.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label9.Dock = DockStyle.Left
        Me.Label9.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = Color.White
        Me.Label9.Location = New Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New Size(134, 42)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "DISBURSEMENT VOUCHER DATE"
        Me.Label9.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel19
        '
        Me.Panel19.BackColor = Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Panel19.Controls.Add(Me.DVnumber)
        Me.Panel19.Controls.Add(Me.Label8)
        Me.Panel19.Dock = DockStyle.Left
        Me.Panel19.Location = New Point(0, 0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New Size(282, 42)
        Me.Panel19.TabIndex = 3
        '
        'DVnumber
        '
        Me.DVnumber.BackColor = Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.DVnumber.BorderStyle = BorderStyle.None
        Me.DVnumber.Font = New Font("Tahoma", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.DVnumber.Location = New Point(140, 11)
        Me.DVnumber.Name = "DVnumber"
        Me.DVnumber.Size = New Size(137, 20)
        Me.DVnumber.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label8.Dock = DockStyle.Left
        Me.Label8.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = Color.White
        Me.Label8.Location = New Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(134, 42)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "DISBURSEMENT VOUCHER NUMBER"
        Me.Label8.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel18
        '
        Me.Panel18.BackColor = SystemColors.ControlDark
        Me.Panel18.Dock = DockStyle.Top
        Me.Panel18.Location = New Point(0, 40)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New Size(1424, 1)
        Me.Panel18.TabIndex = 6
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.VoucherDG)
        Me.Panel17.Controls.Add(Me.Panel18)
        Me.Panel17.Controls.Add(Me.Panel22)
        Me.Panel17.Dock = DockStyle.Top
        Me.Panel17.Location = New Point(0, 498)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New Size(1424, 266)
        Me.Panel17.TabIndex = 6
        '
        'VoucherDG
        '
        Me.VoucherDG.AllowUserToAddRows = False
        Me.VoucherDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = SystemColors.Control
        DataGridViewCellStyle4.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.VoucherDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.VoucherDG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.VoucherDG.BackgroundColor = Color.White
        Me.VoucherDG.BorderStyle = BorderStyle.None
        Me.VoucherDG.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = SystemColors.Control
        DataGridViewCellStyle5.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = DataGridViewTriState.[True]
        Me.VoucherDG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.VoucherDG.ColumnHeadersHeight = 35
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = SystemColors.Window
        DataGridViewCellStyle6.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = DataGridViewTriState.[False]
        Me.VoucherDG.DefaultCellStyle = DataGridViewCellStyle6
        Me.VoucherDG.Dock = DockStyle.Fill
        Me.VoucherDG.Location = New Point(0, 41)
        Me.VoucherDG.Name = "VoucherDG"
        Me.VoucherDG.RowHeadersVisible = False
        Me.VoucherDG.RowTemplate.Height = 35
        Me.VoucherDG.SelectionMode = DataGridViewSelectionMode.CellSelect
        Me.VoucherDG.Size = New Size(1424, 225)
        Me.VoucherDG.TabIndex = 7
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.DVOBRBtn)
        Me.Panel22.Controls.Add(Me.DVLabel)
        Me.Panel22.Dock = DockStyle.Top
        Me.Panel22.Location = New Point(0, 0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New Size(1424, 40)
        Me.Panel22.TabIndex = 8
        '
        'DVOBRBtn
        '
        Me.DVOBRBtn.ActiveBorderThickness = 5
        Me.DVOBRBtn.ActiveCornerRadius = 5
        Me.DVOBRBtn.ActiveFillColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DVOBRBtn.ActiveForecolor = Color.White
        Me.DVOBRBtn.ActiveLineColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DVOBRBtn.BackColor = Color.White
        Me.DVOBRBtn.BackgroundImage = CType(resources.GetObject("DVOBRBtn.BackgroundImage"), Image)
        Me.DVOBRBtn.ButtonText = ""
        Me.DVOBRBtn.Cursor = Cursors.Hand
        Me.DVOBRBtn.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.DVOBRBtn.ForeColor = Color.White
        Me.DVOBRBtn.IdleBorderThickness = 5
        Me.DVOBRBtn.IdleCornerRadius = 5
        Me.DVOBRBtn.IdleFillColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DVOBRBtn.IdleForecolor = Color.White
        Me.DVOBRBtn.IdleLineColor = Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DVOBRBtn.Location = New Point(240, -5)
        Me.DVOBRBtn.Margin = New Padding(4, 6, 4, 6)
        Me.DVOBRBtn.Name = "DVOBRBtn"
        Me.DVOBRBtn.Size = New Size(166, 50)
        Me.DVOBRBtn.TabIndex = 6
        Me.DVOBRBtn.TextAlign = ContentAlignment.MiddleCenter
        '
        'DVLabel
        '
        Me.DVLabel.BackColor = SystemColors.Control
        Me.DVLabel.Dock = DockStyle.Left
        Me.DVLabel.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.DVLabel.Location = New Point(0, 0)
        Me.DVLabel.Name = "DVLabel"
        Me.DVLabel.Size = New Size(233, 40)
        Me.DVLabel.TabIndex = 2
        Me.DVLabel.Text = "DISBURSEMENT VOUCHERS OF OBR: "
        Me.DVLabel.TextAlign = ContentAlignment.MiddleLeft
        '
        'Obligationdata
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.White
        Me.ClientSize = New Size(1424, 823)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Obligationdata"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        CType(Me.DisbursementDG, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        CType(Me.VoucherDG, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Payee As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Particulars As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Note As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Status As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents TotalAmount As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents OBR As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents ContentPanel As Panel
    Friend WithEvents DisbursementDG As DataGridView
    Friend WithEvents Panel16 As Panel
    Friend WithEvents BudgetYear As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel19 As Panel
    Friend WithEvents DVnumber As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel20 As Panel
    Friend WithEvents DVDate As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ExitBtn As Button
    Friend WithEvents Panel21 As Panel
    Friend WithEvents TotalDVAmt As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents DVOBRBtn As Bunifu.Framework.UI.BunifuThinButton2
    Friend WithEvents VoucherDG As DataGridView
    Friend WithEvents Panel22 As Panel
    Friend WithEvents DVLabel As Label
    Friend WithEvents BunifuThinButton21 As Bunifu.Framework.UI.BunifuThinButton2
    Friend WithEvents BunifuThinButton22 As Bunifu.Framework.UI.BunifuThinButton2
End Class
