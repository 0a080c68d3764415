' Stands in for DevExpress (XtraEditors, Utils, LookAndFeel, XtraTab): its editors, drawn with System.Windows.Forms controls.
' Only the members the program uses.
Imports XC = DevExpress.XtraEditors.Controls

Namespace DevExpress.Utils
    Public Class AppearanceOptions
        Friend Owner As AppearanceObject
        Private _useFont, _useBackColor As Boolean
        Public Property UseFont As Boolean
            Get
                Return _useFont
            End Get
            Set(value As Boolean)
                _useFont = value : Owner?.OnChanged()
            End Set
        End Property
        Public Property UseBackColor As Boolean
            Get
                Return _useBackColor
            End Get
            Set(value As Boolean)
                _useBackColor = value : Owner?.OnChanged()
            End Set
        End Property
    End Class

    Public Class AppearanceObject
        Private _font As Font
        Private _back, _back2 As Color
        Private _mode As Drawing2D.LinearGradientMode
        Public ReadOnly Property Options As New AppearanceOptions With {.Owner = Me}
        Friend Event Changed As EventHandler
        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : OnChanged()
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : OnChanged()
            End Set
        End Property
        Public Property BackColor2 As Color
            Get
                Return _back2
            End Get
            Set(value As Color)
                _back2 = value : OnChanged()
            End Set
        End Property
        Public Property GradientMode As Drawing2D.LinearGradientMode
            Get
                Return _mode
            End Get
            Set(value As Drawing2D.LinearGradientMode)
                _mode = value : OnChanged()
            End Set
        End Property

        ''' <summary>Puts the colours and font that the options switch on onto a control.</summary>
        Friend Sub ApplyTo(c As Control)
            If Options.UseFont AndAlso _font IsNot Nothing Then c.Font = _font
            If Options.UseBackColor Then c.BackColor = _back
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        ''' <summary>
        ''' The skin name is only stored, and nothing in this stub reads it, so controls keep their
        ''' Windows Forms look. In DevExpress, setting it on a DefaultLookAndFeel reskins the
        ''' application's controls.
        ''' </summary>
        Public Property SkinName As String = "Caramel"
    End Class

    Public Class DefaultLookAndFeel
        Inherits System.ComponentModel.Component
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
    End Enum

    Public Enum AutoCompleteType
        [Default]
    End Enum

    ''' <summary>
    ''' None of these settings reach the hosted text box, so typed input is neither masked nor
    ''' checked. In DevExpress, an EditMask with a MaskType other than None limits what may be
    ''' entered and how it is shown.
    ''' </summary>
    Public Class MaskProperties
        Public Property AutoComplete As AutoCompleteType
        Public Property BeepOnError As Boolean
        Public Property EditMask As String = ""
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property MaskType As MaskType
        Public Property PlaceHolder As Char = "_"c
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
    End Enum

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
    End Enum

    ''' <summary>A list that tells its owner when it changes; base of the editors' item lists.</summary>
    Public Class NotifyingCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Friend Event Changed As EventHandler
        Public Sub AddRange(newItems As T())
            For Each i As T In newItems
                Items.Add(i)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item) : RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item) : RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A button of an editor; the hosted combo box draws its own.</summary>
    Public Class EditorButton
        ''' <summary>
        ''' The kind argument is ignored and no button is created or drawn. DevExpress builds a
        ''' button of the given predefined kind.
        ''' </summary>
        Public Sub New(Optional kind As ButtonPredefines = ButtonPredefines.Combo)
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits NotifyingCollection(Of EditorButton)
    End Class

    Public Class ComboBoxItemCollection
        Inherits NotifyingCollection(Of Object)
    End Class

    Public Class ImageComboBoxItem
        Public Sub New()
        End Sub
        ''' <summary>The stand-in shows no images: the image index is not kept.</summary>
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description : Me.Value = value
        End Sub
        Public Property Description As String
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return If(Description, If(Value Is Nothing, "", Value.ToString()))
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits NotifyingCollection(Of ImageComboBoxItem)
    End Class

    Public Class RadioGroupItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
        Public Property Value As Object
        Public Property Description As String
    End Class

    Public Class RadioGroupItemCollection
        Inherits NotifyingCollection(Of RadioGroupItem)
    End Class

    Public Class ImageListBoxItem
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    Public Class OpenLinkEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub OpenLinkEventHandler(sender As Object, e As OpenLinkEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Settings of an editor; the editor re-reads them whenever one changes.</summary>
    Public Class RepositoryItem
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Friend Event Changed As EventHandler
        Private _border As XC.BorderStyles
        Private _readOnly As Boolean
        Public Sub New()
            AddHandler Appearance.Changed, AddressOf OnChanged
        End Sub
        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Friend Sub OnChanged(sender As Object, e As EventArgs)
            OnChanged()
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property AutoHeight As Boolean = True
        Public Property AccessibleName As String
        Public Property AccessibleDescription As String
        Public Property Name As String
        Public Property BorderStyle As XC.BorderStyles
            Get
                Return _border
            End Get
            Set(value As XC.BorderStyles)
                _border = value : OnChanged()
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged()
            End Set
        End Property
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            OnChanged()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _pwd As Char
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property PasswordChar As Char
            Get
                Return _pwd
            End Get
            Set(value As Char)
                _pwd = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _style As XC.TextEditStyles
        Public Sub New()
            AddHandler Buttons.Changed, AddressOf OnChanged
        End Sub
        Public ReadOnly Property Buttons As New XC.EditorButtonCollection
        Public Property TextEditStyle As XC.TextEditStyles
            Get
                Return _style
            End Get
            Set(value As XC.TextEditStyles)
                _style = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            AddHandler Items.Changed, AddressOf OnChanged
        End Sub
        Public ReadOnly Property Items As New XC.ComboBoxItemCollection
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Sub New()
            AddHandler Items.Changed, AddressOf OnChanged
        End Sub
        Public Shadows ReadOnly Property Items As New XC.ImageComboBoxItemCollection
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property Increment As Decimal = 1D
        Public Property IsFloatValue As Boolean = True

        ''' <summary>Keeps a number within MinValue and MaxValue (no limits while both are 0).</summary>
        Friend Function Clamp(v As Decimal) As Decimal
            If MinValue = 0D AndAlso MaxValue = 0D Then Return v
            Return Math.Min(Math.Max(v, MinValue), MaxValue)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = "Check"
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public Sub New()
            AddHandler Items.Changed, AddressOf OnChanged
        End Sub
        Public ReadOnly Property Items As New XC.RadioGroupItemCollection
    End Class

    ''' <summary>A progress bar from 0 to 100.</summary>
    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits System.Windows.Forms.Form
    End Class

    Public Enum SplitPanelVisibility
        Both
        Panel1
        Panel2
    End Enum

    ''' <summary>An editor: a control that hosts one Windows Forms control and keeps an EditValue.</summary>
    Public MustInherit Class BaseEdit
        Inherits Control
        Protected ReadOnly repo As Repository.RepositoryItem
        Protected _value As Object
        Protected applying As Boolean
        Public Event EditValueChanged As EventHandler

        Protected Sub New(item As Repository.RepositoryItem)
            repo = item
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            AddHandler repo.Changed, Sub(s, e) ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItem
            Get
                Return repo
            End Get
        End Property

        Public Overridable Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                ShowValueQuietly()
                OnEditValueChanged()
            End Set
        End Property

        Protected Overridable Sub ShowValue()
        End Sub

        ''' <summary>Shows the value without taking the hosted control's change events for the user's.</summary>
        Protected Sub ShowValueQuietly()
            applying = True
            Try
                ShowValue()
            Finally
                applying = False
            End Try
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Re-reads the settings (Properties) into the hosted control.</summary>
        Protected Overridable Sub ApplyProperties()
            repo.Appearance.ApplyTo(Me)
            If repo.AccessibleName IsNot Nothing Then AccessibleName = repo.AccessibleName
        End Sub

        ''' <summary>Lets the hosted control's keys and clicks reach the editor's own events.</summary>
        Protected Sub Hook(c As Control)
            AddHandler c.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler c.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler c.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler c.Click, Sub(s, e) OnClick(e)
            AddHandler c.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler c.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler c.MouseUp, Sub(s, e) OnMouseUp(e)
        End Sub

        Protected MustOverride ReadOnly Property Inner As Control

        Public Shadows Function Focus() As Boolean
            Return Inner.Focus()
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Inner.Focus()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            Inner.Enabled = Enabled
        End Sub
    End Class

    Public Class TextEdit
        Inherits BaseEdit
        Protected ReadOnly box As New TextBox With {.Dock = DockStyle.Fill}

        Public Sub New()
            Me.New(New Repository.RepositoryItemTextEdit)
        End Sub

        Protected Sub New(item As Repository.RepositoryItem)
            MyBase.New(item)
            Controls.Add(box)
            Hook(box)
            AddHandler box.TextChanged, AddressOf BoxTextChanged
            Size = New Size(100, 20)
        End Sub

        Protected Overrides ReadOnly Property Inner As Control
            Get
                Return box
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemTextEdit
            Get
                Return DirectCast(repo, Repository.RepositoryItemTextEdit)
            End Get
        End Property

        Private Sub BoxTextChanged(sender As Object, e As EventArgs)
            If applying Then Return
            _value = TextToValue(box.Text)
            OnTextChanged(EventArgs.Empty)
            OnEditValueChanged()
        End Sub

        Protected Overridable Function TextToValue(t As String) As Object
            Return t
        End Function

        Protected Overrides Sub ShowValue()
            box.Text = If(_value Is Nothing, "", Convert.ToString(_value))
            OnTextChanged(EventArgs.Empty)
        End Sub

        Public Overrides Property Text As String
            Get
                Return box.Text
            End Get
            Set(value As String)
                box.Text = value
            End Set
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim p = Properties
            box.PasswordChar = p.PasswordChar
            box.ReadOnly = p.ReadOnly
            box.BorderStyle = If(p.BorderStyle = XC.BorderStyles.NoBorder, BorderStyle.None, BorderStyle.Fixed3D)
            p.Appearance.ApplyTo(box)
        End Sub

        Public ReadOnly Property CanUndo As Boolean
            Get
                Return box.CanUndo
            End Get
        End Property

        Public Sub Undo()
            box.Undo()
        End Sub

        Public Sub SelectAll()
            box.SelectAll()
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            MyBase.New(New Repository.RepositoryItemMemoEdit)
            box.Multiline = True
            box.AcceptsReturn = True
            box.ScrollBars = ScrollBars.Vertical
        End Sub

        ''' <summary>Mono keeps a docked text box one line high: the box is sized to the editor here.</summary>
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            box.SetBounds(0, 0, ClientSize.Width, ClientSize.Height)
        End Sub
        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemMemoEdit
            Get
                Return DirectCast(repo, Repository.RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    Public Class SpinEdit
        Inherits TextEdit
        Private ReadOnly spin As New VScrollBar With {.Dock = DockStyle.Right, .Width = 16, .Minimum = 0, .Maximum = 2, .LargeChange = 1, .Value = 1}

        Public Sub New()
            MyBase.New(New Repository.RepositoryItemSpinEdit)
            Controls.Add(spin)
            spin.BringToFront()
            box.Dock = DockStyle.Fill
            box.BringToFront()
            AddHandler spin.Scroll, AddressOf SpinScroll
            AddHandler box.KeyDown, AddressOf BoxKeyDown
            AddHandler box.Leave, Sub(s, e) Clamp()
            _value = 0D
            box.Text = "0"
        End Sub

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemSpinEdit
            Get
                Return DirectCast(repo, Repository.RepositoryItemSpinEdit)
            End Get
        End Property

        Private Shared Function NumberOf(o As Object) As Decimal
            Dim d As Decimal
            If o IsNot Nothing AndAlso Decimal.TryParse(Convert.ToString(o), d) Then Return d
            Return 0D
        End Function

        Protected Overrides Function TextToValue(t As String) As Object
            Dim d As Decimal
            If Decimal.TryParse(t, d) Then Return If(Properties.IsFloatValue, CObj(d), CObj(CInt(d)))
            Return _value
        End Function

        ''' <summary>A number set from code is kept within the limits, in its own type.</summary>
        Public Overrides Property EditValue As Object
            Get
                Return _value
            End Get
            Set(v As Object)
                Dim n = NumberOf(v)
                Dim c = Properties.Clamp(n)
                If c <> n OrElse v Is Nothing Then v = If(Properties.IsFloatValue, CObj(c), CObj(CInt(c)))
                MyBase.EditValue = v
            End Set
        End Property

        Private Sub Clamp()
            Dim n = NumberOf(_value)
            Dim c = Properties.Clamp(n)
            If c <> n OrElse box.Text <> Convert.ToString(_value) Then EditValue = c
        End Sub

        Private Sub StepBy(sign As Integer)
            EditValue = Properties.Clamp(NumberOf(_value) + sign * Properties.Increment)
        End Sub

        Private Sub SpinScroll(sender As Object, e As ScrollEventArgs)
            If e.Type = ScrollEventType.SmallDecrement Then StepBy(1)
            If e.Type = ScrollEventType.SmallIncrement Then StepBy(-1)
            spin.Value = 1
        End Sub

        Private Sub BoxKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Up Then StepBy(1) : e.Handled = True
            If e.KeyCode = Keys.Down Then StepBy(-1) : e.Handled = True
        End Sub
    End Class

    Public Class HyperLinkEdit
        Inherits BaseEdit
        Private ReadOnly link As New LinkLabel With {.Dock = DockStyle.Fill, .AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
        Public Event OpenLink As XC.OpenLinkEventHandler

        Public Sub New()
            MyBase.New(New Repository.RepositoryItemHyperLinkEdit)
            Controls.Add(link)
            Hook(link)
            AddHandler link.LinkClicked, Sub(s, e) PerformOpenLink()
            Size = New Size(100, 20)
        End Sub

        Protected Overrides ReadOnly Property Inner As Control
            Get
                Return link
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemHyperLinkEdit
            Get
                Return DirectCast(repo, Repository.RepositoryItemHyperLinkEdit)
            End Get
        End Property

        Protected Overrides Sub ShowValue()
            link.Text = If(_value Is Nothing, "", _value.ToString())
        End Sub

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            ShowValue()
        End Sub

        Public Overrides Property Text As String
            Get
                Return link.Text
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property

        ''' <summary>Raises OpenLink; then the shell opens the value.</summary>
        Public Sub PerformOpenLink()
            ' These event arguments carry no Handled flag, so a handler cannot stop the shell from
            ' opening the value afterwards, which DevExpress allows. Any exception from starting
            ' the process is swallowed here.
            RaiseEvent OpenLink(Me, New XC.OpenLinkEventArgs)
            If _value IsNot Nothing Then
                Try
                    Process.Start(_value.ToString())
                Catch
                End Try
            End If
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits BaseEdit
        Protected ReadOnly combo As New ComboBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
        Private undoText As String = ""
        Private lastText As String = ""
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Me.New(New Repository.RepositoryItemComboBox)
        End Sub

        Protected Sub New(item As Repository.RepositoryItem)
            MyBase.New(item)
            Controls.Add(combo)
            Hook(combo)
            AddHandler combo.TextChanged, AddressOf ComboTextChanged
            AddHandler combo.SelectedIndexChanged, AddressOf ComboIndexChanged
            Size = New Size(100, 20)
        End Sub

        Protected Overrides ReadOnly Property Inner As Control
            Get
                Return combo
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemComboBox
            Get
                Return DirectCast(repo, Repository.RepositoryItemComboBox)
            End Get
        End Property

        Protected Overridable Function ListItems() As IList
            Return Properties.Items
        End Function

        Protected Overridable ReadOnly Property ListOnly As Boolean
            Get
                Return Properties.TextEditStyle <> XC.TextEditStyles.Standard
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            applying = True
            Try
                combo.DropDownStyle = If(ListOnly, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
                combo.Items.Clear()
                For Each o In ListItems()
                    combo.Items.Add(o)
                Next
                ShowValue()
            Finally
                applying = False
            End Try
        End Sub

        Protected Overridable Function ValueOfItem(item As Object) As Object
            Return item
        End Function

        Protected Overrides Sub ShowValue()
            Dim idx = -1
            Dim items = ListItems()
            For i = 0 To items.Count - 1
                Dim v = ValueOfItem(items(i))
                If Object.Equals(v, _value) OrElse (v IsNot Nothing AndAlso _value IsNot Nothing AndAlso v.ToString() = _value.ToString()) Then idx = i : Exit For
            Next
            If idx >= 0 OrElse ListOnly Then
                combo.SelectedIndex = idx
            Else
                combo.SelectedIndex = -1
                combo.Text = If(_value Is Nothing, "", _value.ToString())
            End If
            lastText = combo.Text
        End Sub

        Private Sub ComboTextChanged(sender As Object, e As EventArgs)
            If applying Then Return
            If Not combo.Focused Then undoText = lastText
            If combo.SelectedIndex < 0 Then _value = combo.Text
            lastText = combo.Text
            OnTextChanged(EventArgs.Empty)
            OnEditValueChanged()
        End Sub

        Private Sub ComboIndexChanged(sender As Object, e As EventArgs)
            If combo.SelectedIndex >= 0 AndAlso Not applying Then _value = ValueOfItem(ListItems()(combo.SelectedIndex))
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            If Not applying Then OnEditValueChanged()
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            undoText = combo.Text
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return combo.SelectedIndex
            End Get
            Set(value As Integer)
                combo.SelectedIndex = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return combo.Text
            End Get
            Set(value As String)
                If ListOnly Then
                    combo.SelectedIndex = combo.FindStringExact(value)
                Else
                    combo.Text = value
                End If
            End Set
        End Property

        Public ReadOnly Property CanUndo As Boolean
            Get
                Return combo.Text <> undoText
            End Get
        End Property

        Public Sub Undo()
            Dim t = combo.Text
            Text = undoText
            undoText = t
        End Sub

        Public Sub SelectAll()
            If combo.DropDownStyle <> ComboBoxStyle.DropDownList Then combo.SelectAll()
        End Sub
    End Class

    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit
        Public Sub New()
            MyBase.New(New Repository.RepositoryItemImageComboBox)
        End Sub
        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemImageComboBox
            Get
                Return DirectCast(repo, Repository.RepositoryItemImageComboBox)
            End Get
        End Property
        Protected Overrides Function ListItems() As IList
            Return Properties.Items
        End Function
        Protected Overrides ReadOnly Property ListOnly As Boolean
            Get
                Return True
            End Get
        End Property
        Protected Overrides Function ValueOfItem(item As Object) As Object
            Return DirectCast(item, XC.ImageComboBoxItem).Value
        End Function
    End Class

    Public Class CheckEdit
        Inherits BaseEdit
        Private ReadOnly check As New CheckBox With {.Dock = DockStyle.Fill, .AutoSize = False}
        Public Event CheckedChanged As EventHandler

        Public Sub New()
            MyBase.New(New Repository.RepositoryItemCheckEdit)
            Controls.Add(check)
            Hook(check)
            AddHandler check.CheckedChanged, AddressOf CheckChanged
            _value = False
            Size = New Size(75, 19)
            ApplyProperties()
        End Sub

        Protected Overrides ReadOnly Property Inner As Control
            Get
                Return check
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemCheckEdit
            Get
                Return DirectCast(repo, Repository.RepositoryItemCheckEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            check.Text = Properties.Caption
            Properties.Appearance.ApplyTo(check)
        End Sub

        Private Sub CheckChanged(sender As Object, e As EventArgs)
            If applying Then Return
            _value = check.Checked
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            OnEditValueChanged()
        End Sub

        Protected Overrides Sub ShowValue()
            Dim was = check.Checked
            check.Checked = _value IsNot Nothing AndAlso _value IsNot DBNull.Value AndAlso Convert.ToBoolean(_value)
            If was <> check.Checked Then RaiseEvent CheckedChanged(Me, EventArgs.Empty)
        End Sub

        Public Property Checked As Boolean
            Get
                Return check.Checked
            End Get
            Set(value As Boolean)
                If value <> check.Checked Then EditValue = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                If repo IsNot Nothing Then Properties.Caption = value
            End Set
        End Property
    End Class

    Public Class RadioGroup
        Inherits BaseEdit
        Private ReadOnly host As New Panel With {.Dock = DockStyle.Fill}
        Private buttons As New List(Of RadioButton)
        Private _index As Integer = -1
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            MyBase.New(New Repository.RepositoryItemRadioGroup)
            Controls.Add(host)
            Hook(host)
            Size = New Size(100, 96)
        End Sub

        Protected Overrides ReadOnly Property Inner As Control
            Get
                Return If(_index >= 0 AndAlso _index < buttons.Count, buttons(_index), CType(host, Control))
            End Get
        End Property

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemRadioGroup
            Get
                Return DirectCast(repo, Repository.RepositoryItemRadioGroup)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            host.BorderStyle = If(Properties.BorderStyle = XC.BorderStyles.NoBorder, BorderStyle.None, BorderStyle.FixedSingle)
            If Properties.Appearance.Options.UseBackColor Then host.BackColor = Properties.Appearance.BackColor
            host.Controls.Clear()
            buttons.Clear()
            For Each it In Properties.Items
                Dim rb As New RadioButton With {.Text = it.Description, .AutoSize = False, .BackColor = Color.Transparent}
                Hook(rb)
                AddHandler rb.CheckedChanged, AddressOf ButtonChecked
                buttons.Add(rb)
                host.Controls.Add(rb)
            Next
            If _index >= buttons.Count Then _index = -1
            If _index < 0 Then _index = FindIndex(_value)
            ShowValueQuietly()
            LayoutButtons()
        End Sub

        Private Function FindIndex(v As Object) As Integer
            For i = 0 To Properties.Items.Count - 1
                If Object.Equals(Properties.Items(i).Value, v) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutButtons()
        End Sub

        ''' <summary>Items go one below the other, sharing the height.</summary>
        Private Sub LayoutButtons()
            If buttons.Count = 0 Then Return
            Dim area = host.ClientRectangle
            Dim h = Math.Max(1, (area.Height - 2) \ buttons.Count)
            For i = 0 To buttons.Count - 1
                buttons(i).SetBounds(4, 1 + i * h, Math.Max(1, area.Width - 4), h)
            Next
        End Sub

        Protected Overrides Sub ShowValue()
            Dim idx = FindIndex(_value)
            If idx < 0 OrElse _index < 0 OrElse Not Object.Equals(Properties.Items(_index).Value, _value) Then SetIndex(idx, False)
            For i = 0 To buttons.Count - 1
                buttons(i).Checked = (i = _index)
            Next
        End Sub

        Private Sub SetIndex(i As Integer, raise As Boolean)
            If i = _index Then Return
            _index = i
            If raise Then
                _value = If(i >= 0, Properties.Items(i).Value, Nothing)
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                OnEditValueChanged()
            End If
        End Sub

        Private Sub ButtonChecked(sender As Object, e As EventArgs)
            Dim rb = DirectCast(sender, RadioButton)
            If applying OrElse Not rb.Checked Then Return
            SetIndex(buttons.IndexOf(rb), True)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= Properties.Items.Count Then value = -1
                If value = _index Then Return
                applying = True
                Try
                    For i = 0 To buttons.Count - 1
                        buttons(i).Checked = (i = value)
                    Next
                Finally
                    applying = False
                End Try
                SetIndex(value, True)
            End Set
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                ShowValueQuietly()
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                OnEditValueChanged()
            End Set
        End Property
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
            IntegralHeight = False
        End Sub

        Public Function GetItemValue(index As Integer) As Object
            Dim o = MyBase.Items(index)
            If TypeOf o Is XC.ImageListBoxItem Then Return DirectCast(o, XC.ImageListBoxItem).Value
            Return o
        End Function

        Public Sub SetItemValue(value As Object, index As Integer)
            MyBase.Items(index) = value
        End Sub

        Public Shadows ReadOnly Property SelectedValue As Object
            Get
                Return If(SelectedIndex < 0, Nothing, GetItemValue(SelectedIndex))
            End Get
        End Property

        Public Sub SelectAll()
            If SelectionMode = SelectionMode.MultiSimple OrElse SelectionMode = SelectionMode.MultiExtended Then
                BeginUpdate()
                For i = 0 To MyBase.Items.Count - 1
                    SetSelected(i, True)
                Next
                EndUpdate()
            End If
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ImageListBoxItemCollection
        Private ReadOnly list As ListBox.ObjectCollection
        Friend Sub New(l As ListBox.ObjectCollection)
            list = l
        End Sub
        Public Function Add(value As Object) As Integer
            Return list.Add(New XC.ImageListBoxItem(value))
        End Function
        Public Sub RemoveAt(index As Integer)
            list.RemoveAt(index)
        End Sub
        Public Sub Clear()
            list.Clear()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
    End Class

    Public Class ImageListBoxControl
        Inherits ListBoxControl
        Public Sub New()
            Items = New ImageListBoxItemCollection(MyBase.Items)
        End Sub
        Public Shadows ReadOnly Property Items As ImageListBoxItemCollection
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        Private _border As XC.BorderStyles

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            AddHandler Appearance.Changed, Sub(s, e)
                                               Appearance.ApplyTo(Me)
                                               Invalidate()
                                           End Sub
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject

        Public Shadows Property BorderStyle As XC.BorderStyles
            Get
                Return _border
            End Get
            Set(value As XC.BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = XC.BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Dim a = Appearance
            If a.Options.UseBackColor AndAlso Not a.BackColor2.IsEmpty AndAlso ClientRectangle.Width > 0 AndAlso ClientRectangle.Height > 0 Then
                Using b As New Drawing2D.LinearGradientBrush(ClientRectangle, a.BackColor, a.BackColor2, a.GradientMode)
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            Else
                MyBase.OnPaintBackground(e)
            End If
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel with its caption drawn in a header band.</summary>
    Public Class GroupControl
        Inherits PanelControl
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e) : Invalidate() : PerformLayout()
        End Sub
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r = MyBase.DisplayRectangle
                Dim h = Font.Height + 6
                Return New Rectangle(r.X + 2, r.Y + h, Math.Max(0, r.Width - 4), Math.Max(0, r.Height - h - 2))
            End Get
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim h = Font.Height + 6
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, 0, 0, Width, h)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Point(4, 3), ForeColor)
        End Sub
    End Class

    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements System.ComponentModel.ISupportInitialize
        Private _position As Integer = -1
        Private _visibility As SplitPanelVisibility

        ''' <summary>True puts the panels side by side, False one above the other.</summary>
        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
                ApplyPosition()
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                _position = value
                ApplyPosition()
            End Set
        End Property

        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return _visibility
            End Get
            Set(value As SplitPanelVisibility)
                _visibility = value
                Panel1Collapsed = (value = SplitPanelVisibility.Panel2)
                Panel2Collapsed = (value = SplitPanelVisibility.Panel1)
            End Set
        End Property

        Private Sub ApplyPosition()
            If _position < 0 Then Return
            Dim room = If(Orientation = Orientation.Vertical, Width, Height) - SplitterWidth
            If room <= 0 Then Return
            Try
                SplitterDistance = Math.Max(Panel1MinSize, Math.Min(_position, room - Panel2MinSize))
            Catch ex As Exception
            End Try
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            ApplyPosition()
        End Sub

        Public Sub New()
            AddHandler SplitterMoved, Sub(s, e)
                                          If Created Then _position = SplitterDistance
                                      End Sub
        End Sub

        Public Shadows Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Shadows Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            ApplyPosition()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Class PageAppearance
        Public ReadOnly Property PageClient As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class XtraTabPage
        Inherits TabPage
        Public Sub New()
            AddHandler Appearance.PageClient.Changed, Sub(s, e) Appearance.PageClient.ApplyTo(Me)
        End Sub
        Public ReadOnly Property Appearance As New PageAppearance
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize
        Private _images As Object

        Public Property Images As Object
            Get
                Return _images
            End Get
            Set(value As Object)
                _images = value
                ' Only an ImageList reaches the tabs. Any other image source is kept in the
                ' property but never shown, while DevExpress also accepts its own image
                ' collections.
                ImageList = TryCast(value, ImageList)
            End Set
        End Property

        Public Shadows Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
