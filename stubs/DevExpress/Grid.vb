' Stands in for DevExpress (XtraGrid): GridControl with a GridView, shown by a DataGridView bound to a
' DataView of the data source's table. Row handles are the rows' places in that DataView.
' Only the members the program uses; call them from the UI thread.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid
    Public Class NavigatorButton
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Friend ReadOnly View As ToolStripButton
        Friend Sub New(text As String, hint As String)
            View = New ToolStripButton(text) With {.ToolTipText = hint}
        End Sub
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : View.Enabled = value
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : View.Available = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Only six buttons exist here, whereas the XtraGrid embedded navigator also has edit,
    ''' end-edit, cancel-edit and page buttons.
    ''' </summary>
    Public Class NavigatorButtons
        Public ReadOnly Property First As New NavigatorButton("|<", "First")
        Public ReadOnly Property Prev As New NavigatorButton("<", "Previous")
        Public ReadOnly Property [Next] As New NavigatorButton(">", "Next")
        Public ReadOnly Property Last As New NavigatorButton(">|", "Last")
        Public ReadOnly Property Append As New NavigatorButton("+", "Append")
        Public ReadOnly Property Remove As New NavigatorButton("-", "Delete")
    End Class

    Public Class ControlNavigator
        Public ReadOnly Property Buttons As New NavigatorButtons
    End Class

    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Friend ReadOnly Grid As DataGridView = New GridBox
        Private ReadOnly nav As New ToolStrip With {.Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
        Private _source As Object
        Private _member As String = ""
        Private _view As BaseView

        Public Sub New()
            With Grid
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AutoGenerateColumns = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .RowHeadersWidth = 24
                .BackgroundColor = SystemColors.Window
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            End With
            Dim b = EmbeddedNavigator.Buttons
            nav.Items.AddRange(New ToolStripItem() {b.First.View, b.Prev.View, b.Next.View, b.Last.View, b.Append.View, b.Remove.View})
            AddHandler b.First.View.Click, Sub(s, e) MoveTo(0)
            AddHandler b.Prev.View.Click, Sub(s, e) MoveTo(View.FocusedRowHandle - 1)
            AddHandler b.Next.View.Click, Sub(s, e) MoveTo(View.FocusedRowHandle + 1)
            AddHandler b.Last.View.Click, Sub(s, e) MoveTo(View.RowCount - 1)
            AddHandler b.Append.View.Click, Sub(s, e) View?.AppendRow()
            AddHandler b.Remove.View.Click, Sub(s, e) View?.DeleteRow(View.FocusedRowHandle)
            Controls.Add(Grid)
            Controls.Add(nav)
            Size = New Size(400, 200)
        End Sub

        Private Sub MoveTo(h As Integer)
            If View IsNot Nothing AndAlso View.RowCount > 0 Then View.FocusedRowHandle = Math.Max(0, Math.Min(h, View.RowCount - 1))
        End Sub

        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public ReadOnly Property ViewCollection As New DevExpress.XtraBars.AddRangeCollection(Of BaseView)

        Public Property UseEmbeddedNavigator As Boolean
            Get
                Return nav.Visible
            End Get
            Set(value As Boolean)
                nav.Visible = value
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _view
            End Get
            Set(value As BaseView)
                _view = value
                If value IsNot Nothing Then value.GridControl = Me
                Rebind()
            End Set
        End Property

        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _view
            End Get
        End Property

        Friend ReadOnly Property View As GridView
            Get
                Return TryCast(_view, GridView)
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value : Rebind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _member
            End Get
            Set(value As String)
                _member = If(value, "") : Rebind()
            End Set
        End Property

        ''' <summary>The table the data source and data member name, or Nothing.</summary>
        Friend Function SourceTable() As DataTable
            ' Only a DataSet, DataView or DataTable yields a table here, and any other source,
            ' such as a List of objects that XtraGrid can bind, leaves the grid empty. A DataView
            ' source is swapped for its whole table, so that DataView's own RowFilter and Sort are
            ' not shown, unlike XtraGrid, which shows the DataView as given.
            If TypeOf _source Is DataSet Then
                Dim ds = DirectCast(_source, DataSet)
                If _member <> "" AndAlso ds.Tables.Contains(_member) Then Return ds.Tables(_member)
                If _member = "" AndAlso ds.Tables.Count > 0 Then Return ds.Tables(0)
                Return Nothing
            End If
            If TypeOf _source Is DataView Then Return DirectCast(_source, DataView).Table
            Return TryCast(_source, DataTable)
        End Function

        Private Sub Rebind()
            View?.Bind(SourceTable())
        End Sub

        ''' <summary>True while the grid or its cell editor holds the focus.</summary>
        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Grid.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Rebind()
        End Sub

        ''' <summary>A DataGridView that clicks as XtraGrid: any click takes the focus (also after a dialog), a right
        ''' click keeps the selection over a selected row and sorts no column, Ctrl+click on a cell toggles its row.</summary>
        Private Class GridBox
            Inherits DataGridView
            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                Focus()
                Dim h = HitTest(e.X, e.Y)
                Dim ctrl = h.Type = DataGridViewHitTestType.Cell AndAlso ModifierKeys = Keys.Control
                Dim keep = MultiSelect AndAlso h.RowIndex >= 0 AndAlso (ctrl OrElse e.Button = MouseButtons.Right AndAlso Rows(h.RowIndex).Selected)
                Dim was = SelectedRows.Cast(Of DataGridViewRow)().ToList()
                MyBase.OnMouseDown(e)
                If Not keep Then Return
                For Each r In was
                    r.Selected = True
                Next
                If ctrl Then Rows(h.RowIndex).Selected = Not was.Contains(Rows(h.RowIndex))
            End Sub
            Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
                If e.Button = MouseButtons.Left Then MyBase.OnColumnHeaderMouseClick(e)
            End Sub
        End Class
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Friend Owner As GridColumn
        Private _allowEdit As Boolean = True
        Public Property AllowEdit As Boolean
            Get
                Return _allowEdit
            End Get
            Set(value As Boolean)
                _allowEdit = value : Owner?.Changed()
            End Set
        End Property
    End Class

    Public Class GridColumn
        Inherits Component
        Private _caption As String = ""
        Private _field As String = ""
        Private _index As Integer = -1
        Private _width As Integer = 75
        Friend View As ColumnView

        Public Sub New()
            OptionsColumn = New OptionsColumn With {.Owner = Me}
        End Sub

        Public ReadOnly Property OptionsColumn As OptionsColumn
        Public Property Name As String

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : Changed()
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return _field
            End Get
            Set(value As String)
                _field = If(value, "") : Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                _index = value : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _index >= 0
            End Get
            Set(value As Boolean)
                If value AndAlso _index < 0 Then VisibleIndex = Integer.MaxValue
                If Not value Then VisibleIndex = -1
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Changed()
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(_caption <> "", _caption, _field)
        End Function

        Friend Sub Changed()
            TryCast(View, GridView)?.RefreshColumns()
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)
        Private ReadOnly owner As ColumnView
        Friend Sub New(owner As ColumnView)
            Me.owner = owner
        End Sub
        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Items.Add(c) : c.View = owner
            Next
            Changed()
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item) : item.View = owner : Changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : Changed()
        End Sub
        Private Sub Changed()
            TryCast(owner, GridView)?.RefreshColumns()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property GridControl As GridControl
        Public Property Name As String
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ColumnViewOptionsBehavior
        Friend Owner As GridView
        Private _editable As Boolean = True
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value : Owner?.RefreshColumns()
            End Set
        End Property
    End Class

    Public Class ColumnView
        Inherits BaseView
        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub
        Public ReadOnly Property Columns As GridColumnCollection
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Public Enum GridHitTest
        None
        RowCell
        RowIndicator
        Column
        ColumnButton
        ColumnPanel
        EmptyRow
        GroupPanel
    End Enum

    ''' <summary>
    ''' Carries only the kind of hit, whereas XtraGrid's GridHitInfo also reports the RowHandle and
    ''' Column under the point.
    ''' </summary>
    Public Class GridHitInfo
        Public Property HitTest As GridHitTest
        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property
        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return HitTest = GridHitTest.Column OrElse HitTest = GridHitTest.ColumnButton OrElse HitTest = GridHitTest.ColumnPanel
            End Get
        End Property
        Public ReadOnly Property InGroupPanel As Boolean
            Get
                Return HitTest = GridHitTest.GroupPanel
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Class GridOptionsSelection
        Friend Owner As GridView
        Private _multi As Boolean
        Public Property MultiSelect As Boolean
            Get
                Return _multi
            End Get
            Set(value As Boolean)
                _multi = value
                If Owner?.Grid IsNot Nothing Then Owner.Grid.MultiSelect = value
            End Set
        End Property
    End Class

    Partial Public Class GridView
        Inherits ColumnView
        Private _control As GridControl
        Private _table As DataTable
        Friend DataView As DataView
        ''' <summary>
        ''' Only these three events exist, relayed from the DataGridView, whereas XtraGrid's
        ''' GridView also raises events such as FocusedRowChanged and CellValueChanged.
        ''' </summary>
        Public Event KeyDown As KeyEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler

        Public Sub New()
            OptionsBehavior = New ColumnViewOptionsBehavior With {.Owner = Me}
            OptionsSelection = New GridOptionsSelection With {.Owner = Me}
        End Sub

        Public ReadOnly Property OptionsBehavior As ColumnViewOptionsBehavior
        Public ReadOnly Property OptionsSelection As GridOptionsSelection

        Friend ReadOnly Property Grid As DataGridView
            Get
                Return _control?.Grid
            End Get
        End Property

        Public Shadows Property GridControl As GridControl
            Get
                Return _control
            End Get
            Set(value As GridControl)
                If value Is _control Then Return
                _control = value
                MyBase.GridControl = value
                If value Is Nothing Then Return
                Dim g = value.Grid
                g.MultiSelect = OptionsSelection.MultiSelect
                g.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                AddHandler g.KeyDown, Sub(s, e) RaiseEvent KeyDown(Me, e)
                AddHandler g.MouseDown, Sub(s, e) RaiseEvent MouseDown(Me, e)
                AddHandler g.MouseUp, Sub(s, e) RaiseEvent MouseUp(Me, e)
                If value.MainView Is Nothing Then value.MainView = Me
            End Set
        End Property

        ''' <summary>Shows a table (Nothing clears); columns come from the designer or, if none, from the table.</summary>
        Friend Sub Bind(table As DataTable)
            If Grid Is Nothing Then Return
            Dim filter = If(DataView?.RowFilter, "")
            _table = table
            DataView = If(table Is Nothing, Nothing, New DataView(table))
            If DataView IsNot Nothing Then
                Try
                    DataView.RowFilter = filter
                Catch ex As Exception
                End Try
            End If
            If table IsNot Nothing AndAlso Columns.Count = 0 Then
                Dim cols As New List(Of GridColumn)
                For Each dc As DataColumn In table.Columns
                    cols.Add(New GridColumn With {.FieldName = dc.ColumnName, .Caption = dc.Caption, .VisibleIndex = cols.Count})
                Next
                Columns.AddRange(cols.ToArray())
            End If
            Grid.DataSource = Nothing
            RefreshColumns()
            Grid.DataSource = DataView
        End Sub

        Friend Function VisibleColumns() As List(Of GridColumn)
            Return Columns.Where(Function(c) c.VisibleIndex >= 0).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        ''' <summary>Makes the DataGridView columns: visible columns by VisibleIndex, editable where the view and column allow.</summary>
        Friend Sub RefreshColumns()
            Dim g = Grid
            If g Is Nothing Then Return
            g.Columns.Clear()
            For Each c In VisibleColumns()
                Dim dc As New DataGridViewTextBoxColumn With {.Name = If(c.Name, c.FieldName), .DataPropertyName = c.FieldName, .HeaderText = c.GetCaption(), .Width = c.Width, .Tag = c}
                dc.ReadOnly = Not (OptionsBehavior.Editable AndAlso c.OptionsColumn.AllowEdit)
                dc.SortMode = DataGridViewColumnSortMode.Automatic
                g.Columns.Add(dc)
            Next
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(DataView Is Nothing, 0, DataView.Count)
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return DataView(rowHandle)(fieldName)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Return GetRowCellDisplayText(rowHandle, column.FieldName)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Dim v = GetRowCellValue(rowHandle, fieldName)
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Return Convert.ToString(v)
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If Not IsValidRowHandle(rowHandle) Then Return
            DataView(rowHandle).Row(column.FieldName) = If(value, DBNull.Value)
        End Sub

        Private Function RowOf(rowHandle As Integer) As DataGridViewRow
            If Grid Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= Grid.Rows.Count Then Return Nothing
            Return Grid.Rows(rowHandle)
        End Function

        Public Sub SelectRow(rowHandle As Integer)
            Dim r = RowOf(rowHandle)
            If r IsNot Nothing Then r.Selected = True
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            Dim r = RowOf(rowHandle)
            If r IsNot Nothing Then r.Selected = False
        End Sub

        Public Sub InvertRowSelection(rowHandle As Integer)
            Dim r = RowOf(rowHandle)
            If r IsNot Nothing Then r.Selected = Not r.Selected
        End Sub

        Public Sub SelectAll()
            Grid?.SelectAll()
        End Sub

        Public Function GetSelectedRows() As Integer()
            If Grid Is Nothing Then Return New Integer() {}
            Dim l As New List(Of Integer)
            For Each r As DataGridViewRow In Grid.SelectedRows
                l.Add(r.Index)
            Next
            l.Sort()
            Return l.ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return If(Grid Is Nothing, 0, Grid.Rows.GetRowCount(DataGridViewElementStates.Selected))
            End Get
        End Property

        ''' <summary>Takes the selected rows out of their table.</summary>
        Public Sub DeleteSelectedRows()
            RemoveRows(GetSelectedRows())
        End Sub

        Public Sub DeleteRow(rowHandle As Integer)
            If IsValidRowHandle(rowHandle) Then RemoveRows(New Integer() {rowHandle})
        End Sub

        Private Sub RemoveRows(rowHandles As Integer())
            Dim rows = rowHandles.Where(Function(h) IsValidRowHandle(h)).Select(Function(h) DataView(h).Row).ToList()
            For Each r In rows
                r.Table.Rows.Remove(r)
            Next
        End Sub

        Friend Sub AppendRow()
            If _table Is Nothing Then Return
            Dim r = _table.NewRow()
            _table.Rows.Add(r)
            For i = 0 To RowCount - 1
                If DataView(i).Row Is r Then FocusedRowHandle = i : Exit For
            Next
        End Sub

        Public Property FocusedRowHandle As Integer
            Get
                If Grid Is Nothing OrElse Grid.CurrentCell Is Nothing Then Return Global.DevExpress.XtraGrid.GridControl.InvalidRowHandle
                Return Grid.CurrentCell.RowIndex
            End Get
            Set(value As Integer)
                Dim r = RowOf(value)
                If r Is Nothing OrElse Grid.Columns.Count = 0 Then Return
                Dim col = Math.Max(0, If(Grid.CurrentCell Is Nothing, 0, Grid.CurrentCell.ColumnIndex))
                Grid.CurrentCell = r.Cells(col)
            End Set
        End Property

        Public ReadOnly Property IsEditing As Boolean
            Get
                Return Grid IsNot Nothing AndAlso Grid.IsCurrentCellInEditMode
            End Get
        End Property

        Public Sub Focus()
            Grid?.Focus()
        End Sub

        ''' <summary>What lies under a point given in the grid control's client coordinates.</summary>
        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            ' No case here yields GroupPanel, so InGroupPanel is always False, whereas XtraGrid
            ' shows a group panel by default and reports hits on it.
            Dim info As New GridHitInfo
            Dim g = Grid
            If g Is Nothing Then Return info
            Dim p = g.PointToClient(_control.PointToScreen(pt))
            Dim h = g.HitTest(p.X, p.Y)
            Select Case h.Type
                Case DataGridViewHitTestType.Cell : info.HitTest = GridHitTest.RowCell
                Case DataGridViewHitTestType.RowHeader : info.HitTest = GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader : info.HitTest = GridHitTest.Column
                Case DataGridViewHitTestType.TopLeftHeader : info.HitTest = GridHitTest.ColumnButton
                Case Else
                    If Not g.ClientRectangle.Contains(p) Then
                        info.HitTest = GridHitTest.None
                    ElseIf g.ColumnHeadersVisible AndAlso p.Y < g.ColumnHeadersHeight Then
                        info.HitTest = GridHitTest.ColumnPanel
                    Else
                        info.HitTest = GridHitTest.EmptyRow
                    End If
            End Select
            Return info
        End Function

        ''' <summary>
        ''' The string goes straight to DataView.RowFilter, so it uses DataColumn expression syntax,
        ''' not the DevExpress criteria language that XtraGrid's ActiveFilterString parses, such as
        ''' Contains([Name], 'a').
        ''' </summary>
        Public Property ActiveFilterString As String
            Get
                Return If(DataView?.RowFilter, "")
            End Get
            Set(value As String)
                If DataView IsNot Nothing Then DataView.RowFilter = value
            End Set
        End Property

        ''' <summary>
        ''' Shows a one-condition dialog instead of XtraGrid's filter editor, which builds combined
        ''' criteria, and applying it replaces the whole active filter; with no bound table it shows
        ''' nothing.
        ''' </summary>
        Public Sub ShowFilterEditor(column As GridColumn)
            If DataView Is Nothing Then Return
            Using f As New FilterEditorForm(Me, column)
                f.ShowDialog(_control?.FindForm())
            End Using
        End Sub

        Private customization As Form

        ''' <summary>The column chooser: a tool window whose check boxes show and hide the view's columns.</summary>
        Public Sub ShowCustomization()
            ' Lists every column with a check box that shows or hides it, whereas XtraGrid's
            ' Customization Form lists the hidden columns to be dragged onto the column header.
            If customization IsNot Nothing AndAlso Not customization.IsDisposed Then customization.Activate() : Return
            Dim list As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True, .DisplayMember = "Key"}
            For Each c In Columns
                list.Items.Add(New KeyValuePair(Of String, GridColumn)(c.GetCaption(), c), c.Visible)
            Next
            AddHandler list.ItemCheck, Sub(s, e) DirectCast(list.Items(e.Index), KeyValuePair(Of String, GridColumn)).Value.Visible = (e.NewValue = CheckState.Checked)
            customization = New Form With {.Text = "Customization", .FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False,
                .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(200, 220)}
            customization.Controls.Add(list)
            customization.Show(_control?.FindForm())
        End Sub

        ''' <summary>A small dialog: a column, a condition and a value; only matching rows stay shown.</summary>
        Private Class FilterEditorForm
            Inherits Form
            Private ReadOnly view As GridView
            Private ReadOnly cols As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 130}
            Private ReadOnly ops As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
            Private ReadOnly value As New TextBox With {.Width = 150}
            Private Shared ReadOnly Conditions As String() = {"contains", "does not contain", "equals", "does not equal", "begins with", "ends with", "is blank", "is not blank"}

            Public Sub New(view As GridView, column As GridColumn)
                Me.view = view
                Text = "Filter"
                FormBorderStyle = FormBorderStyle.FixedDialog
                MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
                StartPosition = FormStartPosition.CenterParent
                ClientSize = New Size(440, 90)
                Dim visible = view.VisibleColumns()
                For Each c In visible
                    cols.Items.Add(New KeyValuePair(Of String, GridColumn)(c.GetCaption(), c))
                Next
                cols.DisplayMember = "Key"
                cols.SelectedIndex = Math.Max(0, If(column Is Nothing, 0, visible.IndexOf(column)))
                ops.Items.AddRange(Conditions)
                ops.SelectedIndex = 0
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                Dim clear As New Button With {.Text = "Clear filter", .Width = 90}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                cols.Location = New Point(8, 12) : ops.Location = New Point(144, 12) : value.Location = New Point(270, 12)
                clear.Location = New Point(8, 52) : ok.Location = New Point(270, 52) : cancel.Location = New Point(355, 52)
                Controls.AddRange(New Control() {cols, ops, value, clear, ok, cancel})
                AcceptButton = ok : CancelButton = cancel
                AddHandler ok.Click, Sub(s, e) Apply()
                AddHandler clear.Click, Sub(s, e)
                                            view.ActiveFilterString = ""
                                            DialogResult = DialogResult.OK
                                        End Sub
            End Sub

            Private Sub Apply()
                If cols.SelectedItem Is Nothing Then Return
                Dim c = DirectCast(cols.SelectedItem, KeyValuePair(Of String, GridColumn)).Value
                Dim field = "Convert([" & c.FieldName.Replace("\", "\\").Replace("]", "\]") & "], 'System.String')"
                Dim literal = value.Text.Replace("'", "''")
                Dim pattern As New Text.StringBuilder
                For Each ch In literal
                    If "*%[]".IndexOf(ch) >= 0 Then pattern.Append("[").Append(ch).Append("]") Else pattern.Append(ch)
                Next
                Dim expr As String
                Select Case ops.SelectedIndex
                    Case 0 : expr = field & " LIKE '*" & pattern.ToString() & "*'"
                    Case 1 : expr = "ISNULL(" & field & ", '') NOT LIKE '*" & pattern.ToString() & "*'"
                    Case 2 : expr = field & " = '" & literal & "'"
                    Case 3 : expr = "ISNULL(" & field & ", '') <> '" & literal & "'"
                    Case 4 : expr = field & " LIKE '" & pattern.ToString() & "*'"
                    Case 5 : expr = field & " LIKE '*" & pattern.ToString() & "'"
                    Case 6 : expr = "ISNULL(" & field & ", '') = ''"
                    Case Else : expr = "ISNULL(" & field & ", '') <> ''"
                End Select
                view.ActiveFilterString = expr
            End Sub
        End Class
    End Class
End Namespace
