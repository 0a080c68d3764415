' Stands in for DevExpress (XtraBars): the bar manager, its items, menus and popup menu, shown as a
' MenuStrip, ToolStrips and a StatusStrip of System.Windows.Forms. Only the members the program uses.
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars
    ''' <summary>
    ''' This stub's enum has only Always and Never, while DevExpress also offers OnlyInCustomizing
    ''' and OnlyInRuntime. So any hidden state here is simply Never.
    ''' </summary>
    Public Enum BarItemVisibility
        Always
        Never
    End Enum

    Public Enum BarDockStyle
        Top
        Bottom
    End Enum

    Public Enum BarCanDockStyle
        Bottom = 16
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
    End Class
    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class ListItemClickEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer)
            Me.Index = index
        End Sub
        Public ReadOnly Property Index As Integer
    End Class
    Public Delegate Sub ListItemClickEventHandler(sender As Object, e As ListItemClickEventArgs)

    Public Class QueryShowPopupMenuEventArgs
        Inherits CancelEventArgs
        Public Sub New(control As Control, position As Point)
            Me.Control = control : Me.Position = position
        End Sub
        Public ReadOnly Property Control As Control
        ''' <summary>Where the menu is asked for, in screen coordinates.</summary>
        Public ReadOnly Property Position As Point
    End Class
    Public Delegate Sub QueryShowPopupMenuEventHandler(sender As Object, e As QueryShowPopupMenuEventArgs)

    Public Class BarShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    ''' <summary>Where a link is shown; the view made for it differs.</summary>
    Friend Enum LinkPlace
        Menu
        Toolbar
        Status
    End Enum

    Public Class BarItemLink
        Friend Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
    End Class

    Public Class BarItemLinkCollection
        Inherits DevExpress.XtraEditors.Controls.NotifyingCollection(Of BarItemLink)
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l As New BarItemLink(item, beginGroup)
            MyBase.Add(l)
            Return l
        End Function
        Public Overloads Sub Remove(item As BarItem)
            For i = Count - 1 To 0 Step -1
                If Me(i).Item Is item Then RemoveAt(i)
            Next
        End Sub
    End Class

    Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.New(item, False)
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
    End Class

    ''' <summary>The designer's list of links; each one added becomes a link of the owner.</summary>
    Public Class LinksInfo
        Inherits AddRangeCollection(Of LinkPersistInfo)
        Private ReadOnly links As BarItemLinkCollection
        Friend Sub New(links As BarItemLinkCollection)
            Me.links = links
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As LinkPersistInfo)
            MyBase.InsertItem(index, item)
            links.Add(item.Item, item.BeginGroup)
        End Sub
    End Class

    Public Class BarItem
        Inherits Component
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Private _glyph As Image
        Private _manager As BarManager
        Friend ReadOnly Views As New List(Of ToolStripItem)
        Public Event ItemClick As ItemClickEventHandler

        Public Property Manager As BarManager
            Get
                Return _manager
            End Get
            Set(value As BarManager)
                _manager = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : UpdateViews()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : UpdateViews()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value : UpdateViews()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(value As Image)
                _glyph = value : UpdateViews()
            End Set
        End Property

        Public Property Id As Integer
        Public Property Name As String
        Public Property ItemShortcut As BarShortcut
        Public Property PaintStyle As BarItemPaintStyle

        Friend ReadOnly Property Shown As Boolean
            Get
                Return _visibility = BarItemVisibility.Always
            End Get
        End Property


        ''' <summary>Makes the Windows Forms item that shows a link of this item.</summary>
        Friend Overridable Function CreateView(place As LinkPlace) As ToolStripItem
            Dim v As ToolStripItem
            If place = LinkPlace.Menu Then
                v = New ToolStripMenuItem
            Else
                v = New ToolStripButton With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
            End If
            AddHandler v.Click, Sub(s, e) OnClick()
            Return v
        End Function

        Friend Function MakeView(place As LinkPlace) As ToolStripItem
            Return Register(CreateView(place))
        End Function

        ''' <summary>The views of one link; an editor with a caption gets a label before it.</summary>
        Friend Overridable Function MakeViews(place As LinkPlace) As ToolStripItem()
            Return {MakeView(place)}
        End Function

        Friend Function Register(v As ToolStripItem) As ToolStripItem
            v.Tag = Me
            Views.Add(v)
            ShowState(v)
            Return v
        End Function

        ''' <summary>Shows a changed state on every view, on the thread that owns them.</summary>
        Friend Sub UpdateViews()
            Dim host = Views.ToArray().Select(Function(v) v.Owner).FirstOrDefault(Function(o) o IsNot Nothing AndAlso o.IsHandleCreated)
            If host IsNot Nothing AndAlso host.InvokeRequired Then
                host.BeginInvoke(New MethodInvoker(AddressOf UpdateViews))
                Return
            End If
            For Each v In Views.ToArray()
                ShowState(v)
            Next
        End Sub

        ''' <summary>Puts caption, image, enabled and visible state onto one view.</summary>
        Friend Overridable Sub ShowState(v As ToolStripItem)
            If Not TypeOf v Is ToolStripControlHost Then v.Text = _caption
            v.Enabled = _enabled
            v.Available = Shown
            ' Mono keeps painting a hidden host's control unless the control is hidden too.
            If TypeOf v Is ToolStripControlHost Then DirectCast(v, ToolStripControlHost).Control.Visible = Shown
            If Not TypeOf v Is ToolStripControlHost Then v.Image = _glyph
            Dim mi = TryCast(v, ToolStripMenuItem)
            ' This stub applies the shortcut only to menu views, through ShortcutKeys. A key
            ' combination that ToolStripMenuItem rejects is dropped silently, and toolbar links
            ' get no shortcut at all. In DevExpress, the bar manager fires the item's shortcut
            ' wherever the item is linked.
            If mi IsNot Nothing AndAlso ItemShortcut IsNot Nothing Then
                Try
                    mi.ShortcutKeys = ItemShortcut.Key
                Catch
                End Try
            End If
        End Sub

        Friend Overridable Sub OnClick()
            If Not _enabled Then Return
            RaiseEvent ItemClick(If(CObj(_manager), Me), New ItemClickEventArgs(Me))
        End Sub

        Public Sub PerformClick()
            OnClick()
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarLargeButtonItem
        Inherits BarButtonItem
        Friend Overrides Function CreateView(place As LinkPlace) As ToolStripItem
            Dim v = MyBase.CreateView(place)
            If place = LinkPlace.Toolbar Then
                v.TextImageRelation = TextImageRelation.ImageAboveText
                v.ImageScaling = ToolStripItemImageScaling.None
            End If
            Return v
        End Function
    End Class

    Public Class BarCheckItem
        Inherits BarItem
        Private _checked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If value = _checked Then Return
                _checked = value
                UpdateViews()
                RaiseEvent CheckedChanged(If(CObj(Manager), Me), New ItemClickEventArgs(Me))
            End Set
        End Property

        Friend Overrides Sub ShowState(v As ToolStripItem)
            MyBase.ShowState(v)
            If TypeOf v Is ToolStripMenuItem Then DirectCast(v, ToolStripMenuItem).Checked = _checked
            If TypeOf v Is ToolStripButton Then DirectCast(v, ToolStripButton).Checked = _checked
        End Sub

        Friend Overrides Sub OnClick()
            If Not Enabled Then Return
            Checked = Not Checked
            MyBase.OnClick()
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        ''' <summary>
        ''' This stub reads TextAlignment only when a view is created, so changing it later leaves
        ''' existing labels as they were. DevExpress applies the new alignment to the item's links.
        ''' </summary>
        Public Property TextAlignment As StringAlignment = StringAlignment.Near
        Friend Overrides Function CreateView(place As LinkPlace) As ToolStripItem
            Dim v As ToolStripLabel = If(place = LinkPlace.Status, New ToolStripStatusLabel, New ToolStripLabel)
            v.TextAlign = If(TextAlignment = StringAlignment.Far, ContentAlignment.MiddleRight, If(TextAlignment = StringAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
            AddHandler v.Click, Sub(s, e) OnClick()
            Return v
        End Function
    End Class

    ''' <summary>An editor on a bar: a progress bar for RepositoryItemProgressBar, else a text box.</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private _value As Object
        Public Event EditValueChanged As EventHandler
        Public Property Edit As RepositoryItem
        ''' <summary>
        ''' This stub reads Width only when a view is created, so changing it afterwards does not
        ''' resize existing editors, unlike DevExpress.
        ''' </summary>
        Public Property Width As Integer = 100

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                UpdateViews()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function MakeViews(place As LinkPlace) As ToolStripItem()
            If Caption = "" OrElse (PaintStyle <> BarItemPaintStyle.Caption AndAlso place <> LinkPlace.Menu) OrElse TypeOf Edit Is RepositoryItemProgressBar OrElse TypeOf Edit Is RepositoryItemMarqueeProgressBar Then Return MyBase.MakeViews(place)
            Return {Register(New ToolStripLabel), MakeView(place)}
        End Function

        Friend Overrides Function CreateView(place As LinkPlace) As ToolStripItem
            If TypeOf Edit Is RepositoryItemMarqueeProgressBar Then
                Return New ToolStripProgressBar With {.Style = ProgressBarStyle.Marquee, .AutoSize = False, .Width = Width}
            End If
            If TypeOf Edit Is RepositoryItemProgressBar Then
                Return New ToolStripProgressBar With {.Minimum = 0, .Maximum = 100, .AutoSize = False, .Width = Width}
            End If
            Dim box As New TextBox
            Dim te = TryCast(Edit, RepositoryItemTextEdit)
            If te IsNot Nothing Then box.PasswordChar = te.PasswordChar
            AddHandler box.TextChanged, Sub(s, e)
                                            If box.Text <> If(_value Is Nothing, "", _value.ToString()) Then
                                                _value = box.Text
                                                UpdateViews()
                                                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                                            End If
                                        End Sub
            Return New EditHost(box) With {.AutoSize = False, .Size = New Size(Width, 21)}
        End Function

        ''' <summary>Hosts the text box at the item's width (Mono's ToolStripTextBox takes no width).</summary>
        Private Class EditHost
            Inherits ToolStripControlHost
            Public Sub New(c As Control)
                MyBase.New(c)
            End Sub
            Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
                Return Size
            End Function
        End Class

        Friend Overrides Sub ShowState(v As ToolStripItem)
            MyBase.ShowState(v)
            Dim pb = TryCast(v, ToolStripProgressBar)
            If pb IsNot Nothing AndAlso pb.Style <> ProgressBarStyle.Marquee Then
                Dim n As Integer
                If _value IsNot Nothing AndAlso Integer.TryParse(Convert.ToString(_value), n) Then pb.Value = Math.Max(pb.Minimum, Math.Min(pb.Maximum, n)) Else pb.Value = pb.Minimum
            ElseIf TypeOf v Is EditHost AndAlso Not DirectCast(v, EditHost).Focused Then
                Dim t = If(_value Is Nothing, "", _value.ToString())
                If v.Text <> t Then v.Text = t
            End If
        End Sub
    End Class

    ''' <summary>A sub-menu: its links are listed afresh each time it opens.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public Event Popup As EventHandler
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Sub New()
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Friend Overrides Function CreateView(place As LinkPlace) As ToolStripItem
            Dim v As ToolStripDropDownItem = If(place = LinkPlace.Menu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton)
            BarManager.FillMenu(v.DropDownItems, ItemLinks)
            AddHandler v.DropDownOpening, Sub(s, e)
                                              RaiseEvent Popup(Me, EventArgs.Empty)
                                              BarManager.FillMenu(v.DropDownItems, ItemLinks)
                                          End Sub
            Return v
        End Function
    End Class

    ''' <summary>A list of strings shown as entries in the menu that holds it.</summary>
    Public Class BarListItem
        Inherits BarItem
        Public Event ListItemClick As ListItemClickEventHandler
        Public ReadOnly Property Strings As New System.Collections.ObjectModel.Collection(Of String)

        Friend Function CreateEntries() As List(Of ToolStripItem)
            Dim list As New List(Of ToolStripItem)
            For i = 0 To Strings.Count - 1
                Dim index = i
                Dim mi As New ToolStripMenuItem(Strings(i)) With {.Enabled = Enabled}
                AddHandler mi.Click, Sub(s, e) PerformListItemClick(index)
                list.Add(mi)
            Next
            Return list
        End Function

        Public Sub PerformListItemClick(index As Integer)
            RaiseEvent ListItemClick(If(CObj(Manager), Me), New ListItemClickEventArgs(index))
        End Sub

        Friend Overrides Function CreateView(place As LinkPlace) As ToolStripItem
            Dim v As ToolStripDropDownItem = If(place = LinkPlace.Menu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton)
            v.DropDownItems.AddRange(CreateEntries().ToArray())
            AddHandler v.DropDownOpening, Sub(s, e)
                                              v.DropDownItems.Clear()
                                              v.DropDownItems.AddRange(CreateEntries().ToArray())
                                          End Sub
            Return v
        End Function
    End Class

    ''' <summary>
    ''' This stub stores these options but never reads them. Multi-line wrapping, whole-row
    ''' stretching, drag borders and quick customization therefore have no effect here, although in
    ''' DevExpress they change how the bar looks and behaves.
    ''' </summary>
    Public Class BarOptions
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
    End Class

    Public Class Bar
        Private _manager As BarManager
        Public Sub New()
            LinksPersistInfo = New LinksInfo(ItemLinks)
            AddHandler ItemLinks.Changed, Sub(s, e) _manager?.Rebuild()
        End Sub
        Public Property Manager As BarManager
            Get
                Return _manager
            End Get
            Set(value As BarManager)
                _manager = value
            End Set
        End Property
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        ''' <summary>
        ''' This stub checks Visible only while rebuilding. Setting it afterwards neither hides nor
        ''' shows the bar until something else triggers a rebuild, whereas DevExpress shows or hides
        ''' the bar at once.
        ''' </summary>
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' This stub stores CanDockStyle but never reads it. Its strips cannot be dragged, floated
        ''' or redocked, because the toolbar grips are hidden when the strips are built.
        ''' </summary>
        Public Property CanDockStyle As BarCanDockStyle
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Friend Strip As ToolStrip
    End Class

    Public Class Bars
        Inherits AddRangeCollection(Of Bar)
        Private ReadOnly owner As BarManager
        Friend Sub New(owner As BarManager)
            Me.owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Bar)
            MyBase.InsertItem(index, item)
            item.Manager = owner
            owner.Rebuild()
        End Sub
    End Class

    Public Class BarManagerItems
        Inherits AddRangeCollection(Of BarItem)
        Private ReadOnly owner As BarManager
        Friend Sub New(owner As BarManager)
            Me.owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            MyBase.InsertItem(index, item)
            item.Manager = owner
        End Sub
    End Class

    Public Class AddRangeCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>The place on the form where bars are docked; the manager puts its strips in it.</summary>
    Public Class BarDockControl
        Inherits Control
        Public Property Manager As BarManager
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            AddHandler e.Control.SizeChanged, Sub(s, a) FitContent()
            FitContent()
        End Sub
        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            FitContent()
        End Sub
        Friend Sub FitContent()
            Dim n = 0
            For Each c As Control In Controls
                n += If(Dock = DockStyle.Left OrElse Dock = DockStyle.Right, c.Width, c.Height)
            Next
            If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then Width = n Else Height = n
        End Sub
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As Control
        Private initializing As Boolean
        Private built As Boolean
        Private ReadOnly popups As New Dictionary(Of Control, PopupMenu)
        Public Event QueryShowPopupMenu As QueryShowPopupMenuEventHandler

        Public Sub New()
            Bars = New Bars(Me)
            Items = New BarManagerItems(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public ReadOnly Property Bars As Bars
        Public ReadOnly Property Items As BarManagerItems
        Public ReadOnly Property DockControls As New AddRangeCollection(Of BarDockControl)
        ''' <summary>
        ''' This stub keeps the repository list but never reads it. Each editor takes its settings
        ''' from its own BarEditItem.Edit.
        ''' </summary>
        Public ReadOnly Property RepositoryItems As New AddRangeCollection(Of RepositoryItem)
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        ''' <summary>
        ''' This stub stores MaxItemId but never reads it, and assigns no item ids.
        ''' </summary>
        Public Property MaxItemId As Integer

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                If value IsNot Nothing Then AddHandler value.HandleCreated, Sub(s, e) If Not built Then Rebuild()
                Rebuild()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            Rebuild()
        End Sub

        ''' <summary>Fills a menu's items with views of the links; a list item adds its strings in place.</summary>
        Friend Shared Sub FillMenu(target As ToolStripItemCollection, links As BarItemLinkCollection)
            ForgetViews(target)
            target.Clear()
            For Each l In links
                If l.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                Dim li = TryCast(l.Item, BarListItem)
                If li IsNot Nothing Then
                    target.AddRange(li.CreateEntries().ToArray())
                Else
                    target.AddRange(l.Item.MakeViews(LinkPlace.Menu))
                End If
            Next
        End Sub

        Private Shared Sub ForgetViews(items As ToolStripItemCollection)
            For Each v As ToolStripItem In items
                Dim bi = TryCast(v.Tag, BarItem)
                If bi IsNot Nothing Then bi.Views.Remove(v)
                If TypeOf v Is ToolStripDropDownItem Then ForgetViews(DirectCast(v, ToolStripDropDownItem).DropDownItems)
            Next
        End Sub

        ''' <summary>Shows the bars: main menu as a MenuStrip, status bar as a StatusStrip, others as ToolStrips.</summary>
        Friend Sub Rebuild()
            If initializing OrElse _form Is Nothing Then Return
            built = True
            For Each b In Bars
                If b.Strip IsNot Nothing Then
                    ForgetViews(b.Strip.Items)
                    b.Strip.Parent?.Controls.Remove(b.Strip)
                    b.Strip.Dispose()
                    b.Strip = Nothing
                End If
            Next
            Dim ordered = Bars.Where(Function(b) b.Visible).OrderBy(Function(b) If(b Is MainMenu, -1, b.DockRow)).ThenBy(Function(b) b.DockCol).ToList()
            ' Docked controls stack in reverse order of adding, so the last bar is added first.
            ordered.Reverse()
            For Each b In ordered
                Dim strip As ToolStrip
                Dim place = LinkPlace.Toolbar
                If b Is MainMenu Then
                    strip = New MenuStrip : place = LinkPlace.Menu
                ElseIf b Is StatusBar Then
                    strip = New StatusStrip : place = LinkPlace.Status
                Else
                    strip = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
                End If
                strip.Text = b.Text
                strip.Stretch = True
                For Each l In b.ItemLinks
                    If l.BeginGroup AndAlso strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator)
                    strip.Items.AddRange(l.Item.MakeViews(place))
                Next
                b.Strip = strip
                Dim dockStyle = If(b.DockStyle = BarDockStyle.Bottom OrElse b Is StatusBar, System.Windows.Forms.DockStyle.Bottom, System.Windows.Forms.DockStyle.Top)
                strip.Dock = dockStyle
                Dim host As Control = DockControls.FirstOrDefault(Function(d) d.Dock = dockStyle)
                If host Is Nothing Then host = _form
                host.Controls.Add(strip)
                If host Is _form Then strip.SendToBack()
                If TypeOf strip Is MenuStrip AndAlso TypeOf _form Is Form Then DirectCast(_form, Form).MainMenuStrip = DirectCast(strip, MenuStrip)
            Next
            For Each d In DockControls
                d.FitContent()
            Next
        End Sub

        ''' <summary>Attaches a popup menu to a control (Nothing detaches); it opens on a right click.</summary>
        Public Sub SetPopupContextMenu(control As Control, menu As PopupMenu)
            If control Is Nothing Then Return
            If Not popups.ContainsKey(control) Then HookRightClick(control, control)
            popups(control) = menu
        End Sub

        Private Sub HookRightClick(target As Control, owner As Control)
            AddHandler target.MouseUp, Sub(s, e) If e.Button = MouseButtons.Right Then ShowContextMenu(owner)
            For Each c As Control In target.Controls
                HookRightClick(c, owner)
            Next
        End Sub

        Private Sub ShowContextMenu(owner As Control)
            Dim menu As PopupMenu = Nothing
            If Not popups.TryGetValue(owner, menu) OrElse menu Is Nothing Then Return
            Dim e As New QueryShowPopupMenuEventArgs(owner, System.Windows.Forms.Control.MousePosition)
            RaiseEvent QueryShowPopupMenu(Me, e)
            If Not e.Cancel Then menu.ShowPopup(e.Position)
        End Sub
    End Class

    Public Class PopupMenu
        Inherits Component
        Private strip As ContextMenuStrip
        Public Event BeforePopup As CancelEventHandler

        Public Sub New()
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public Property Manager As BarManager
        Public Property Name As String
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        ''' <summary>Opens the menu at a screen point unless a BeforePopup handler cancels it.</summary>
        Public Sub ShowPopup(position As Point)
            Dim e As New CancelEventArgs
            RaiseEvent BeforePopup(Me, e)
            If e.Cancel Then Return
            If strip Is Nothing Then strip = New ContextMenuStrip
            BarManager.FillMenu(strip.Items, ItemLinks)
            strip.Show(position)
        End Sub
    End Class
End Namespace
