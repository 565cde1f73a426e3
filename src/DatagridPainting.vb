Imports System.IO

Module DatagridPainting
    Private ReadOnly icons As New Dictionary(Of String, Image)

    ''' <summary>
    ''' A CellPainting helper: draws the icon given for a column into each of its cells, centred,
    ''' at its own size times scale (mode "NONE") or stretched to the cell times scale (any other
    ''' mode). A missing icon file leaves the cell as the grid paints it.
    ''' </summary>
    Public Sub Custom_CellImage(grid As DataGridView, e As DataGridViewCellPaintingEventArgs, images As Dictionary(Of String, String),
                                scale As Double, mode As String)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not images.ContainsKey(grid.Columns(e.ColumnIndex).Name) Then Return
        Dim path = images(grid.Columns(e.ColumnIndex).Name)
        If Not icons.ContainsKey(path) Then
            If Not File.Exists(path) Then Return
            icons(path) = Image.FromStream(New MemoryStream(File.ReadAllBytes(path)))
        End If
        Dim icon = icons(path)
        Dim size = If(mode = "NONE", icon.Size, e.CellBounds.Size)
        Dim width = CInt(size.Width * scale), height = CInt(size.Height * scale)
        e.Paint(e.CellBounds, DataGridViewPaintParts.All)
        e.Graphics.DrawImage(icon, e.CellBounds.Left + (e.CellBounds.Width - width) \ 2, e.CellBounds.Top + (e.CellBounds.Height - height) \ 2, width, height)
        e.Handled = True
    End Sub
End Module
