' Jobs 12-17 and 28: the commands on the result list (duplicates, delete, selection, editing, filter,
' batch group, popup menu), clicked as the user clicks them.
Public Class GridCommandTests
    ''' <summary>
    ''' Gives each address with ":group" added only when the group field (index 4) is not empty. The
    ''' order comes from the sorting in GridRows.
    ''' </summary>
    Private Shared Function Emails(main As Form) As String()
        Return GridRows(main).Select(Function(r) r.Split("|"c)(0) & If(r.Split("|"c)(4) = "", "", ":" & r.Split("|"c)(4))).ToArray()
    End Function

    Private Shared Function Grid(main As Form) As DataGridView
        ' Reaches the DataGridView held in the grid control's Grid member, so the tests can call
        ' its key and mouse handlers.
        Return CType(GetMember(Ctl(main, "gridControlEmailList"), "Grid"), DataGridView)
    End Function

    ''' <summary>
    ''' If the message never comes, the failure lists every message that was recorded.
    ''' </summary>
    Private Shared Sub ClickAndWait(main As Form, item As String, message As String)
        Click(main, item)
        Assert.True(Pump(Function() Modals.Seen.Any(Function(s) s.StartsWith(message))), "no message " & message & " in " & String.Join(";", Modals.Seen))
        ' The fixed 100 ms pump lets the work that follows the message box finish before the grid
        ' is read.
        Pump(100)
    End Sub

    <Fact>
    Public Sub FindDuplicatesSelectsRepeatedAddressesAndDeletesThemOnYes()
        Dim rows As String() = Nothing, seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test", "b@x.test", "A@X.test", "a@x.test")
                   ' The answer is queued before the click, so the Delete them? question takes
                   ' Yes.
                   Modals.Answers.Enqueue(DialogResult.Yes)
                   ClickAndWait(main, "iToolsSelectDuplicates", "Duplicates:")
                   rows = Emails(main) : seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal({"a@x.test", "b@x.test"}, rows)
        Assert.Equal({"Duplicates: Duplicate e-mail addresses found and selected: 2. Delete them?"}, seen)
    End Sub

    <Fact>
    Public Sub DuplicatesAreKeptOnNoAndNoneFoundIsSaid()
        Dim rows As String() = Nothing, selected As Integer() = Nothing, seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   ' There is one repeat: rows 0 and 2 hold the same address.
                   AddRows(main, "a@x.test", "b@x.test", "a@x.test")
                   Modals.Answers.Enqueue(DialogResult.No)
                   ClickAndWait(main, "iToolsSelectDuplicates", "Duplicates:")
                   ' The later copy, row 2, is the one selected, so the first occurrence would be
                   ' kept.
                   rows = Emails(main) : selected = SelectedRows(main)
                   ' Removing the third table row, the repeat, leaves no duplicates for the second
                   ' click.
                   Ctl(main, "dataSetEmailList").Tables(0).Rows.RemoveAt(2)
                   ClickAndWait(main, "iToolsSelectDuplicates", "Duplicates: Duplicate e-mail addresses found and selected: 0")
                   seen = Modals.Seen.ToArray()
               End Sub)
        ' After No, all three rows remain.
        Assert.Equal({"a@x.test", "a@x.test", "b@x.test"}, rows)
        Assert.Equal({2}, selected)
        ' One message per click: the question from the first click, then the zero-found message
        ' with no question.
        Assert.Equal(2, seen.Length)
    End Sub

    <Fact>
    Public Sub DeleteSelectedByMenuAndKeyThenClearTheList()
        Dim afterMenu As String() = Nothing, afterKey As String() = Nothing, afterNo As String() = Nothing, afterClear = -1, seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test", "b@x.test", "c@x.test")
                   SelectRows(main, 1) : Modals.Answers.Enqueue(DialogResult.Yes)
                   Click(main, "iToolsDeleteSelected") : afterMenu = Emails(main)
                   SelectRows(main, 0) : Modals.Answers.Enqueue(DialogResult.Yes)
                   ' The Delete key sent to the grid leads to the same confirmation as the menu
                   ' item.
                   CallMember(Grid(main), "OnKeyDown", New KeyEventArgs(Keys.Delete)) : afterKey = Emails(main)
                   SelectRows(main, 0) : Modals.Answers.Enqueue(DialogResult.No)
                   CallMember(Grid(main), "OnKeyDown", New KeyEventArgs(Keys.Delete))
                   ' Calling SelectRows with no index and then Delete Selected adds no message;
                   ' the expected list has only three deletion confirmations.
                   SelectRows(main) : Click(main, "iToolsDeleteSelected") : afterNo = Emails(main)
                   ' Clear list asks its own confirmation, the fourth message, and then empties
                   ' the view.
                   Click(main, "iToolsClearEmailList") : afterClear = Ctl(main, "gridViewEmailList").RowCount
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal({"a@x.test", "c@x.test"}, afterMenu)
        Assert.Equal({"c@x.test"}, afterKey)
        Assert.Equal({"c@x.test"}, afterNo)
        Assert.Equal(0, afterClear)
        Assert.Equal({"Confirm deletion: Delete the 1 selected e-mail addresses?", "Confirm deletion: Delete the 1 selected e-mail addresses?",
                      "Confirm deletion: Delete the 1 selected e-mail addresses?", "Confirm deletion: Delete all the e-mail addresses of the list?"}, seen)
    End Sub

    <Fact>
    Public Sub InverseSelectionSelectAllAndTheLogKeys()
        Dim inverse As Integer() = Nothing, all As Integer() = Nothing, logSelected = 0, logLeft = -1
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test", "b@x.test", "c@x.test")
                   ' With row 0 selected, inverting gives rows 1 and 2.
                   SelectRows(main, 0)
                   Click(main, "iToolsInverseSelection") : inverse = SelectedRows(main)
                   ' The grid is activated and focused, with a wait of up to 2000 ms, so Select
                   ' All runs while the grid has focus.
                   main.Activate() : Ctl(main, "gridControlEmailList").Focus() : Pump(Function() Ctl(main, "gridControlEmailList").Focused, 2000)
                   Click(main, "iToolEmailSelectAll") : all = SelectedRows(main)
                   Dim log = CType(Ctl(main, "imageListBoxControlLog"), ListBox)
                   log.Items.AddRange(New Object() {"one", "two", "three"})
                   ' Ctrl+A selects all three log lines, and Delete then removes them all, giving
                   ' {3, 0}.
                   CallMember(log, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A)) : logSelected = log.SelectedItems.Count
                   CallMember(log, "OnKeyDown", New KeyEventArgs(Keys.Delete)) : logLeft = log.Items.Count
               End Sub)
        Assert.Equal({1, 2}, inverse)
        Assert.Equal({0, 1, 2}, all)
        Assert.Equal({3, 0}, {logSelected, logLeft})
    End Sub

    <Fact>
    Public Sub TableEditingTurnsCellEditingOnAndOff()
        Dim states As New List(Of Boolean)
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test")
                   Dim view = Ctl(main, "gridViewEmailList")
                   ' There are three passes with a toggle between them, so the editing state is
                   ' read as off, then on, then off again.
                   For i = 1 To 3
                       ' The focused row is reset before each BeginEdit, so the edit is attempted
                       ' on row 0.
                       view.FocusedRowHandle = 0
                       Grid(main).BeginEdit(True) : states.Add(CBool(view.IsEditing)) : Grid(main).EndEdit()
                       If i < 3 Then Click(main, "iToolsEnableTAbleEditing")
                   Next
               End Sub)
        Assert.Equal({False, True, False}, states)
    End Sub

    <Fact>
    Public Sub FilterEditorFiltersTheAddressColumnAndTheColumnChooserHidesAColumn()
        Dim shown As String() = Nothing, phoneShown = True, seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "ann@a.test|http://bob.test/", "bob@b.test", "carl@c.test")
                   Modals.Handler = Answer("FilterEditorForm", Sub(f)
                                                                   GetMember(f, "value").Text = "bob"
                                                                   CType(f.AcceptButton, Button).PerformClick()
                                                               End Sub)
                   Click(main, "iToolFilterEditor")
                   Dim view = Ctl(main, "gridViewEmailList")
                   ' Reads the display text of the rows the view shows after filtering.
                   shown = Enumerable.Range(0, CInt(view.RowCount)).Select(Function(i) CStr(view.GetRowCellDisplayText(i, "EmailAddress"))).ToArray()
                   Click(main, "iToolColumnChooser")
                   ' The chooser is found by its caption. Single fails if there is no such form or
                   ' more than one.
                   Dim chooser = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Customization")
                   Dim list = chooser.Controls.OfType(Of CheckedListBox).Single()
                   ' Unchecks the list item whose Key equals the phone column's caption, which
                   ' should hide that column.
                   list.SetItemChecked(list.Items.Cast(Of Object).ToList().FindIndex(Function(i) CStr(i.Key) = CStr(Ctl(main, "colColumnPhone").GetCaption())), False)
                   phoneShown = CBool(Ctl(main, "colColumnPhone").Visible)
                   seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal({"bob@b.test"}, shown)
        Assert.False(phoneShown)
        ' The column chooser adds nothing to Seen; only the filter form is recorded.
        Assert.Equal({"FilterEditorForm"}, seen)
    End Sub

    <Fact>
    Public Sub BatchGroupWritesTheTypedGroupIntoAllRows()
        Dim rows As String() = Nothing, seen As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test", "b@x.test|||old")
                   Ctl(main, "iBatchGroupName").EditValue = "VIP"
                   Modals.Answers.Enqueue(DialogResult.Yes)
                   ClickAndWait(main, "iToolAddGroupBatch", "Job completed.")
                   rows = Emails(main) : seen = Modals.Seen.ToArray()
               End Sub)
        Assert.Equal({"a@x.test:VIP", "b@x.test:VIP"}, rows)
        Assert.Equal({"Batch group: Write the group into all the e-mail addresses of the list?", "Job completed.: The group has been written into the e-mail addresses."}, seen)
    End Sub

    <Fact>
    Public Sub BatchGroupOfTheSelectedRowsOnlyAndNothingOnNo()
        Dim rows As String() = Nothing, afterNo As String() = Nothing
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test", "b@x.test", "c@x.test")
                   Ctl(main, "iBatchGroupName").EditValue = "VIP"
                   SelectRows(main, 0, 2) : Modals.Answers.Enqueue(DialogResult.Yes)
                   ClickAndWait(main, "iToolAddGroupBatchSelected", "Job completed.")
                   rows = Emails(main)
                   Ctl(main, "iBatchGroupName").EditValue = "Other"
                   Modals.Answers.Enqueue(DialogResult.No)
                   ' No completion message follows a No, so there is nothing to wait for, and the
                   ' test pumps for a fixed 300 ms instead.
                   Click(main, "iToolAddGroupBatch") : Pump(300) : afterNo = Emails(main)
               End Sub)
        Assert.Equal({"a@x.test:VIP", "b@x.test", "c@x.test:VIP"}, rows)
        ' After No, "Other" is written nowhere.
        Assert.Equal(rows, afterNo)
    End Sub

    <Fact>
    Public Sub RightClickOnARowOpensThePopupMenuButNotOnTheColumnHeader()
        Dim onRow = False, onHeader = True
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   AddRows(main, "a@x.test", "b@x.test")
                   Dim g = Grid(main), menu = Ctl(main, "popupMenu1")
                   ' Puts the cursor and a right press and release at a point 5 px inside the
                   ' cell, halfway down it. It returns whether the popup strip became visible, and
                   ' closes the strip so the next call starts with the menu shut.
                   Dim rightClick = Function(cell As Drawing.Rectangle) As Boolean
                                        Dim p As New Drawing.Point(cell.X + 5, cell.Y + cell.Height \ 2)
                                        Cursor.Position = g.PointToScreen(p) : Pump(50)
                                        Dim args As New MouseEventArgs(MouseButtons.Right, 1, p.X, p.Y, 0)
                                        CallMember(g, "OnMouseDown", args) : CallMember(g, "OnMouseUp", args) : Pump(200)
                                        Dim strip = CType(GetMember(menu, "strip"), ContextMenuStrip)
                                        ' The strip can still be Nothing if the menu was never
                                        ' shown.
                                        Dim visible = strip IsNot Nothing AndAlso strip.Visible
                                        If visible Then strip.Close()
                                        Return visible
                                    End Function
                   ' Row index -1 gives the rectangle of the column header cell.
                   onHeader = rightClick(g.GetCellDisplayRectangle(0, -1, False))
                   onRow = rightClick(g.GetCellDisplayRectangle(0, 1, False))
               End Sub)
        Assert.True(onRow)
        Assert.False(onHeader)
    End Sub
End Class
