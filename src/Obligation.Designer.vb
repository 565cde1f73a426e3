<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Obligation
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.OBRLists = New System.Windows.Forms.TextBox()
        Me.ObligationDG = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.AdvancePanel = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.OBRFlow = New System.Windows.Forms.FlowLayoutPanel()
        Me.CreateVoucherBtn = New System.Windows.Forms.Button()
        Me.ClearOBR = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ScanPanel = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelRow = New System.Windows.Forms.Panel()
        Me.ScanFind = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ServerDateLabel = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.ObligationDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.AdvancePanel.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ScanPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel1.Controls.Add(Me.ObligationDG)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1073, 603)
        Me.Panel1.TabIndex = 4
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.OBRLists)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(339, 375)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(458, 100)
        Me.FlowLayoutPanel1.TabIndex = 8
        Me.FlowLayoutPanel1.Visible = False
        '
        'OBRLists
        '
        Me.OBRLists.BackColor = System.Drawing.Color.Blue
        Me.OBRLists.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OBRLists.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OBRLists.Location = New System.Drawing.Point(3, 3)
        Me.OBRLists.Multiline = True
        Me.OBRLists.Name = "OBRLists"
        Me.OBRLists.Size = New System.Drawing.Size(124, 36)
        Me.OBRLists.TabIndex = 7
        '
        'ObligationDG
        '
        Me.ObligationDG.AllowUserToAddRows = False
        Me.ObligationDG.AllowUserToDeleteRows = False
        Me.ObligationDG.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObligationDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.ObligationDG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ObligationDG.BackgroundColor = System.Drawing.Color.White
        Me.ObligationDG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ObligationDG.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ObligationDG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.ObligationDG.ColumnHeadersHeight = 35
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ObligationDG.DefaultCellStyle = DataGridViewCellStyle8
        Me.ObligationDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ObligationDG.Location = New System.Drawing.Point(0, 141)
        Me.ObligationDG.Name = "ObligationDG"
        Me.ObligationDG.RowHeadersVisible = False
        Me.ObligationDG.RowTemplate.Height = 35
        Me.ObligationDG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ObligationDG.Size = New System.Drawing.Size(1073, 462)
        Me.ObligationDG.TabIndex = 1
        Me.ObligationDG.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.AdvancePanel)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.ScanPanel)
        Me.Panel3.Controls.Add(Me.ServerDateLabel)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1073, 141)
        Me.Panel3.TabIndex = 3
        '
        'AdvancePanel
        '
        Me.AdvancePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AdvancePanel.Controls.Add(Me.Panel5)
        Me.AdvancePanel.Location = New System.Drawing.Point(149, 26)
        Me.AdvancePanel.Name = "AdvancePanel"
        Me.AdvancePanel.Size = New System.Drawing.Size(923, 112)
        Me.AdvancePanel.TabIndex = 6
        Me.AdvancePanel.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel5.Controls.Add(Me.ClearOBR)
        Me.Panel5.Controls.Add(Me.CreateVoucherBtn)
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(923, 112)
        Me.Panel5.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.OBRFlow)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(160, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(763, 112)
        Me.Panel4.TabIndex = 3
        '
        'OBRFlow
        '
        Me.OBRFlow.AutoScroll = True
        Me.OBRFlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OBRFlow.Location = New System.Drawing.Point(0, 0)
        Me.OBRFlow.Name = "OBRFlow"
        Me.OBRFlow.Size = New System.Drawing.Size(763, 112)
        Me.OBRFlow.TabIndex = 0
        '
        'CreateVoucherBtn
        '
        Me.CreateVoucherBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CreateVoucherBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CreateVoucherBtn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateVoucherBtn.ForeColor = System.Drawing.Color.White
        Me.CreateVoucherBtn.Location = New System.Drawing.Point(35, 24)
        Me.CreateVoucherBtn.Name = "CreateVoucherBtn"
        Me.CreateVoucherBtn.Size = New System.Drawing.Size(93, 39)
        Me.CreateVoucherBtn.TabIndex = 0
        Me.CreateVoucherBtn.Text = "CREATE VOUCHER"
        Me.CreateVoucherBtn.UseVisualStyleBackColor = False
        '
        'ClearOBR
        '
        Me.ClearOBR.BackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(12, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClearOBR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearOBR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearOBR.ForeColor = System.Drawing.Color.White
        Me.ClearOBR.Location = New System.Drawing.Point(35, 64)
        Me.ClearOBR.Name = "ClearOBR"
        Me.ClearOBR.Size = New System.Drawing.Size(93, 39)
        Me.ClearOBR.TabIndex = 1
        Me.ClearOBR.Text = "CLEAR OBR"
        Me.ClearOBR.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 112)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "ADVANCED OPTION"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(0, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1073, 39)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "OBR DOCUMENT LIST"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScanPanel
        '
        Me.ScanPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScanPanel.Controls.Add(Me.Panel2)
        Me.ScanPanel.Controls.Add(Me.Label1)
        Me.ScanPanel.Location = New System.Drawing.Point(0, 99)
        Me.ScanPanel.Name = "ScanPanel"
        Me.ScanPanel.Size = New System.Drawing.Size(143, 39)
        Me.ScanPanel.TabIndex = 1
        Me.ScanPanel.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PanelRow)
        Me.Panel2.Controls.Add(Me.ScanFind)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(127, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(16, 39)
        Me.Panel2.TabIndex = 2
        '
        'PanelRow
        '
        Me.PanelRow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.PanelRow.Location = New System.Drawing.Point(3, 27)
        Me.PanelRow.Name = "PanelRow"
        Me.PanelRow.Size = New System.Drawing.Size(10, 1)
        Me.PanelRow.TabIndex = 4
        '
        'ScanFind
        '
        Me.ScanFind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScanFind.BackColor = System.Drawing.Color.White
        Me.ScanFind.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ScanFind.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanFind.Location = New System.Drawing.Point(3, 10)
        Me.ScanFind.Name = "ScanFind"
        Me.ScanFind.Size = New System.Drawing.Size(10, 17)
        Me.ScanFind.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 39)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "SCAN / SEARCH"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ServerDateLabel
        '
        Me.ServerDateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.ServerDateLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ServerDateLabel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerDateLabel.ForeColor = System.Drawing.Color.White
        Me.ServerDateLabel.Location = New System.Drawing.Point(0, 0)
        Me.ServerDateLabel.Name = "ServerDateLabel"
        Me.ServerDateLabel.Size = New System.Drawing.Size(1073, 25)
        Me.ServerDateLabel.TabIndex = 2
        Me.ServerDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Obligation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Name = "Obligation"
        Me.Size = New System.Drawing.Size(1073, 603)
        Me.Panel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.ObligationDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.AdvancePanel.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ScanPanel.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents ObligationDG As DataGridView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ServerDateLabel As Label
    Friend WithEvents ScanPanel As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PanelRow As Panel
    Friend WithEvents ScanFind As TextBox
    Friend WithEvents AdvancePanel As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents OBRFlow As FlowLayoutPanel
    Friend WithEvents CreateVoucherBtn As Button
    Friend WithEvents ClearOBR As Button
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents OBRLists As TextBox
End Class
