<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AugmentationView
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ExitBtn = New Bunifu.Framework.UI.BunifuImageButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AugmentationDG = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.SourceDG = New System.Windows.Forms.DataGridView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.SourceLabel = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TargetDG = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TargetLabel = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.ExitBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.AugmentationDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.SourceDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.TargetDG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ExitBtn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1399, 38)
        Me.Panel1.TabIndex = 1
        '
        'ExitBtn
        '
        Me.ExitBtn.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ExitBtn.Image = Global.Accounting_Finance_Management.My.Resources.Resources.Logout
        Me.ExitBtn.ImageActive = Nothing
        Me.ExitBtn.Location = New System.Drawing.Point(1361, 3)
        Me.ExitBtn.Name = "ExitBtn"
        Me.ExitBtn.Size = New System.Drawing.Size(35, 32)
        Me.ExitBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ExitBtn.TabIndex = 0
        Me.ExitBtn.TabStop = False
        Me.ExitBtn.Zoom = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 38)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1399, 58)
        Me.Panel2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1399, 58)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "AUGMENTATION RECORDS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AugmentationDG
        '
        Me.AugmentationDG.AllowUserToAddRows = False
        Me.AugmentationDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        Me.AugmentationDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.AugmentationDG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.AugmentationDG.BackgroundColor = System.Drawing.Color.White
        Me.AugmentationDG.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.AugmentationDG.ColumnHeadersHeight = 35
        Me.AugmentationDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AugmentationDG.Location = New System.Drawing.Point(0, 0)
        Me.AugmentationDG.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.AugmentationDG.Name = "AugmentationDG"
        Me.AugmentationDG.ReadOnly = True
        Me.AugmentationDG.RowHeadersVisible = False
        Me.AugmentationDG.RowTemplate.Height = 35
        Me.AugmentationDG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.AugmentationDG.Size = New System.Drawing.Size(1333, 722)
        Me.AugmentationDG.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.AugmentationDG)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 96)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1333, 722)
        Me.Panel3.TabIndex = 4
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.SourceDG)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(1333, 96)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(66, 431)
        Me.Panel4.TabIndex = 5
        '
        'SourceDG
        '
        Me.SourceDG.AllowUserToAddRows = False
        Me.SourceDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.SourceDG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SourceDG.BackgroundColor = System.Drawing.Color.White
        Me.SourceDG.ColumnHeadersHeight = 35
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SourceDG.DefaultCellStyle = DataGridViewCellStyle11
        Me.SourceDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SourceDG.Location = New System.Drawing.Point(0, 58)
        Me.SourceDG.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SourceDG.Name = "SourceDG"
        Me.SourceDG.ReadOnly = True
        Me.SourceDG.RowHeadersVisible = False
        Me.SourceDG.RowTemplate.Height = 35
        Me.SourceDG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.SourceDG.Size = New System.Drawing.Size(66, 373)
        Me.SourceDG.TabIndex = 4
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.SourceLabel)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(66, 58)
        Me.Panel6.TabIndex = 3
        '
        'SourceLabel
        '
        Me.SourceLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.SourceLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SourceLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceLabel.ForeColor = System.Drawing.Color.White
        Me.SourceLabel.Location = New System.Drawing.Point(0, 0)
        Me.SourceLabel.Name = "SourceLabel"
        Me.SourceLabel.Size = New System.Drawing.Size(66, 58)
        Me.SourceLabel.TabIndex = 0
        Me.SourceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TargetDG)
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1333, 527)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(66, 291)
        Me.Panel5.TabIndex = 6
        '
        'TargetDG
        '
        Me.TargetDG.AllowUserToAddRows = False
        Me.TargetDG.AllowUserToDeleteRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetDG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.TargetDG.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.TargetDG.BackgroundColor = System.Drawing.Color.White
        Me.TargetDG.ColumnHeadersHeight = 35
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TargetDG.DefaultCellStyle = DataGridViewCellStyle13
        Me.TargetDG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TargetDG.Location = New System.Drawing.Point(0, 58)
        Me.TargetDG.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TargetDG.Name = "TargetDG"
        Me.TargetDG.ReadOnly = True
        Me.TargetDG.RowHeadersVisible = False
        Me.TargetDG.RowTemplate.Height = 35
        Me.TargetDG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.TargetDG.Size = New System.Drawing.Size(66, 233)
        Me.TargetDG.TabIndex = 6
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.TargetLabel)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(66, 58)
        Me.Panel7.TabIndex = 5
        '
        'TargetLabel
        '
        Me.TargetLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.TargetLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TargetLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetLabel.ForeColor = System.Drawing.Color.White
        Me.TargetLabel.Location = New System.Drawing.Point(0, 0)
        Me.TargetLabel.Name = "TargetLabel"
        Me.TargetLabel.Size = New System.Drawing.Size(66, 58)
        Me.TargetLabel.TabIndex = 0
        Me.TargetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AugmentationView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1399, 818)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AugmentationView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        CType(Me.ExitBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.AugmentationDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.SourceDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.TargetDG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents AugmentationDG As DataGridView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents SourceDG As DataGridView
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents TargetDG As DataGridView
    Friend WithEvents Panel7 As Panel
    Friend WithEvents SourceLabel As Label
    Friend WithEvents TargetLabel As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ExitBtn As Bunifu.Framework.UI.BunifuImageButton
End Class
