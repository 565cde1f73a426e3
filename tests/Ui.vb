Imports System.Reflection

''' <summary>What a user does to a window, done from a test.</summary>
Module Ui
    Private Sub Raise(target As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Public Sub Click(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub Hover(target As Control, Optional leave As Boolean = False)
        Raise(target, If(leave, "OnMouseLeave", "OnMouseEnter"), EventArgs.Empty)
    End Sub

    Public Sub LeaveFocus(target As Control)
        Raise(target, "OnLostFocus", EventArgs.Empty)
    End Sub

    Public Sub Key(target As Control, code As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(code))
    End Sub

    ''' <summary>Types the text into the grid's cell and presses Enter, as in an amount cell.</summary>
    Public Sub TypeAndEnter(grid As DataGridView, row As Integer, column As String, text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        ' A grid that edits on enter is already editing the cell.
        If Not grid.IsCurrentCellInEditMode Then Assert.True(grid.BeginEdit(True), $"{column} is not editable")
        grid.EditingControl.Text = text
        Raise(grid.EditingControl, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Clicks a check box cell, which ticks or clears it.</summary>
    Public Sub Tick(grid As DataGridView, row As Integer, column As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(column).Index, row)})
    End Sub

    ''' <summary>Clicks a grid cell (a button cell opens what it opens).</summary>
    Public Sub ClickCell(grid As DataGridView, row As Integer, column As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(column).Index, row)})
    End Sub

    ''' <summary>Lets the windows run their timers and paint for a while.</summary>
    Public Sub Pump(Optional milliseconds As Integer = 150)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    ''' <summary>The grid's rows, without the new-row placeholder.</summary>
    Public Function RowsOf(grid As DataGridView) As List(Of DataGridViewRow)
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
    End Function

    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).First(), T)
    End Function
End Module
