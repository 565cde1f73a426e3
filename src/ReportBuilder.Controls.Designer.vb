Partial Class ReportBuilder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As Panel
    Friend WithEvents FilterText As TextBox
    Friend WithEvents OfficeBtn As Button
    Friend WithEvents Sectors As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ReportYr As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents AcctType As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents DateTo As TextBox
    Friend WithEvents DateFrom As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents RegistryCheck As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents OfficeCheck As CheckBox
    Friend WithEvents RegistryFlowPanel As FlowLayoutPanel
    Friend WithEvents RegistryPanel As Panel
    Friend WithEvents TopPanel As Panel
    Friend WithEvents RegistryLabel As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label9 As Label
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents OfficeDG As DataGridView
    Friend WithEvents Office As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents PanelDateCovered As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ExportBtn As Bunifu.Framework.UI.BunifuThinButton2
    Friend WithEvents ResetBtn As Bunifu.Framework.UI.BunifuThinButton2
    Friend WithEvents AllBtn As Bunifu.Framework.UI.BunifuThinButton2
    Friend WithEvents ApplyDatebtn As Bunifu.Framework.UI.BunifuThinButton2
End Class
