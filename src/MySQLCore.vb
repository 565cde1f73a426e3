Imports MySql.Data.MySqlClient

''' <summary>
''' The program's way to its MariaDB database, on the server that My.Settings names. Each call opens
''' its own connection. A failing query tells the user why; the ones that return a table then
''' return Nothing.
''' </summary>
Public Class MySQLCore
    Private lastID As Long

    Private Shared Function Connect() As MySqlConnection
        Dim builder As New MySqlConnectionStringBuilder With {
            .Server = My.Settings.Servername,
            .Port = CUInt(My.Settings.Portaddress),
            .UserID = My.Settings.UsernameDb,
            .Password = My.Settings.PasswordDb,
            .Database = My.Settings.Databasename
        }
        Dim connection As New MySqlConnection(builder.ConnectionString)
        connection.Open()
        Return connection
    End Function

    Private Shared Sub Tell(ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical, "Database")
    End Sub

    Private Shared Function Fill(command As MySqlCommand) As DataTable
        Dim table As New DataTable
        Using adapter As New MySqlDataAdapter(command)
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ''' <summary>
    ''' With parameters, the result of the stored procedure of that name, the keys being its
    ''' parameter names; without them, every row of the table or view of that name.
    ''' </summary>
    Public Function MySQL_Datatable(name As String, Optional parameters As Dictionary(Of String, Object) = Nothing) As DataTable
        Try
            Using connection = Connect(), command As New MySqlCommand($"SELECT * FROM `{name}`", connection)
                If parameters IsNot Nothing Then
                    command.CommandText = name
                    command.CommandType = CommandType.StoredProcedure
                    For Each parameter In parameters
                        command.Parameters.AddWithValue(parameter.Key, parameter.Value)
                    Next
                End If
                Return Fill(command)
            End Using
        Catch ex As Exception
            Tell(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' SELECT columns FROM table, followed by the caller's own clauses (the where text starts
    ''' with WHERE); a limit above 0 caps the rows.
    ''' </summary>
    Public Function MySql_SelectString(columns As String, table As String, Optional join As String = Nothing,
                                       Optional where As String = Nothing, Optional groupby As String = Nothing,
                                       Optional orderby As String = Nothing, Optional limit As Integer = 0) As DataTable
        Dim sql = String.Join(" ", {$"SELECT {columns} FROM {table}", join, where, groupby, orderby, If(limit > 0, $"LIMIT {limit}", Nothing)}.Where(Function(part) Not String.IsNullOrEmpty(part)))
        Try
            Using connection = Connect(), command As New MySqlCommand(sql, connection)
                Return Fill(command)
            End Using
        Catch ex As Exception
            Tell(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Inserts the values into the table when insert is True; otherwise updates them in the rows
    ''' that the caller's where text picks. The values go in as parameters.
    ''' </summary>
    Public Sub MySql_ExecuteNonQueryString(table As String, values As Dictionary(Of String, Object), Optional where As String = Nothing,
                                           Optional insert As Boolean = False, Optional join As String = Nothing,
                                           Optional orderby As String = Nothing, Optional ignore As Boolean = False,
                                           Optional limit As Object = Nothing)
        Try
            Using connection = Connect(), command As New MySqlCommand With {.Connection = connection}
                Dim names = values.Keys.ToList()
                For i = 0 To names.Count - 1
                    command.Parameters.AddWithValue($"@p{i}", If(values(names(i)), DBNull.Value))
                Next
                Dim verb = If(insert, "INSERT", "UPDATE") & If(ignore, " IGNORE", "")
                If insert Then
                    command.CommandText = $"{verb} INTO `{table}` ({String.Join(", ", names.Select(Function(n) $"`{n}`"))}) VALUES ({String.Join(", ", names.Select(Function(n, i) $"@p{i}"))})"
                Else
                    command.CommandText = String.Join(" ", {$"{verb} `{table}`", join, "SET " & String.Join(", ", names.Select(Function(n, i) $"`{n}` = @p{i}")),
                                                            If(String.IsNullOrEmpty(where), Nothing, $"WHERE {where}"), orderby,
                                                            If(limit Is Nothing, Nothing, $"LIMIT {CInt(limit)}")}.Where(Function(part) Not String.IsNullOrEmpty(part)))
                End If
                command.ExecuteNonQuery()
                If insert Then lastID = command.LastInsertedId
            End Using
        Catch ex As Exception
            Tell(ex)
        End Try
    End Sub

    ''' <summary>The id that the server gave the last row inserted through this MySQLCore.</summary>
    Public Function ReturnLastID() As Long
        Return lastID
    End Function

    ''' <summary>
    ''' Adds the values to a cached table as a new row, the way the last insert added them to the
    ''' database: when they hold no id, the row takes the id of that insert.
    ''' </summary>
    Public Sub Execute_DatatableNewRow(table As DataTable, values As Dictionary(Of String, Object))
        Dim row As New Dictionary(Of String, Object)(values)
        If lastID > 0 AndAlso table.Columns.Contains("id") AndAlso Not row.ContainsKey("id") Then row("id") = lastID
        ReturnAndAcceptChangesNewRow(table, row)
    End Sub

    ''' <summary>Writes the values into the cached row whose id column holds id.</summary>
    Public Sub Execute_DatatableUpdateRow(table As DataTable, values As Dictionary(Of String, Object), id As String)
        ReturnAndAcceptChangesExistingRow(table, id, values)
    End Sub
End Class
