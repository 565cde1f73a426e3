Imports MySql.Data.MySqlClient

''' <summary>
''' The tests' MariaDB database, which .ci/run creates and loads with database/schema.sql. Point
''' clears every table and points the program's settings at it.
''' </summary>
Module TestDatabase
    Public Const Name As String = "afm_test"

    Public Sub Point()
        With Accounting_Finance_Management.My.MySettings.Default
            .Servername = "localhost"
            .Portaddress = "3306"
            .UsernameDb = Name
            .PasswordDb = Name
            .Databasename = Name
        End With
        For Each table In {"gl_sectors", "gl_offices", "gl_users", "gl_accounts", "pbo_appropriation", "pbo_allotment",
                           "pbo_supplementaldata", "pbo_savingsdata", "pbo_obligation", "pbo_obligationqueue",
                           "pbo_obligationvoucher", "pbo_obligationvoucherdetail", "pbo_augmentationid",
                           "pbo_augsourcedetail", "pbo_augtargetdetail"}
            Exec($"TRUNCATE TABLE {table}")
        Next
    End Sub

    ''' <summary>Point, then load tests/sample.sql and cache the tables as the program's start does.</summary>
    Public Sub LoadSample()
        Point()
        Exec(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.sql")))
        InitializeTables.Main()
    End Sub

    Public Sub Exec(sql As String)
        Using connection As New MySqlConnection($"server=localhost;port=3306;user id={Name};password={Name};database={Name};Allow User Variables=true")
            connection.Open()
            Call New MySqlCommand(sql, connection).ExecuteNonQuery()
        End Using
    End Sub

    Public Function Query(sql As String) As DataTable
        Using connection As New MySqlConnection($"server=localhost;port=3306;user id={Name};password={Name};database={Name}")
            Dim table As New DataTable
            Call New MySqlDataAdapter(sql, connection).Fill(table)
            Return table
        End Using
    End Function
End Module
