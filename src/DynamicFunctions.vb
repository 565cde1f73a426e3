Imports System.Globalization
Imports System.Runtime.CompilerServices

Module DynamicFunctions
    ''' <summary>The date as MySQL reads a date literal, e.g. 2026-03-15.</summary>
    Public Function To_mysql_Date(value As Date) As String
        Return value.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The rows of the table that the predicate keeps, as AsEnumerable().Where gives them.</summary>
    <Extension>
    Public Function Where(table As DataTable, predicate As Func(Of DataRow, Boolean)) As EnumerableRowCollection(Of DataRow)
        Return table.AsEnumerable().Where(predicate)
    End Function
End Module
