''' <summary>
''' The tables that the screens read, cached from the database by Main, and the database server's
''' date and time when they were loaded.
''' </summary>
Module InitializeTables
    ''' <summary>
    ''' Keeps in-memory copies of database tables and views as shared fields, plus the server's date
    ''' and time. Each field starts as an empty DataTable, so a screen that reads one before Main
    ''' runs finds no rows rather than Nothing. Main reads the server's NOW() into serverdate first.
    ''' It then replaces every field with all the rows of the table or view of the same name. The
    ''' screens filter these copies in memory; ObligationQueue, for example, sends serverdate as a
    ''' report's end date.
    ''' </summary>
    Public gl_users As New DataTable
    Public gl_offices As New DataTable
    Public gl_accounts As New DataTable
    Public gl_sectors As New DataTable
    Public gl_accounttype As New DataTable
    Public pbo_obligation As New DataTable
    Public pbo_obligation_query As New DataTable
    Public pbo_obligationqueue As New DataTable
    Public pbo_obligationqueue_query As New DataTable
    Public pbo_obligationvoucher As New DataTable
    Public pbo_obligationvoucherdetail As New DataTable
    Public pbo_appropriation As New DataTable
    Public pbo_augmentation As New DataTable
    Public pbo_augmentationid As New DataTable
    Public pbo_augsourcedetail As New DataTable
    Public pbo_augtargetdetail As New DataTable
    Public serverdate As Date

    Public Sub Main()
        Dim core As New MySQLCore
        Dim now = core.MySql_SelectString("NOW()", "DUAL")
        ' An unreachable server has been told to the user once; the tables stay as they were.
        If now Is Nothing Then Return
        ' The single cell of the NOW() result, so screens take today's date from the server rather
        ' than the client clock.
        serverdate = now.Rows(0)(0)

        ' Each load replaces the field with a new table. If a query fails here, that field becomes
        ' Nothing, because MySQL_Datatable tells the user and returns Nothing.
        gl_users = core.MySQL_Datatable("gl_users")
        gl_offices = core.MySQL_Datatable("gl_offices")
        gl_accounts = core.MySQL_Datatable("gl_accounts")
        gl_sectors = core.MySQL_Datatable("gl_sectors")
        gl_accounttype = core.MySQL_Datatable("gl_accounttype")
        pbo_obligation = core.MySQL_Datatable("pbo_obligation")
        pbo_obligation_query = core.MySQL_Datatable("pbo_obligation_query")
        pbo_obligationqueue = core.MySQL_Datatable("pbo_obligationqueue")
        pbo_obligationqueue_query = core.MySQL_Datatable("pbo_obligationqueue_query")
        pbo_obligationvoucher = core.MySQL_Datatable("pbo_obligationvoucher")
        pbo_obligationvoucherdetail = core.MySQL_Datatable("pbo_obligationvoucherdetail")
        pbo_appropriation = core.MySQL_Datatable("pbo_appropriation")
        pbo_augmentation = core.MySQL_Datatable("pbo_augmentation")
        pbo_augmentationid = core.MySQL_Datatable("pbo_augmentationid")
        pbo_augsourcedetail = core.MySQL_Datatable("pbo_augsourcedetail")
        pbo_augtargetdetail = core.MySQL_Datatable("pbo_augtargetdetail")
    End Sub
End Module
