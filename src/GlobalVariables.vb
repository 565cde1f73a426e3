''' <summary>
''' Keeps application-wide state that any form can read or overwrite: the signed-in user, the system
''' office, and a selected office.
''' </summary>
Module GlobalVariables
    Public users_LoginSuperUser As Integer = 0
    Public users_ID As Integer = 0
    Public users_OfficeID As Integer = 0
    Public users_UserName As String
    Public users_Fullname As String
    Public users_OfficeName As String = Nothing
    Public users_Position As String
    Public users_AccessLevel As Integer = 0
    ''' <summary>
    ''' The system_ fields are separate from users_OfficeID, so the two offices can hold different
    ''' values.
    ''' </summary>
    Public system_OfficeID As Integer = 0
    Public system_Officename As String = Nothing
    Public system_OfficeHeadPos As String
    Public system_OfficeHeadPersonnel As String = Nothing

    Public g_AccountType As String = Nothing
    Public g_officeid As Integer = 0
    Public UCAppropriation As Windows.Forms.UserControl
    Public g_subofficeid As Integer
    Public g_officetypeid As Integer
    Public g_officename As String
    Public g_officecode_acctg As String
    Public g_officecode_pbo As String
    ''' <summary>
    ''' These three have no declared type, so they are Object and accept any value.
    ''' </summary>
    Public g_office_accounttypeid
    Public g_office_sectorid
    Public g_office_subsectorid
End Module
