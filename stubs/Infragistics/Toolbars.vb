' Stand-in for Infragistics.Win.UltraWinToolbars: the toolbars manager with its tools, toolbars
' and dock areas. Shown with a MenuStrip (the main menu bar) and ToolStrips in the dock areas.
' A key placed on several bars and menus is one tool: every placement shares the tool's
' SharedProps, and clicks reach the tool kept in the manager's Tools.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinToolbars

    Public Enum ToolDisplayStyle
        [Default]
        ImageOnlyOnToolbars
        TextOnlyAlways
        ImageAndText
    End Enum

    Public Enum GrabHandleStyle
        [Default]
        None
        Standard
    End Enum

    Public Enum DockedPosition
        Top
        Bottom
        Left
        Right
    End Enum

    Public Class ToolEventArgs
        Inherits EventArgs
        Public ReadOnly Property Tool As ToolBase
        Public Sub New(ByVal tool As ToolBase)
            Me.Tool = tool
        End Sub
    End Class

    Public Class ToolClickEventArgs
        Inherits ToolEventArgs
        Public Sub New(ByVal tool As ToolBase)
            MyBase.New(tool)
        End Sub
    End Class

    Public Delegate Sub ToolEventHandler(ByVal sender As Object, ByVal e As ToolEventArgs)
    Public Delegate Sub ToolClickEventHandler(ByVal sender As Object, ByVal e As ToolClickEventArgs)

    Public Class AppearancesSmall
        Public Property Appearance As Appearance
        Public Property HotTrackAppearanceOnToolbar As Appearance
    End Class

    ''' <summary>What every placement of one tool shares; changes reach each shown item.</summary>
    Public Class SharedProps
        Friend ReadOnly Items As New List(Of ToolStripItem)

        Private _caption As String = ""
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = If(value, "")
                For Each i As ToolStripItem In Items
                    If Not TypeOf i Is ToolStripComboBox Then i.Text = _caption
                Next
            End Set
        End Property

        Private _enabled As Boolean = True
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                For Each i As ToolStripItem In Items
                    i.Enabled = value
                Next
            End Set
        End Property

        ''' <summary>
        ''' Only Caption and Enabled reach items already shown. Shortcut, ToolTipText, DisplayStyle
        ''' and the image are read once, when an item is made, so a later change to them shows
        ''' nowhere in this stub. The real shared properties update every placement at once.
        ''' </summary>
        Public Property Shortcut As Shortcut = Shortcut.None
        Public Property ToolTipText As String
        Public Property DisplayStyle As ToolDisplayStyle
        Public ReadOnly Property AppearancesSmall As New AppearancesSmall
    End Class

    ''' <summary>Settings of one placement of a tool.</summary>
    Public Class InstanceProps
        Public Property IsFirstInGroup As Boolean
        Public Property Width As Integer
    End Class

    Public MustInherit Class ToolBase
        Public ReadOnly Property Key As String
        Private ReadOnly _sharedProps As New SharedProps
        Public ReadOnly Property InstanceProps As New InstanceProps
        Friend Manager As UltraToolbarsManager        ' set on the tool kept in the manager
        Friend Owner As ToolsCollection               ' the collection holding this placement

        Public Event ToolClick As ToolClickEventHandler
        Public Event AfterToolActivate As ToolEventHandler
        Public Event ToolValueChanged As ToolEventHandler

        Protected Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        ''' <summary>A new placement of this tool, for a bar or menu.</summary>
        Friend Function CreateInstance() As ToolBase
            Dim t As ToolBase = DirectCast(Activator.CreateInstance(Me.GetType(), New Object() {Key}), ToolBase)
            Return t
        End Function

        Friend Function FindManager() As UltraToolbarsManager
            If Manager IsNot Nothing Then Return Manager
            If Owner IsNot Nothing Then Return Owner.FindManager()
            Return Nothing
        End Function

        ''' <summary>The tool of this key in the manager, which holds the shared settings.</summary>
        Friend Function Root() As ToolBase
            If Manager IsNot Nothing Then Return Me
            Dim m As UltraToolbarsManager = FindManager()
            If m IsNot Nothing AndAlso m.Tools.Exists(Key) Then Return m.Tools(Key)
            Return Me
        End Function

        Public ReadOnly Property SharedProps As SharedProps
            Get
                Dim r As ToolBase = Root()
                If r IsNot Me Then Return r.SharedProps
                Return _sharedProps
            End Get
        End Property

        Public ReadOnly Property CaptionResolved As String
            Get
                Return SharedProps.Caption
            End Get
        End Property

        Friend Sub PerformClick()
            Dim r As ToolBase = Root()
            Dim e As New ToolClickEventArgs(r)
            RaiseEvent ToolClick(r, e)
            If r IsNot Me Then r.RaiseToolClick(e)
            Dim m As UltraToolbarsManager = FindManager()
            If m IsNot Nothing Then m.RaiseToolClick(e)
        End Sub

        Private Sub RaiseToolClick(ByVal e As ToolClickEventArgs)
            RaiseEvent ToolClick(Me, e)
        End Sub

        Friend Sub PerformActivate()
            Dim r As ToolBase = Root()
            r.RaiseActivate()
        End Sub

        Private Sub RaiseActivate()
            RaiseEvent AfterToolActivate(Me, New ToolEventArgs(Me))
        End Sub

        Friend Sub RaiseValueChanged()
            RaiseEvent ToolValueChanged(Me, New ToolEventArgs(Me))
        End Sub

        ''' <summary>The item that shows this placement in a menu or on a bar.</summary>
        Friend Overridable Function CreateItem(ByVal inMenu As Boolean, ByVal images As ImageList) As ToolStripItem
            Dim sp As SharedProps = SharedProps
            Dim item As ToolStripItem
            If inMenu Then
                Dim mi As New ShortcutMenuItem With {.Text = sp.Caption}
                If sp.Shortcut <> Shortcut.None Then
                    Try
                        mi.ShortcutKeys = CType(sp.Shortcut, Keys)
                    Catch ex As Exception
                    End Try
                End If
                item = mi
            Else
                item = New ToolStripButton(sp.Caption)
            End If
            Dim img As Image = Nothing
            If sp.AppearancesSmall.Appearance IsNot Nothing Then img = sp.AppearancesSmall.Appearance.ResolveImage(images)
            item.Image = img
            If Not inMenu Then
                ' ImageAndText is treated like ImageOnlyOnToolbars here, so a button whose image
                ' resolves shows the image alone. The real toolbar shows both image and text for
                ' ImageAndText.
                item.DisplayStyle = If(img Is Nothing OrElse sp.DisplayStyle = ToolDisplayStyle.TextOnlyAlways, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.Image)
            End If
            item.ToolTipText = If(String.IsNullOrEmpty(sp.ToolTipText), sp.Caption.Replace("&", ""), sp.ToolTipText)
            item.Enabled = sp.Enabled
            AddHandler item.Click, Sub() PerformClick()
            AddHandler item.MouseEnter, Sub() PerformActivate()
            sp.Items.Add(item)
            Return item
        End Function
    End Class

    ''' <summary>A menu item that leaves its editing shortcut (Ctrl+A/C/V/X/Z/Y, Del) to a text box that has the keyboard.</summary>
    Friend Class ShortcutMenuItem
        Inherits ToolStripMenuItem

        Protected Overrides Function ProcessCmdKey(ByRef m As Message, ByVal keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Control Or Keys.A, Keys.Control Or Keys.C, Keys.Control Or Keys.V, Keys.Control Or Keys.X, Keys.Control Or Keys.Z, Keys.Control Or Keys.Y, Keys.Delete
                    If TypeOf Control.FromHandle(m.HWnd) Is TextBoxBase Then Return False
            End Select
            Return MyBase.ProcessCmdKey(m, keyData)
        End Function
    End Class

    Public Class ButtonTool
        Inherits ToolBase
        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class PopupMenuTool
        Inherits ToolBase
        Private ReadOnly _tools As ToolsCollection

        Public Sub New(ByVal key As String)
            MyBase.New(key)
            _tools = New ToolsCollection(Me)
        End Sub

        ''' <summary>The tools of the menu; every placement of the menu shows the same list.</summary>
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Dim r As ToolBase = Root()
                If r IsNot Me Then Return DirectCast(r, PopupMenuTool).Tools
                Return _tools
            End Get
        End Property

        Friend Overrides Function CreateItem(ByVal inMenu As Boolean, ByVal images As ImageList) As ToolStripItem
            Dim sp As SharedProps = SharedProps
            Dim mi As New ToolStripMenuItem(sp.Caption)
            mi.Enabled = sp.Enabled
            If inMenu AndAlso sp.AppearancesSmall.Appearance IsNot Nothing Then mi.Image = sp.AppearancesSmall.Appearance.ResolveImage(images)
            sp.Items.Add(mi)
            FillMenu(mi, images)
            ' The list can change after the menu is built (recent files), so it is read again each time it opens.
            AddHandler mi.DropDownOpening, Sub() FillMenu(mi, images)
            AddHandler mi.MouseEnter, Sub() PerformActivate()
            Return mi
        End Function

        Private Sub FillMenu(ByVal mi As ToolStripMenuItem, ByVal images As ImageList)
            For Each old As ToolStripItem In mi.DropDownItems
                For Each t As ToolBase In Tools
                    t.SharedProps.Items.Remove(old)
                Next
            Next
            mi.DropDownItems.Clear()
            UltraToolbarsManager.FillItems(mi.DropDownItems, Tools, True, images)
        End Sub
    End Class

    Public Class ComboBoxTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        Private _valueList As ValueList = New ValueList
        Public Property ValueList As ValueList
            Get
                Dim r As ToolBase = Root()
                If r IsNot Me Then Return DirectCast(r, ComboBoxTool).ValueList
                Return _valueList
            End Get
            Set(ByVal value As ValueList)
                _valueList = value
            End Set
        End Property

        Private _autoComplete As Boolean
        Public Property AutoComplete As Boolean
            Get
                Dim r As ToolBase = Root()
                If r IsNot Me Then Return DirectCast(r, ComboBoxTool).AutoComplete
                Return _autoComplete
            End Get
            Set(ByVal value As Boolean)
                Dim r As ToolBase = Root()
                If r IsNot Me Then DirectCast(r, ComboBoxTool).AutoComplete = value : Return
                _autoComplete = value
                For Each i As ToolStripItem In SharedProps.Items
                    SetAutoComplete(DirectCast(i, ToolStripComboBox))
                Next
            End Set
        End Property

        Private _value As Object
        ''' <summary>The data value of the chosen item.</summary>
        Public Property Value As Object
            Get
                Dim r As ToolBase = Root()
                If r IsNot Me Then Return DirectCast(r, ComboBoxTool).Value
                Return _value
            End Get
            Set(ByVal v As Object)
                Dim r As ToolBase = Root()
                If r IsNot Me Then DirectCast(r, ComboBoxTool).Value = v : Return
                If Object.Equals(_value, v) Then Return
                _value = v
                For Each i As ToolStripItem In SharedProps.Items
                    Dim cb As ToolStripComboBox = DirectCast(i, ToolStripComboBox)
                    Dim idx As Integer = IndexOfValue(v)
                    If cb.SelectedIndex <> idx Then cb.SelectedIndex = idx
                Next
                RaiseValueChanged()
            End Set
        End Property

        Private Function IndexOfValue(ByVal v As Object) As Integer
            Dim items As ValueListItemsCollection = ValueList.ValueListItems
            For i As Integer = 0 To items.Count - 1
                If Object.Equals(items(i).DataValue, v) Then Return i
            Next
            Return -1
        End Function

        Private Sub SetAutoComplete(ByVal cb As ToolStripComboBox)
            If AutoComplete Then
                cb.AutoCompleteSource = AutoCompleteSource.ListItems
                cb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            Else
                cb.AutoCompleteMode = AutoCompleteMode.None
            End If
        End Sub

        Friend Overrides Function CreateItem(ByVal inMenu As Boolean, ByVal images As ImageList) As ToolStripItem
            Dim r As ComboBoxTool = DirectCast(Root(), ComboBoxTool)
            Dim cb As New ToolStripComboBox()
            If InstanceProps.Width > 0 Then cb.Size = New Size(InstanceProps.Width, cb.Height)
            cb.ToolTipText = r.SharedProps.Caption
            cb.Enabled = r.SharedProps.Enabled
            cb.DropDownStyle = ComboBoxStyle.DropDown
            Dim fill As Action = Sub()
                                     cb.Items.Clear()
                                     For Each it As ValueListItem In r.ValueList.ValueListItems
                                         cb.Items.Add(it)
                                     Next
                                 End Sub
            fill()
            Dim list As ValueList = r.ValueList
            AddHandler list.ValueListItems.Changed, Sub() fill()
            r.SetAutoComplete(cb)
            AddHandler cb.SelectedIndexChanged,
                Sub()
                    If cb.SelectedIndex >= 0 AndAlso cb.SelectedIndex < r.ValueList.ValueListItems.Count Then
                        r.Value = r.ValueList.ValueListItems(cb.SelectedIndex).DataValue
                    End If
                End Sub
            AddHandler cb.MouseEnter, Sub() PerformActivate()
            r.SharedProps.Items.Add(cb)
            Return cb
        End Function
    End Class

    ''' <summary>Tools keyed case-insensitively, and by index.</summary>
    Public Class ToolsCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of ToolBase)
        Friend ReadOnly OwnerObject As Object

        Friend Sub New(ByVal owner As Object)
            OwnerObject = owner
        End Sub

        Friend Function FindManager() As UltraToolbarsManager
            If TypeOf OwnerObject Is UltraToolbarsManager Then Return DirectCast(OwnerObject, UltraToolbarsManager)
            If TypeOf OwnerObject Is UltraToolbar Then Return DirectCast(OwnerObject, UltraToolbar).Manager
            If TypeOf OwnerObject Is ToolBase Then Return DirectCast(OwnerObject, ToolBase).FindManager()
            Return Nothing
        End Function

        Private ReadOnly Property IsManagerList As Boolean
            Get
                Return TypeOf OwnerObject Is UltraToolbarsManager
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ToolBase
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As ToolBase
            Get
                Dim i As Integer = IndexOf(key)
                If i < 0 Then Throw New KeyNotFoundException("No tool with key '" & key & "'.")
                Return _list(i)
            End Get
        End Property

        Private Function IndexOf(ByVal key As String) As Integer
            For i As Integer = 0 To _list.Count - 1
                If String.Equals(_list(i).Key, key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Function Exists(ByVal key As String) As Boolean
            Return IndexOf(key) >= 0
        End Function

        Public Function Add(ByVal tool As ToolBase) As ToolBase
            If IsManagerList Then
                If Exists(tool.Key) Then Throw New ArgumentException("Key already exists: " & tool.Key)
                tool.Manager = DirectCast(OwnerObject, UltraToolbarsManager)
            ElseIf tool.Manager IsNot Nothing OrElse tool.Owner IsNot Nothing Then
                ' A tool already placed elsewhere gets a new placement of its own.
                tool = tool.CreateInstance()
            End If
            tool.Owner = Me
            _list.Add(tool)
            Return tool
        End Function

        Public Sub AddRange(ByVal tools() As ToolBase)
            For Each t As ToolBase In tools
                Add(t)
            Next
        End Sub

        Public Function Contains(ByVal tool As ToolBase) As Boolean
            Return tool IsNot Nothing AndAlso _list.Contains(tool)
        End Function

        Public Sub Remove(ByVal tool As ToolBase)
            If _list.Remove(tool) Then
                tool.Owner = Nothing
                If IsManagerList Then tool.Manager = Nothing
            End If
        End Sub

        Public Sub Clear()
            For Each t As ToolBase In _list
                t.Owner = Nothing
                If IsManagerList Then t.Manager = Nothing
            Next
            _list.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToArray().GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' No member of these settings is read in this stub. Bars cannot be dragged, docked elsewhere,
    ''' floated, hidden or customized, and they never show a grab handle, whereas the real toolbars
    ''' honor each of these settings.
    ''' </summary>
    Public Class ToolbarSettings
        Public Property AllowCustomize As DefaultableBoolean
        Public Property AllowDockBottom As DefaultableBoolean
        Public Property AllowDockLeft As DefaultableBoolean
        Public Property AllowDockRight As DefaultableBoolean
        Public Property AllowDockTop As DefaultableBoolean
        Public Property AllowFloating As DefaultableBoolean
        Public Property AllowHiding As DefaultableBoolean
        Public Property GrabHandleStyle As GrabHandleStyle
    End Class

    Public Class UltraToolbar
        Public Property Key As String
        Public Property Text As String
        Public Property DockedRow As Integer
        Public Property DockedColumn As Integer
        ''' <summary>
        ''' The floating size and location are kept but never used here, since every bar stays
        ''' docked in the top area.
        ''' </summary>
        Public Property FloatingSize As Size
        Public Property FloatingLocation As Point
        Public Property IsMainMenuBar As Boolean
        Public ReadOnly Property Settings As New ToolbarSettings
        Public ReadOnly Property Tools As ToolsCollection
        Friend Manager As UltraToolbarsManager

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(ByVal key As String)
            Me.Key = key
            Tools = New ToolsCollection(Me)
        End Sub
    End Class

    Public Class ToolbarsCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of UltraToolbar)
        Private ReadOnly _manager As UltraToolbarsManager

        Friend Sub New(ByVal manager As UltraToolbarsManager)
            _manager = manager
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraToolbar
            Get
                Return _list(index)
            End Get
        End Property

        Public Sub AddRange(ByVal toolbars() As UltraToolbar)
            For Each t As UltraToolbar In toolbars
                t.Manager = _manager
                _list.Add(t)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    ''' <summary>Holds the tools and toolbars and shows them in its container.</summary>
    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Tools As ToolsCollection
        Public ReadOnly Property Toolbars As ToolbarsCollection
        ''' <summary>
        ''' DesignerFlags, ShowFullMenusDelay and ImageTransparentColor are stored but never read in
        ''' this stub. The real manager draws ImageTransparentColor as see-through in its images.
        ''' </summary>
        Public Property DesignerFlags As Integer
        Public Property ImageListSmall As ImageList
        Public Property ImageTransparentColor As Color
        Public Property ShowFullMenusDelay As Integer
        Public Event ToolClick As ToolClickEventHandler

        Private _initializing As Boolean
        Private _container As ContainerControl
        Private _built As Boolean

        Public Sub New()
            Tools = New ToolsCollection(Me)
            Toolbars = New ToolbarsCollection(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property DockWithinContainer As ContainerControl
            Get
                Return _container
            End Get
            Set(ByVal value As ContainerControl)
                _container = value
                If Not _initializing Then BuildBars()
            End Set
        End Property

        Friend Sub RaiseToolClick(ByVal e As ToolClickEventArgs)
            RaiseEvent ToolClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            BuildBars()
        End Sub

        Friend Shared Sub FillItems(ByVal target As ToolStripItemCollection, ByVal tools As ToolsCollection, ByVal inMenu As Boolean, ByVal images As ImageList)
            For Each t As ToolBase In tools
                If t.InstanceProps.IsFirstInGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(t.CreateItem(inMenu, images))
            Next
        End Sub

        ''' <summary>The main menu bar becomes the form's menu, the other bars tool strips in rows.</summary>
        Private Sub BuildBars()
            ' Runs at most once. Toolbars, or tools on bars, added after the first build never
            ' appear, and every bar goes into the one top dock area. The real manager shows such
            ' changes at once.
            If _built OrElse _container Is Nothing OrElse Toolbars.Count = 0 Then Return
            _built = True
            Dim area As UltraToolbarsDockArea = Nothing
            For Each c As Control In _container.Controls
                Dim d As UltraToolbarsDockArea = TryCast(c, UltraToolbarsDockArea)
                If d IsNot Nothing AndAlso d.ToolbarsManager Is Me AndAlso d.DockedPosition = DockedPosition.Top Then area = d
            Next
            If area Is Nothing Then
                area = New UltraToolbarsDockArea With {.ToolbarsManager = Me, .DockedPosition = DockedPosition.Top}
                _container.Controls.Add(area)
            End If
            Dim bars As New List(Of UltraToolbar)
            For Each b As UltraToolbar In Toolbars
                bars.Add(b)
            Next
            bars.Sort(Function(a, b) If(a.DockedRow <> b.DockedRow, a.DockedRow.CompareTo(b.DockedRow), a.DockedColumn.CompareTo(b.DockedColumn)))
            Dim rows As New List(Of Control)
            Dim rowOf As Integer = Integer.MinValue
            Dim rowPanel As FlowLayoutPanel = Nothing
            For Each b As UltraToolbar In bars
                Dim strip As ToolStrip
                If b.IsMainMenuBar Then
                    strip = New MenuStrip()
                Else
                    strip = New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden}
                End If
                strip.Name = b.Key
                strip.Text = b.Text
                FillItems(strip.Items, b.Tools, b.IsMainMenuBar, ImageListSmall)
                If b.IsMainMenuBar Then
                    strip.Dock = DockStyle.Top
                    rows.Add(strip)
                    Dim f As Form = TryCast(_container, Form)
                    If f IsNot Nothing Then f.MainMenuStrip = DirectCast(strip, MenuStrip)
                    rowOf = Integer.MinValue
                    Continue For
                End If
                If rowPanel Is Nothing OrElse b.DockedRow <> rowOf Then
                    rowPanel = New FlowLayoutPanel With {.Dock = DockStyle.Top, .WrapContents = False, .Margin = New Padding(0)}
                    rows.Add(rowPanel)
                    rowOf = b.DockedRow
                End If
                strip.Dock = DockStyle.None
                strip.AutoSize = True
                rowPanel.Controls.Add(strip)
            Next
            ' Docked controls are laid out from the last one added, so rows go in from the bottom.
            Dim total As Integer = 0
            For i As Integer = rows.Count - 1 To 0 Step -1
                Dim r As Control = rows(i)
                If TypeOf r Is FlowLayoutPanel Then
                    Dim h As Integer = 0
                    For Each s As Control In r.Controls
                        h = Math.Max(h, s.PreferredSize.Height + s.Margin.Vertical)
                    Next
                    r.Height = h
                Else
                    r.Height = r.PreferredSize.Height
                End If
                total += r.Height
                area.Controls.Add(r)
            Next
            area.Height = total
            ' The bars keep their height when the form scales its fonts (AutoScaleBaseSize).
            area.AutoSize = True
            area.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End Sub
    End Class

    ''' <summary>The edge of the form where bars dock.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Panel

        Public Property ToolbarsManager As UltraToolbarsManager

        Private _position As DockedPosition
        Public Property DockedPosition As DockedPosition
            Get
                Return _position
            End Get
            Set(ByVal value As DockedPosition)
                _position = value
                Select Case value
                    Case DockedPosition.Top : Dock = DockStyle.Top
                    Case DockedPosition.Bottom : Dock = DockStyle.Bottom
                    Case DockedPosition.Left : Dock = DockStyle.Left
                    Case DockedPosition.Right : Dock = DockStyle.Right
                End Select
            End Set
        End Property

        Public Sub New()
            Size = New Size(0, 0)
        End Sub
    End Class

End Namespace
