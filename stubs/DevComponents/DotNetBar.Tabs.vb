' Stand-in for DevComponents DotNetBar: the tab controls (TabControl, SuperTabControl,
' SuperTabStrip), their tabs (TabItem, SuperTabItem) and panels (TabControlPanel,
' SuperTabControlPanel). Each tab control draws its visible tabs in a row along its top and keeps
' its docked panels below that row; clicking a tab selects it (raising the changing and changed
' events), shows the tab's attached panel, hides the other tabs' panels, and raises the tab's Click.
Namespace DevComponents.DotNetBar

    ''' <summary>A tab: its text, and the panel it shows when selected.</summary>
    Public MustInherit Class TabItemBase
        Inherits BaseItem

        Private _attachedControl As Control

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property AttachedControl As Control
            Get
                Return _attachedControl
            End Get
            Set(value As Control)
                _attachedControl = value
                NotifyChanged()
            End Set
        End Property
    End Class

    ''' <summary>The common part of the tab controls: the row of tabs, the selection, and the panels.</summary>
    Public MustInherit Class TabStripControl
        Inherits Control
        Implements ISupportInitialize

        Private _selectedTab As BaseItem
        Private _requestedIndex As Integer = 0
        Private _selectionIsFallback As Boolean
        Private _selectedTabFont As Font

        Public ReadOnly Property Tabs As SubItemsCollection

        Protected Sub New()
            Tabs = New SubItemsCollection(AddressOf TabsChanged)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property SelectedTabFont As Font
            Get
                Return _selectedTabFont
            End Get
            Set(value As Font)
                _selectedTabFont = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The index of the selected tab; an index set before the tabs are added is kept
        ''' and applied (without events) once that tab exists, the first tab standing in until then.</summary>
        Public Property SelectedTabIndex As Integer
            Get
                If _selectedTab Is Nothing Then Return _requestedIndex
                Return Tabs.IndexOf(_selectedTab)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Tabs.Count Then
                    SelectTab(Tabs(value))
                Else
                    _requestedIndex = value
                End If
            End Set
        End Property

        Protected ReadOnly Property SelectedItem As BaseItem
            Get
                Return _selectedTab
            End Get
        End Property

        ''' <summary>The font of the tabs that are not selected.</summary>
        Protected Overridable ReadOnly Property NormalTabFont As Font
            Get
                Return Font
            End Get
        End Property

        Protected Overridable ReadOnly Property StripHeight As Integer
            Get
                Return Math.Max(NormalTabFont.Height, If(_selectedTabFont, NormalTabFont).Height) + 10
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim client = ClientRectangle
                Return New Rectangle(client.X, client.Y + StripHeight, client.Width, Math.Max(0, client.Height - StripHeight))
            End Get
        End Property

        Protected Sub SelectTab(tab As BaseItem)
            If tab Is _selectedTab Then Exit Sub
            Dim oldTab = _selectedTab
            If OnSelectedTabChanging(oldTab, tab) Then Exit Sub
            _selectedTab = tab
            _selectionIsFallback = False
            UpdatePanels()
            Invalidate()
            OnSelectedTabChanged(oldTab, tab)
        End Sub

        ''' <summary>Raises the control's changing event; returns True when a handler cancels.</summary>
        Protected Overridable Function OnSelectedTabChanging(oldTab As BaseItem, newTab As BaseItem) As Boolean
            Return False
        End Function

        Protected Overridable Sub OnSelectedTabChanged(oldTab As BaseItem, newTab As BaseItem)
        End Sub

        ''' <summary>Keeps a selection while tabs come and go: the requested index once that tab exists,
        ''' until then (or when it never will) the first tab.</summary>
        Private Sub TabsChanged()
            If _selectedTab IsNot Nothing AndAlso Not Tabs.Contains(_selectedTab) Then _selectedTab = Nothing
            If (_selectedTab Is Nothing OrElse _selectionIsFallback) AndAlso Tabs.Count > 0 Then
                _selectionIsFallback = _requestedIndex < 0 OrElse _requestedIndex >= Tabs.Count
                _selectedTab = Tabs(If(_selectionIsFallback, 0, _requestedIndex))
            End If
            UpdatePanels()
            Invalidate()
        End Sub

        Private Sub UpdatePanels()
            For Each tabItem In Tabs.OfType(Of TabItemBase)()
                If tabItem.AttachedControl Is Nothing Then Continue For
                tabItem.AttachedControl.Visible = tabItem Is _selectedTab
                If tabItem Is _selectedTab Then tabItem.AttachedControl.BringToFront()
            Next
        End Sub

        Private Function TabBounds() As List(Of KeyValuePair(Of BaseItem, Rectangle))
            Dim result As New List(Of KeyValuePair(Of BaseItem, Rectangle))
            Dim x As Integer = 2
            For Each tabItem In Tabs.Where(Function(t) t.Visible)
                Dim width = TextRenderer.MeasureText(tabItem.Text, TabFont(tabItem)).Width + 20
                result.Add(New KeyValuePair(Of BaseItem, Rectangle)(tabItem, New Rectangle(x, 2, width, StripHeight - 2)))
                x += width
            Next
            Return result
        End Function

        Private Function TabFont(tab As BaseItem) As Font
            If tab Is _selectedTab AndAlso _selectedTabFont IsNot Nothing Then Return _selectedTabFont
            Return NormalTabFont
        End Function

        ''' <summary>
        ''' Draws flat tabs in system colours only; this painting reads none of ColorScheme,
        ''' TabItem.BackColor and BackColor2, TabStripColor, TabStyle or PredefinedColor, whereas
        ''' DotNetBar colours its tabs from them.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, StripHeight - 1, Width, StripHeight - 1)
            For Each entry In TabBounds()
                Dim selected = entry.Key Is _selectedTab
                Dim bounds = entry.Value
                If Not selected Then bounds.Inflate(0, -1) : bounds.Offset(0, 1)
                e.Graphics.FillRectangle(If(selected, SystemBrushes.Window, SystemBrushes.ControlLight), bounds)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
                If selected Then e.Graphics.DrawLine(SystemPens.Window, bounds.X + 1, bounds.Bottom - 1, bounds.Right - 2, bounds.Bottom - 1)
                TextRenderer.DrawText(e.Graphics, entry.Key.Text, TabFont(entry.Key), bounds, SystemColors.ControlText,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            For Each entry In TabBounds()
                If entry.Value.Contains(e.Location) Then
                    SelectTab(entry.Key)
                    If entry.Key Is _selectedTab Then entry.Key.RaiseClick()
                    Exit For
                End If
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            UpdatePanels()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            UpdatePanels()
        End Sub
    End Class

    ' ---- TabControl ----

    Public Class TabItem
        Inherits TabItemBase

        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class TabStripTabChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property OldTab As TabItem
        Public ReadOnly Property NewTab As TabItem

        Public Sub New(oldTab As TabItem, newTab As TabItem)
            Me.OldTab = oldTab
            Me.NewTab = newTab
        End Sub
    End Class

    Public Class TabStripTabChangingEventArgs
        Inherits EventArgs

        Public ReadOnly Property OldTab As TabItem
        Public ReadOnly Property NewTab As TabItem
        Public Property Cancel As Boolean

        Public Sub New(oldTab As TabItem, newTab As TabItem)
            Me.OldTab = oldTab
            Me.NewTab = newTab
        End Sub
    End Class

    Public Delegate Sub TabStripTabChangedEventHandler(sender As Object, e As TabStripTabChangedEventArgs)
    Public Delegate Sub TabStripTabChangingEventHandler(sender As Object, e As TabStripTabChangingEventArgs)

    Public Class TabControl
        Inherits TabStripControl

        ''' <summary>
        ''' Kept but not acted on: tabs in this stub cannot be dragged into a new order, which
        ''' DotNetBar allows when this is True.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public ReadOnly Property ColorScheme As New TabColorScheme
        Public Property TabLayoutType As eTabLayoutType

        Public Event SelectedTabChanged As TabStripTabChangedEventHandler
        Public Event SelectedTabChanging As TabStripTabChangingEventHandler

        Public ReadOnly Property SelectedTab As TabItem
            Get
                Return TryCast(SelectedItem, TabItem)
            End Get
        End Property

        Protected Overrides Function OnSelectedTabChanging(oldTab As BaseItem, newTab As BaseItem) As Boolean
            Dim args As New TabStripTabChangingEventArgs(TryCast(oldTab, TabItem), TryCast(newTab, TabItem))
            RaiseEvent SelectedTabChanging(Me, args)
            Return args.Cancel
        End Function

        Protected Overrides Sub OnSelectedTabChanged(oldTab As BaseItem, newTab As BaseItem)
            RaiseEvent SelectedTabChanged(Me, New TabStripTabChangedEventArgs(TryCast(oldTab, TabItem), TryCast(newTab, TabItem)))
        End Sub
    End Class

    ''' <summary>The panel of a TabItem: a PanelEx.</summary>
    Public Class TabControlPanel
        Inherits PanelEx

        Public Property TabItem As TabItem
    End Class

    ' ---- SuperTabControl ----

    Public Class SuperTabItem
        Inherits TabItemBase

        Public Property PredefinedColor As eTabItemColor
    End Class

    ''' <summary>The menu and close boxes of a SuperTabControl's strip: kept as set.</summary>
    Public Class SuperTabControlBox
        Inherits BaseItem

        Public ReadOnly Property MenuBox As New BaseItem
        Public ReadOnly Property CloseBox As New BaseItem
    End Class

    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property OldTab As BaseItem
        Public ReadOnly Property NewTab As BaseItem

        Public Sub New(oldTab As BaseItem, newTab As BaseItem)
            Me.OldTab = oldTab
            Me.NewTab = newTab
        End Sub
    End Class

    Public Delegate Sub SuperTabStripSelectedTabChangedEventHandler(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs)

    ''' <summary>A row of tabs without panels.</summary>
    Public Class SuperTabStrip
        Inherits TabStripControl

        Private _tabFont As Font

        Public Event SelectedTabChanged As SuperTabStripSelectedTabChangedEventHandler

        Public Property TabFont As Font
            Get
                Return If(_tabFont, Font)
            End Get
            Set(value As Font)
                _tabFont = value
                Invalidate()
            End Set
        End Property

        Protected Overrides ReadOnly Property NormalTabFont As Font
            Get
                Return TabFont
            End Get
        End Property

        Protected Overrides Sub OnSelectedTabChanged(oldTab As BaseItem, newTab As BaseItem)
            RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs(oldTab, newTab))
        End Sub
    End Class

    Public Class SuperTabControl
        Inherits SuperTabStrip

        ''' <summary>
        ''' Its boxes are neither drawn nor clickable in this stub, whereas DotNetBar can show a
        ''' menu box and a close box on the strip.
        ''' </summary>
        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public Property FixedTabSize As Size = Size.Empty
        ''' <summary>
        ''' Kept only: as with CanReorderTabs, this stub has no tab dragging, unlike DotNetBar.
        ''' </summary>
        Public Property ReorderTabsEnabled As Boolean
        Public Property TabStripColor As New Rendering.SuperTabColorTable
        Public Property TabStyle As eSuperTabStyle

        Protected Overrides ReadOnly Property StripHeight As Integer
            Get
                ' Only FixedTabSize.Height is used here, as the strip height; each tab's width
                ' still comes from its text in TabBounds, whereas DotNetBar also gives every tab
                ' the fixed width when Width is above zero.
                Return If(FixedTabSize.Height > 0, FixedTabSize.Height, MyBase.StripHeight)
            End Get
        End Property
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel

        Public Property TabItem As SuperTabItem
        Public Property CanvasColor As Color = Color.Empty
        Public Property PanelColor As New Rendering.SuperTabPanelColorTable
    End Class

End Namespace
