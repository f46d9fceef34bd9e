' Stand-in for DevComponents.DotNetBar: the items (buttons, labels, progress bars, containers, ribbon tabs).
' Items are components, not controls. The control that holds them (RibbonBar, Bar, RibbonControl) is
' their host: it gives each item a WinForms control (its view) and is told when the item changes.

Namespace DevComponents.DotNetBar

    ''' <summary>The control that holds items; told when its items, or one of them, change.</summary>
    Friend Interface IItemHost
        Sub ItemsChanged(ByVal rebuild As Boolean)
    End Interface

    ''' <summary>The sub-items of an item or the items of a control; a change tells the owner's host.</summary>
    Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)

        Private ReadOnly owner As Object
        Private adding As Boolean

        Friend Sub New(ByVal owner As Object)
            Me.owner = owner
        End Sub

        Public Sub AddRange(ByVal items As BaseItem())
            adding = True
            For Each item As BaseItem In items
                Add(item)
            Next
            adding = False
            Notify()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.InsertItem(index, item)
            Notify()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.SetItem(index, item)
            Notify()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Notify()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Notify()
        End Sub

        Private Sub Notify()
            If adding Then Return
            Dim host As IItemHost = TryCast(owner, IItemHost)
            If host Is Nothing Then host = DirectCast(owner, BaseItem).Host
            If host IsNot Nothing Then host.ItemsChanged(True)
        End Sub
    End Class

    Public Class BaseItem
        Inherits System.ComponentModel.Component

        Private textValue As String = ""
        Private enabledValue As Boolean = True
        Private visibleValue As Boolean = True
        Private ReadOnly subItemsValue As SubItemsCollection
        ''' <summary>The control that holds this item, or Nothing.</summary>
        Friend Host As IItemHost
        ''' <summary>The WinForms control that shows this item inside its host, or Nothing.</summary>
        Friend View As Control

        Public Event Click As EventHandler

        Public Sub New()
            subItemsValue = New SubItemsCollection(Me)
        End Sub

        Public Property Name As String

        Public Property Text As String
            Get
                Return textValue
            End Get
            Set(ByVal value As String)
                textValue = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return enabledValue
            End Get
            Set(ByVal value As Boolean)
                enabledValue = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return visibleValue
            End Get
            Set(ByVal value As Boolean)
                visibleValue = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return subItemsValue
            End Get
        End Property

        ''' <summary>Raises Click when the item is enabled.</summary>
        Public Sub PerformClick()
            If Enabled Then OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend ReadOnly Property HasClickHandlers As Boolean
            Get
                Return ClickEvent IsNot Nothing
            End Get
        End Property

        ''' <summary>Brings the view up to date and lets the host lay out again.</summary>
        Friend Sub Changed()
            If View IsNot Nothing Then SyncView()
            If Host IsNot Nothing Then Host.ItemsChanged(False)
        End Sub

        ''' <summary>A new control to show this item in a host; Nothing for items shown otherwise.</summary>
        Friend Overridable Function MakeView() As Control
            Return Nothing
        End Function

        Friend Overridable Sub SyncView()
            View.Text = Text
            View.Enabled = Enabled
            View.Visible = Visible
        End Sub

        Friend Overridable Function ViewWidth(ByVal font As Font) As Integer
            Return TextRenderer.MeasureText(Text, font).Width + 8
        End Function
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Friend checkedValue As Boolean

        Public Property BeginGroup As Boolean
        Public Property AutoExpandOnClick As Boolean

        Public Property Checked As Boolean
            Get
                Return checkedValue
            End Get
            Set(ByVal value As Boolean)
                checkedValue = value
                Changed()
            End Set
        End Property

        Friend Overrides Function MakeView() As Control
            Return New ItemButton(Me)
        End Function

        Friend Overrides Function ViewWidth(ByVal font As Font) As Integer
            Return MyBase.ViewWidth(font) + 12 + If(SubItems.Count > 0, 16, 0)
        End Function
    End Class

    ''' <summary>The round button at the ribbon's left; the ribbon draws it and opens its menu.</summary>
    Public Class Office2007StartButton
        Inherits ButtonItem

        Friend Overrides Function MakeView() As Control
            Return Nothing
        End Function
    End Class

    Public Class LabelItem
        Inherits BaseItem

        Friend Overrides Function MakeView() As Control
            Return New Label With {.TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.Transparent}
        End Function
    End Class

    Public Class ProgressBarItem
        Inherits BaseItem

        Private valueValue As Integer

        Public Property Minimum As Integer = 0
        Public Property Maximum As Integer = 100
        Public Property Width As Integer = 100

        Public Property Value As Integer
            Get
                Return valueValue
            End Get
            Set(ByVal value As Integer)
                valueValue = value
                Changed()
            End Set
        End Property

        Friend Overrides Function MakeView() As Control
            Return New ProgressBar
        End Function

        Friend Overrides Sub SyncView()
            MyBase.SyncView()
            Dim bar As ProgressBar = DirectCast(View, ProgressBar)
            bar.Minimum = Minimum
            bar.Maximum = Maximum
            bar.Value = Math.Max(Minimum, Math.Min(Maximum, valueValue))
        End Sub

        Friend Overrides Function ViewWidth(ByVal font As Font) As Integer
            Return Width
        End Function
    End Class

    ''' <summary>Groups its sub-items; a host lays them out in a row or, when Vertical, in a column.</summary>
    Public Class ItemContainer
        Inherits BaseItem

        Private orientationValue As eOrientation

        Public Property LayoutOrientation As eOrientation
            Get
                Return orientationValue
            End Get
            Set(ByVal value As eOrientation)
                orientationValue = value
                Changed()
            End Set
        End Property
    End Class

    Public Class GalleryContainer
        Inherits ItemContainer
    End Class

    Public Class QatCustomizeItem
        Inherits BaseItem
    End Class

    Public Class RibbonTabItemGroup
        Inherits System.ComponentModel.Component

        Public Property Name As String
        Public Property GroupTitle As String
    End Class

    ''' <summary>A tab header of a RibbonControl; its Panel is shown while it is checked.</summary>
    Public Class RibbonTabItem
        Inherits ButtonItem

        Private panelValue As RibbonPanel

        Public Property Group As RibbonTabItemGroup

        Public Property Panel As RibbonPanel
            Get
                Return panelValue
            End Get
            Set(ByVal value As RibbonPanel)
                panelValue = value
                Changed()
            End Set
        End Property

        ''' <summary>Checks this tab and unchecks the other tabs of its ribbon, which then shows this tab's panel.</summary>
        Public Sub [Select]()
            Dim ribbon As RibbonControl = TryCast(Host, RibbonControl)
            If ribbon IsNot Nothing Then
                For Each item As BaseItem In ribbon.Items
                    Dim tab As ButtonItem = TryCast(item, ButtonItem)
                    If tab IsNot Nothing Then tab.checkedValue = False
                Next
            End If
            Checked = True
        End Sub

        Friend Overrides Function MakeView() As Control
            Return Nothing
        End Function
    End Class

    ''' <summary>The control that shows a ButtonItem. With sub-items it is a split button: the arrow part
    ''' (or the whole button when the item has no Click handler) opens them as a menu.</summary>
    Friend Class ItemButton
        Inherits Button

        Private Const ArrowWidth As Integer = 16
        Private ReadOnly item As ButtonItem
        Private onArrow As Boolean

        Public Sub New(ByVal item As ButtonItem)
            Me.item = item
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderColor = SystemColors.ControlDark
        End Sub

        Private ReadOnly Property HasMenu As Boolean
            Get
                Return item.SubItems.Count > 0
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            onArrow = HasMenu AndAlso e.X >= Width - ArrowWidth
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If HasMenu AndAlso (onArrow OrElse item.AutoExpandOnClick OrElse Not item.HasClickHandlers) Then
                Menus.Show(item.SubItems, Me, New Point(0, Height))
            Else
                item.PerformClick()
            End If
            onArrow = False
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not HasMenu Then Return
            Dim x As Integer = Width - ArrowWidth \ 2
            Dim y As Integer = Height \ 2
            e.Graphics.DrawLine(SystemPens.ControlDark, Width - ArrowWidth, 4, Width - ArrowWidth, Height - 5)
            e.Graphics.FillPolygon(If(Enabled, SystemBrushes.ControlText, SystemBrushes.GrayText),
                                   New Point() {New Point(x - 4, y - 2), New Point(x + 4, y - 2), New Point(x, y + 2)})
        End Sub
    End Class

    ''' <summary>Shows items as a drop-down menu, built when it opens. Containers are flattened (a separator
    ''' before each), a LabelItem is a header, and buttons without text (unused recent-file slots) are left out.</summary>
    Friend Module Menus
        Private ReadOnly menu As New ContextMenuStrip

        Public Sub Show(ByVal items As SubItemsCollection, ByVal owner As Control, ByVal at As Point)
            menu.Items.Clear()
            Fill(menu.Items, items)
            menu.Show(owner, at)
        End Sub

        Private Sub Fill(ByVal target As ToolStripItemCollection, ByVal items As SubItemsCollection)
            For Each item As BaseItem In items
                If Not item.Visible Then Continue For
                If TypeOf item Is ItemContainer Then
                    If target.Count > 0 AndAlso Not TypeOf target(target.Count - 1) Is ToolStripSeparator Then target.Add(New ToolStripSeparator)
                    Fill(target, item.SubItems)
                ElseIf TypeOf item Is LabelItem Then
                    target.Add(New ToolStripLabel(item.Text) With {.Font = New Font(menu.Font, FontStyle.Bold)})
                ElseIf TypeOf item Is ButtonItem AndAlso item.Text <> "" Then
                    Dim entry As New ToolStripMenuItem(item.Text) With {.Enabled = item.Enabled}
                    Dim clicked As BaseItem = item
                    AddHandler entry.Click, Sub() clicked.PerformClick()
                    Fill(entry.DropDownItems, item.SubItems)
                    target.Add(entry)
                End If
            Next
        End Sub
    End Module

End Namespace
