' Shows the current server year's OBR rows in a grid and lets the user tick rows to gather them as
' colored tag buttons before opening voucher dialogs. Load filters the cached query, adds columns
' and wires the grid handlers. The check box handlers keep three things in step: the
' comma-separated OBRLists text, the OBRFlow buttons and the obrID dictionary. Dialog results come
' back through shared fields: dvnumber, dvdate and updatedstatus after ObligationQueue closes, and
' multiDV after CreateMultiVouchers closes. ScanFind_KeyDown reloads or searches fresh database
' rows into the same grid.
Imports ZXing

Public Class Obligation

    ''' <summary>
    ''' Set to empty just before the ObligationQueue dialog opens and read after it closes. The
    ''' row's voucher cells change only when this and dvdate are both non-empty.
    ''' </summary>
    Public Shared dvnumber As String
    Public Shared dvdate As String
    ''' <summary>
    ''' Set to Nothing before the dialog opens. Any value other than Nothing after the dialog closes
    ''' replaces the clicked row's status.
    ''' </summary>
    Public Shared updatedstatus As String
    ''' <summary>
    ''' Holds the voucher date and number to write back into one grid row after CreateMultiVouchers
    ''' closes.
    ''' </summary>
    Public Structure DVData
        Public DvDate As String
        Public DvNumber As String
    End Structure
    ''' <summary>
    ''' Maps a grid row's id to its tag button in OBRFlow. The removal code looks up the key by the
    ''' button reference and treats a key of 0 as not found, so a row whose id is 0 is never removed
    ''' from here.
    ''' </summary>
    Public Shared obrID As New Dictionary(Of Integer, Button)
    ''' <summary>
    ''' Keyed by grid row id. CreateVoucherBtn_Click copies whatever entries it holds into matching
    ''' rows once the dialog closes, then empties it.
    ''' </summary>
    Public Shared multiDV As New Dictionary(Of Integer, DVData)
    Private Sub Obligation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ObligationDG.Height = 0
        ServerDateLabel.Text = $"Hi {users_Fullname}! Today is {serverdate.ToLongDateString}"

        OpenLoaderForm("Please wait while the system updates the OBR documents and vouchers to the latest records.")
        ' Keeps only rows with a positive officeid whose budgetyear falls in the server year. For
        ' example, with a server year of 2024, a row dated in 2023 or with officeid 0 is dropped.
        Dim OBQuery As EnumerableRowCollection(Of DataRow) = pbo_obligation_query.
                    AsEnumerable.Where(Function(row As DataRow) CBool(row("officeid") > 0) AndAlso CDate(row("budgetyear")).Year = serverdate.Year)

        Dim columnlist As List(Of String) = Get_DatatableColumns(pbo_obligation_query)
        Read_DatatableColumns(ObligationDG, columnlist, False)
        Dim invisiblecolumn As New List(Of String) From {
                        "id",
                        "obligationid",
                        "allotmentid",
                        "registryid",
                        "userid",
                        "reviewofficerid",
                        "officeid",
                        "budgetyear",
                        "transdate",
                        "note",
                        "datetimeupdate"}
        Datagrid_HideColumn(ObligationDG, invisiblecolumn.ToArray)
        ' The office, check box and open button columns are added only when rows exist. With no
        ' rows, the later lookups by these column names have nothing to loop over.
        If OBQuery.Any Then
            Fill_DataGrid_Rows(ObligationDG, OBQuery.CopyToDataTable, Nothing, columnlist.ToArray, True, Nothing)
            ' Inserted at column index 2. Its cells are filled by the loop below, not by the data
            ' table.
            Add_GridText(ObligationDG, "OFFICE", "officedesc", 2, 100, DataGridViewContentAlignment.MiddleLeft, False, DataGridViewAutoSizeColumnMode.None)
            Add_GridCheckBox(ObligationDG, "Add", "chkbtn", ObligationDG.Columns.Count, 40)
            Add_GridButton(ObligationDG, "Open", "", "openbtn", ObligationDG.Columns.Count, 60, FlatStyle.Flat, Color.FromArgb(0, 192, 0))
            Datagrid_EnableColumn(ObligationDG, {"chkbtn"})
        End If

        ' Each row's office cell gets the officeaccronym from the first gl_offices row whose
        ' officeid matches the row's officeid.
        For Each row As DataGridViewRow In ObligationDG.Rows
            row.Cells("officedesc").Value = (From data As DataRow In gl_offices
                                            Where data("officeid") > 0 AndAlso data("officeid") = row.Cells("officeid").Value).FirstOrDefault()("officeaccronym")
        Next


        ' A DataGridView check box stays in edit mode until the cell is left. Committing here
        ' makes CellValueChanged fire as soon as the box is clicked.
        AddHandler ObligationDG.CurrentCellDirtyStateChanged, Sub(ss As Object, ee As EventArgs)
                                                                  Dim opaqueP As New Opaque With {.Size = Size}
                                                                  Dim statuscond As List(Of String) = New List(Of String) From {
                            "SUBMITTED", "PENDING", "APPROVED", "VERIFIED", "RETURNED"
                                }
                                                                  If ObligationDG.IsCurrentCellDirty AndAlso
                                         TypeOf ObligationDG.CurrentCell Is DataGridViewCheckBoxCell AndAlso
                                         ObligationDG.Columns(ObligationDG.CurrentCell.ColumnIndex).Name = "chkbtn" Then

                                                                      ' This test matches a status that contains any
                                                                      ' listed word, so "RETURNED" inside a longer status
                                                                      ' also blocks the tick. The box is forced back to
                                                                      ' False and the handler exits before the commit.
                                                                      If statuscond.Any(Function(s) ObligationDG.Rows(ObligationDG.CurrentRow.Index).Cells("status").Value.Contains(s)) Then
                                                                          opaqueP.Show()
                                                                          MsgBox("The OBR document is still in progress  by the Budget Office.")
                                                                          ObligationDG.Rows(ObligationDG.CurrentRow.Index).Cells("chkbtn").Value = False
                                                                          opaqueP.Dispose()
                                                                          AcctMain.Activate()
                                                                          Exit Sub

                                                                      End If
                                                                      ' Committing pushes the new check state through, and
                                                                      ' CellValueChanged then builds or removes the tag.
                                                                      ObligationDG.CommitEdit(DataGridViewDataErrorContexts.Commit)
                                                                  End If
                                                              End Sub

        ' Runs for every committed cell change, including values the code writes itself. Two cases
        ' are handled: a tick or untick on a row whose status is not in progress, and anything
        ' else, which clears that row's box.
        AddHandler ObligationDG.CellValueChanged, Sub(ss As Object, ee As DataGridViewCellEventArgs)
                                                      If ee.ColumnIndex < 0 OrElse ee.RowIndex < 0 Then Exit Sub
                                                      Dim colname As String = ObligationDG.Columns(ee.ColumnIndex).Name
                                                      Dim statuscond As List(Of String) = New List(Of String) From {
                                                                            "SUBMITTED", "PENDING", "APPROVED", "VERIFIED", "RETURNED"
                                                                                }
                                                      ' Unlike the dirty-state handler, this is an exact
                                                      ' match on the whole status text.
                                                      If colname = "chkbtn" AndAlso Not statuscond.Contains(ObligationDG.Rows(ee.RowIndex).Cells("status").Value.ToString) Then

                                                          Dim currentdocument As Boolean = Convert.ToBoolean(ObligationDG.Rows(ee.RowIndex).Cells("chkbtn").Value)
                                                          Dim obrRowID As Integer = Convert.ToInt32(ObligationDG.Rows(ee.RowIndex).Cells("id").Value)
                                                          Dim trans As String = ObligationDG.Rows(ee.RowIndex).Cells("obrnumber").Value.ToString
                                                          ' If() turns a Nothing Text into an empty string so
                                                          ' the Split and Trim calls below always have a
                                                          ' string to work on.
                                                          Dim existing As String = If(OBRLists.Text, "").Trim

                                                          Dim obrTag As New Button
                                                          Dim obrnum As String = $"OBR {trans}"
                                                          If currentdocument Then

                                                              ' The list is split and trimmed before comparing, so
                                                              ' "OBR 1001" is found in "OBR 900, OBR 1001" and is
                                                              ' not added twice, and no second button is made for
                                                              ' it.
                                                              If Not existing.Split(","c).Select(Function(p) p.Trim()).Contains(obrnum) Then
                                                                  If String.IsNullOrWhiteSpace(existing) Then
                                                                      OBRLists.Text = obrnum
                                                                  Else
                                                                      OBRLists.Text = $"{existing}, {obrnum}"
                                                                  End If


                                                                  Dim rand As New Random()
                                                                  ' Worked example: (255, 255, 0) gives 255*0.299 +
                                                                  ' 255*0.587 = 225.9, which is above 186, so the text
                                                                  ' is black. (0, 0, 255) gives 29.07, so the text is
                                                                  ' white.
                                                                  Dim bgColor As Color = Color.FromArgb(rand.Next(256), rand.Next(256), rand.Next(256))
                                                                  ' Calculate perceived brightness (YIQ formula)
                                                                  Dim brightness As Double = (bgColor.R * 0.299 + bgColor.G * 0.587 + bgColor.B * 0.114)

                                                                  ' Choose black or white text for better contrast
                                                                  Dim textcolor As Color = If(brightness > 186, Color.Black, Color.White)

                                                                  obrTag = New Button With {
                                                                          .Text = "OBR Tag",
                                                                          .BackColor = bgColor,
                                                                          .ForeColor = textcolor,
                                                                          .Size = New Point(160, 50),
                                                                          .FlatStyle = FlatStyle.Flat,
                                                                          .Font = New Font("Tahoma", 9, FontStyle.Bold)
                                                                      }
                                                                  ' The "OBR Tag" text set in the initializer is
                                                                  ' replaced here by the "OBR <number>" label. The
                                                                  ' untick branch later finds the button by this text.
                                                                  obrTag.Text = obrnum
                                                                  OBRFlow.Controls.Add(obrTag)

                                                                  ' The indexer assigns rather than adds, so ticking
                                                                  ' the same row id again overwrites the entry instead
                                                                  ' of throwing.
                                                                  obrID(obrRowID) = obrTag

                                                                  OBRFlow.Controls.Add(obrTag)
                                                                  ' Removing the handler before adding it keeps a
                                                                  ' single Click subscription on the button.
                                                                  RemoveHandler obrTag.Click, AddressOf OBRButtonEvent
                                                                  AddHandler obrTag.Click, AddressOf OBRButtonEvent
                                                              End If


                                                          Else
                                                              ' Rebuilds the list without the unticked label. For
                                                              ' example, "OBR 900, OBR 1001" with OBR 1001
                                                              ' unticked becomes "OBR 900".
                                                              Dim ListIDs As String() = existing.Split(","c)
                                                              Dim cleanedList As List(Of String) = ListIDs.Select(Function(p) p.Trim()).ToList()
                                                              cleanedList.RemoveAll(Function(p) p = obrnum)
                                                              OBRLists.Text = String.Join(", ", cleanedList)

                                                              ' The button is found by its text, so the first
                                                              ' button labelled with this OBR number is the one
                                                              ' removed.
                                                              Dim buttontoremove As Button = OBRFlow.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = obrnum)
                                                              If buttontoremove IsNot Nothing Then
                                                                  OBRFlow.Controls.Remove(buttontoremove)
                                                                  RemoveHandler obrTag.Click, AddressOf OBRButtonEvent
                                                                  buttontoremove.Dispose()
                                                                  ' No matching pair gives the default pair, whose Key
                                                                  ' is 0. The guard below skips removal in that case.
                                                                  Dim idToRemove As Integer = obrID.FirstOrDefault(Function(pair) pair.Value Is buttontoremove).Key

                                                                  ' Remove it from the dictionary
                                                                  If idToRemove <> 0 Then
                                                                      obrID.Remove(idToRemove)
                                                                  End If

                                                              End If
                                                          End If

                                                      ElseIf Not Equals(ObligationDG.Rows(ee.RowIndex).Cells("chkbtn").Value, False) Then
                                                          ' Mono raises CellValueChanged even for an unchanged value, so only a
                                                          ' box that is not already cleared is cleared.
                                                          ObligationDG.Rows(ee.RowIndex).Cells("chkbtn").Value = False
                                                      End If
                                                  End Sub
        ' Styles each cell by its column name when the cell is drawn. Columns not listed here keep
        ' the grid's default style.
        AddHandler ObligationDG.CellFormatting, Sub(s As Object, ee As DataGridViewCellFormattingEventArgs)
                                                    Dim colname As String = ObligationDG.Columns(ee.ColumnIndex).Name
                                                    Select Case colname
                                                        Case "dvnumber", "dvdate"
                                                            ee.CellStyle.Font = New Font("Tahoma", 8.75F, FontStyle.Bold)
                                                            If colname = "dvdate" Then FormatDateCell(ee)
                                                        Case "payee", "particulars"

                                                            ' Payee or particulars text longer than 60
                                                            ' characters is drawn slightly smaller (8.25 instead
                                                            ' of 8.75) to fit more text in the wrapped cell.
                                                            If ee.Value IsNot Nothing AndAlso ee.Value.ToString.Length > 60 Then
                                                                ee.CellStyle.Font = New Font("Tahoma", 8.25F, FontStyle.Regular)
                                                            Else
                                                                ee.CellStyle.Font = New Font("Tahoma", 8.75F, FontStyle.Regular)
                                                            End If
                                                        Case "totalamount"
                                                            FormatNumberCell(ee)
                                                            ee.CellStyle.Font = New Font("Tahoma", 8.75F, FontStyle.Bold)
                                                        Case "logdate"
                                                            FormatDateCell(ee)
                                                    End Select

                                                End Sub

        ' Draws the Data-Edit icon from the icons folder under the startup path on the openbtn
        ' cells, at a 0.85 factor.
        AddHandler ObligationDG.CellPainting, Sub(s As Object, ee As DataGridViewCellPaintingEventArgs)
                                                  Dim imagenames As New Dictionary(Of String, String) From {
                        {"openbtn", Application.StartupPath & "\icons\Data-Edit.png"}
                                                  }
                                                  Custom_CellImage(ObligationDG, ee, imagenames, 0.85, "NONE")
                                              End Sub

        ' Returned or for-cancellation rows turn red and adjusted rows turn blue. Other statuses
        ' leave the row's fore color as it already was, and a DBNull status is skipped.
        AddHandler ObligationDG.RowPrePaint, Sub(ss As Object, ee As DataGridViewRowPrePaintEventArgs)
                                                 Dim obj As DataGridView = DirectCast(ss, DataGridView)
                                                 Dim row = obj.Rows(ee.RowIndex)
                                                 If Not IsDBNull(row.Cells("status").Value) Then
                                                     If row.Cells("status").Value.ToString.ToUpper = "RETURNED" OrElse row.Cells("status").Value.ToString.ToUpper = "FOR CANCELLATION" Then
                                                         row.DefaultCellStyle.ForeColor = Color.Red
                                                     ElseIf row.Cells("status").Value.ToString.ToUpper = "ADJUSTED" Then
                                                         row.DefaultCellStyle.ForeColor = Color.Blue
                                                     End If

                                                 End If

                                             End Sub

        ' The timer with a 1 ms interval defers the width, header and alignment setup until the
        ' message loop runs after Load returns. The setup runs once because the tick turns the
        ' timer off again.
        Dim t As Timer = New Timer With {.Interval = 1, .Enabled = False}
        AddHandler t.Tick, Sub()
                               Dim dicColumnWidths As New Dictionary(Of String, Integer) From {
                                                                            {"Trans#", 80},
                                                                            {"obrnumber", 120},
                                                                            {"dvnumber", 120},
                                                                             {"dvdate", 90},
                                                                            {"payee", 400},
                                                                            {"particulars", 500},
                                                                            {"totalamount", 120},
                                                                            {"status", 120},
                                                                            {"logdate", 100}
                        }
                               ' Resize columns
                               Datagrid_WidthColumn(ObligationDG, dicColumnWidths)
                               Dim dicRename As New Dictionary(Of String, String) From {
                                       {"obrnumber", "OBR Number"},
                                       {"dvnumber", "Voucher"},
                                       {"dvdate", "Last Update"},
                                       {"payee", "Payee"},
                                       {"particulars", "Particulars"},
                                       {"totalamount", "Total Amount"},
                                       {"status", "Status"},
                                       {"logdate", "Date of Entry"}
                                                                            }
                               Datagrid_RenameColumn(ObligationDG, dicRename)

                               Dim dic = New Dictionary(Of String, DataGridViewContentAlignment) From {
                                    {"status", DataGridViewContentAlignment.MiddleCenter}
                            }
                               Datagrid_AlignmentColumn(ObligationDG, dic)
                               Datagrid_HeaderAlignmentColumn(ObligationDG, dic)

                               ' Wrapping lets the long payee and particulars text show on several
                               ' lines within the widths set above.
                               ObligationDG.Columns("payee").DefaultCellStyle.WrapMode = DataGridViewTriState.True
                               ObligationDG.Columns("particulars").DefaultCellStyle.WrapMode = DataGridViewTriState.True
                               t.Enabled = False
                           End Sub
        t.Enabled = True

        ' The CellClick and KeyDown handlers are wired only after the grid is filled, so they
        ' cannot run while Load is still building rows.
        LoaderController.CloseLoaderForm()
        AddHandler ObligationDG.CellClick, AddressOf ObligationDG_CellClick
        AddHandler ScanFind.KeyDown, AddressOf ScanFind_KeyDown
        AddHandler ObligationDG.KeyDown, AddressOf ScanFind_KeyDown

        ScanPanel.Visible = True
        AdvancePanel.Visible = True
        ObligationDG.Visible = True

    End Sub
    ''' <summary>
    ''' Strips the "OBR " prefix from the clicked tag's text before showing it. For example, "OBR
    ''' 1001" shows as "1001".
    ''' </summary>
    Private Sub OBRButtonEvent(sender As Object, e As EventArgs)
        MsgBox($"Currently working on OBR {Replace(sender.text, "OBR ", "")}")
    End Sub
    Private Sub ClearOBR_Click(sender As Object, e As EventArgs) Handles ClearOBR.Click
        Dim i As Integer
        ' Walks backwards because removing a control shifts the indexes of the ones after it.
        For i = OBRFlow.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = OBRFlow.Controls(i)

            If TypeOf ctrl Is Button Then
                ' Finds the row id by button reference. A key of 0 means no entry is linked to
                ' that button.
                Dim idToRemove As Integer = obrID.FirstOrDefault(Function(pair) pair.Value Is ctrl).Key

                ' Remove it from the dictionary
                If idToRemove <> 0 Then
                    obrID.Remove(idToRemove)
                End If
                OBRFlow.Controls.Remove(ctrl)
                ctrl.Dispose()
            End If
        Next
        OBRLists.Text = ""

        ' Unticking each row raises CellValueChanged. Because the buttons and list text are
        ' already cleared, the untick branch finds nothing left to remove.
        For Each row As DataGridViewRow In ObligationDG.Rows
            If Not row.IsNewRow Then
                row.Cells("chkbtn").Value = False

            End If

        Next
    End Sub

    Private Sub CreateVoucherBtn_Click(sender As Object, e As EventArgs) Handles CreateVoucherBtn.Click
        ' Does nothing when no rows are tagged.
        If obrID.Count = 0 Then Exit Sub
        Dim rand As New Random()
        Dim newForm As New CreateMultiVouchers
        For Each item In obrID.Values
            Dim bgColor As Color = Color.FromArgb(rand.Next(256), rand.Next(256), rand.Next(256))
            ' Calculate perceived brightness (YIQ formula)
            Dim brightness As Double = (bgColor.R * 0.299 + bgColor.G * 0.587 + bgColor.B * 0.114)

            ' Choose black or white text for better contrast
            Dim textcolor As Color = If(brightness > 186, Color.Black, Color.White)
            ' Buttons labelled "CREATE VOUCHER" or "CLEAR OBR" are skipped, and only OBR tags are
            ' copied to the dialog.
            If item.Text <> "CREATE VOUCHER" AndAlso item.Text <> "CLEAR OBR" Then

                Dim obrTag As New Button With {
                                                                  .Text = "OBR Tag",
                                                                  .BackColor = bgColor,
                                                                  .ForeColor = textcolor,
                                                                  .Size = New Point(140, 37),
                                                                  .FlatStyle = FlatStyle.Flat,
                                                                  .Font = New Font("Tahoma", 9.75, FontStyle.Bold)
                                                                  }
                ' Substring(4) drops the four-character "OBR " prefix, so "OBR 1001" becomes
                ' "1001" on the dialog's button.
                obrTag.Text = item.Text.Substring(4)
                newForm.ObrFlowPanel.Controls.Add(obrTag)

            Else
                Continue For
            End If
        Next
        ' ShowDialog blocks until the dialog closes, so multiDV is read only after the dialog has
        ' finished.
        newForm.ShowDialog()
        newForm.Dispose()
        ' Writing the voucher cells raises CellValueChanged on a column other than the check box.
        ' That clears the row's box, which in turn removes its tag and obrID entry.
        For Each row As DataGridViewRow In ObligationDG.Rows
            Dim id As Integer = CInt(row.Cells("id").Value)
            If multiDV.ContainsKey(id) Then
                Dim dvinfo As DVData = multiDV(id)
                row.Cells("dvdate").Value = dvinfo.DvDate
                row.Cells("dvnumber").Value = dvinfo.DvNumber
            End If
        Next

        multiDV.Clear()

    End Sub

    ''' <summary>
    ''' Handles clicks on the open button column only. It gathers the row and office details, shows
    ''' the ObligationQueue dialog modally, then writes back what the dialog left in the shared
    ''' fields.
    ''' </summary>
    Public Sub ObligationDG_CellClick(sender As Object, e As DataGridViewCellEventArgs)

        If e.RowIndex >= 0 AndAlso ObligationDG.Columns("openbtn").Index = e.ColumnIndex Then


            Dim row = ObligationDG.Rows(e.RowIndex)
            Dim obligationid As String = row.Cells("obligationid").Value.ToString

            Dim payeename As String = row.Cells("payee").Value.ToString
            Dim particulars As String = row.Cells("particulars").Value.ToString
            Dim obrnumber As String = row.Cells("obrnumber").Value.ToString
            ' The office description and accounting code both come from the first gl_offices row
            ' whose officeid matches the grid row.
            Dim officeDescription As String = (From office In gl_offices.AsEnumerable Where office("officeid") = row.Cells("officeid").Value).FirstOrDefault()("officedescription").ToString
            Dim officeCode As String = (From office In gl_offices.AsEnumerable Where office("officeid") = row.Cells("officeid").Value).FirstOrDefault()("officecode_acctg").ToString
            Dim statuses As String = row.Cells("status").Value.ToString
            Dim notes As String = row.Cells("note").Value.ToString
            Dim trans As String = row.Cells("Trans#").Value.ToString
            ' Commas are stripped before CDbl. For example, "1,250.50" becomes "1250.50" and
            ' converts to 1250.5.
            Dim totalamount As String = Replace(row.Cells("totalamount").Value, ",", "")
            Dim logdate As String = row.Cells("logdate").Value.ToString

            Dim obrinfo As New ObligationQueue.ObrDetails With {
                        .Payee = payeename,
                        .Particulars = particulars,
                        .OBR = obrnumber,
                        .Office = officeDescription,
                        .OfficeCode = officeCode,
                        .Status = statuses,
                        .Note = notes,
                        .Trans = trans,
                        .TotalAmount = CDbl(totalamount),
                        .DateOfEntry = logdate
                    }

            ' The overlay covers the form while the dialog is open. It is disposed when it is
            ' clicked or when the dialog closes, whichever comes first.
            Dim deactivateopaque As New Opaque With {.Size = Size}
            AddHandler deactivateopaque.Click, Sub()
                                                   deactivateopaque.Dispose()
                                               End Sub

            Dim newForm As New ObligationQueue(CInt(obligationid), obrinfo)
            AddHandler newForm.FormClosed, Sub(ss, ee)
                                               deactivateopaque.Dispose()
                                           End Sub

            ' Cleared so that only what this dialog changes comes back to the row.
            dvnumber = ""
            dvdate = ""
            updatedstatus = Nothing
            deactivateopaque.Show()
            newForm.ShowDialog()
            newForm.Dispose()
            AcctMain.Activate()
            ' Both voucher values must be non-empty to update the row. Writing them also clears
            ' the row's check box through CellValueChanged.
            If dvnumber <> "" AndAlso dvdate <> "" Then
                ObligationDG.Rows(e.RowIndex).Cells("dvnumber").Value = dvnumber
                ObligationDG.Rows(e.RowIndex).Cells("dvdate").Value = dvdate
            End If

            ' A status change from the dialog replaces the cell, and RowPrePaint recolors the row
            ' on the next paint.
            If Not updatedstatus Is Nothing Then
                ObligationDG.Rows(e.RowIndex).Cells("status").Value = updatedstatus
            End If

        End If


    End Sub

    ''' <summary>
    ''' Escape reloads the year's rows from the database. Enter searches them by the text in
    ''' ScanFind. The grid also forwards its KeyDown events here.
    ''' </summary>
    Private Sub ScanFind_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.Escape Then
            OpenLoaderForm("Reloading Data...")
            ScanFind.Text = ""

            Dim core As MySQLCore = New MySQLCore
            ' The table is fetched fresh from the database, while the column list below still
            ' comes from the cached pbo_obligation_query table.
            Dim obligations As DataTable = core.MySQL_Datatable("pbo_obligation_query", Nothing)

            Dim OBQuery As EnumerableRowCollection(Of DataRow) = obligations.
                    AsEnumerable.Where(Function(row As DataRow) CBool(row("officeid") > 0) AndAlso CDate(row("budgetyear")).Year = serverdate.Year)

            Dim columnlist As List(Of String) = Get_DatatableColumns(pbo_obligation_query)
            ' With no matching rows, an empty clone of the table is passed instead, because
            ' CopyToDataTable throws on an empty sequence. The grid then keeps its columns with no
            ' rows.
            Fill_DataGrid_Rows(ObligationDG, If(OBQuery.Any, OBQuery.CopyToDataTable, obligations.Clone), Nothing, columnlist.ToArray, True, Nothing)
            For Each row As DataGridViewRow In ObligationDG.Rows
                row.Cells("officedesc").Value = (From data As DataRow In gl_offices
                                                Where data("officeid") > 0 AndAlso data("officeid") = row.Cells("officeid").Value).FirstOrDefault()("officeaccronym")
            Next

            LoaderController.CloseLoaderForm()
        ElseIf e.KeyCode = Keys.Enter Then
            If ScanFind.TextLength > 0 Then

                OpenLoaderForm("Showing Data...")
                Dim core As MySQLCore = New MySQLCore
                ' Matches ScanFind's text as a substring of Trans#, obrnumber or dvnumber within
                ' the server year. Unlike the load filter, this one does not exclude officeid 0.
                Dim FindData = core.MySQL_Datatable("pbo_obligation_query", Nothing).AsEnumerable.Where(Function(row As DataRow) CDate(row("budgetyear")).Year = serverdate.Year AndAlso
                                                                      (row("Trans#").ToString.Contains(ScanFind.Text) OrElse
                                                                      row("obrnumber").ToString.Contains(ScanFind.Text) OrElse
                                                                      row("dvnumber").ToString.Contains(ScanFind.Text)))
                ' When nothing matches, the grid is left showing its previous rows and a message
                ' names the search text.
                If FindData.Any Then

                    Dim columnlist As List(Of String) = Get_DatatableColumns(pbo_obligation_query)

                    Fill_DataGrid_Rows(ObligationDG, FindData.CopyToDataTable, Nothing, columnlist.ToArray, True, Nothing)

                Else
                    LoaderController.CloseLoaderForm()

                    Dim opaqueForm As New Opaque With {.Size = Size}
                    opaqueForm.Show()
                    MsgBox($"There is no record found {ScanFind.Text}")
                    opaqueForm.Dispose()

                End If
                For Each row As DataGridViewRow In ObligationDG.Rows
                    ' Only rows with a positive officeid get an office acronym, and office rows
                    ' whose officeid is DBNull are skipped in the match.
                    If row.Cells("officeid").Value > 0 Then
                        row.Cells("officedesc").Value = (From Data As DataRow In gl_offices
                                                        Where Data("officeid") IsNot DBNull.Value AndAlso
                                                         Data("officeid") = row.Cells("officeid").Value).FirstOrDefault()("officeaccronym")
                    End If
                Next

                LoaderController.CloseLoaderForm()
            End If
        End If


    End Sub

End Class
