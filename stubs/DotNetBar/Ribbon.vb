' Stand-in for DevComponents.DotNetBar: the ribbon (tab strip with start button and tab panels) and the
' bars that lay out items (RibbonBar in a ribbon panel, Bar as a status bar or toolbar).

Namespace DevComponents.DotNetBar

    ''' <summary>Draws the start button and the headers of the visible tabs above the panels; a click on a
    ''' header selects that tab, a click on the start button opens its menu.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements IItemHost

        Private Const StripHeight As Integer = 26
        ' Strip, panel and strip-text colours of Blue, Silver, Black and VistaGlass, in that order.
        Private Shared ReadOnly StripColors As Color() = {Color.FromArgb(191, 219, 255), Color.FromArgb(208, 212, 221), Color.FromArgb(45, 45, 48), Color.FromArgb(96, 140, 170)}
        Private Shared ReadOnly PanelColors As Color() = {Color.FromArgb(221, 236, 254), Color.FromArgb(240, 241, 244), Color.FromArgb(182, 184, 190), Color.FromArgb(214, 234, 240)}
        Private Shared ReadOnly TextColors As Color() = {Color.FromArgb(21, 66, 139), Color.FromArgb(60, 64, 72), Color.White, Color.White}

        Private ReadOnly itemsValue As SubItemsCollection
        Private ReadOnly quickItemsValue As SubItemsCollection
        Private colorTableValue As Rendering.eOffice2007ColorScheme

        Public Sub New()
            itemsValue = New SubItemsCollection(Me)
            quickItemsValue = New SubItemsCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Dock = DockStyle.Top
            BackColor = StripColors(0)
        End Sub

        ''' <summary>The RibbonTabItems, in order.</summary>
        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return itemsValue
            End Get
        End Property

        Public ReadOnly Property QuickToolbarItems As SubItemsCollection
            Get
                Return quickItemsValue
            End Get
        End Property

        ''' <summary>
        ''' Nothing in this stub reads or draws this list, so tab groups have no effect here.
        ''' DotNetBar draws each group's caption over the tabs that belong to it.
        ''' </summary>
        Public ReadOnly Property TabGroups As New List(Of RibbonTabItemGroup)

        Public Property Office2007ColorTable As Rendering.eOffice2007ColorScheme
            Get
                Return colorTableValue
            End Get
            Set(ByVal value As Rendering.eOffice2007ColorScheme)
                colorTableValue = value
                BackColor = StripColors(value)
                For Each page As Control In Controls
                    page.BackColor = PanelColors(value)
                Next
                Invalidate(True)
            End Set
        End Property

        ''' <summary>The panels fill the area below the tab strip.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(0, StripHeight, ClientSize.Width, Math.Max(0, ClientSize.Height - StripHeight))
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            e.Control.BackColor = PanelColors(colorTableValue)
        End Sub

        ''' <summary>Shows the panel of the checked tab and hides the other tabs' panels.</summary>
        Friend Sub ItemsChanged(ByVal rebuild As Boolean) Implements IItemHost.ItemsChanged
            Dim anyChecked As Boolean = False
            For Each item As BaseItem In quickItemsValue
                item.Host = Me
            Next
            For Each item As BaseItem In itemsValue
                item.Host = Me
                If TypeOf item Is ButtonItem AndAlso DirectCast(item, ButtonItem).Checked Then anyChecked = True
            Next
            For Each item As BaseItem In itemsValue
                Dim tab As RibbonTabItem = TryCast(item, RibbonTabItem)
                If anyChecked AndAlso tab IsNot Nothing AndAlso tab.Panel IsNot Nothing Then tab.Panel.Visible = tab.Checked
            Next
            Invalidate()
        End Sub

        ''' <summary>The start button and the visible tabs, each with the rectangle of its header.</summary>
        Private Function Headers() As List(Of KeyValuePair(Of BaseItem, Rectangle))
            Dim list As New List(Of KeyValuePair(Of BaseItem, Rectangle))
            Dim x As Integer = 4
            For Each item As BaseItem In quickItemsValue
                If TypeOf item Is Office2007StartButton AndAlso item.Visible Then
                    list.Add(New KeyValuePair(Of BaseItem, Rectangle)(item, New Rectangle(x, 2, 52, StripHeight - 4)))
                    x += 58
                End If
            Next
            For Each item As BaseItem In itemsValue
                If item.Visible Then
                    Dim w As Integer = TextRenderer.MeasureText(item.Text, Font).Width + 18
                    list.Add(New KeyValuePair(Of BaseItem, Rectangle)(item, New Rectangle(x, 4, w, StripHeight - 4)))
                    x += w + 2
                End If
            Next
            Return list
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
            g.DrawLine(SystemPens.ControlDark, 0, StripHeight - 1, Width, StripHeight - 1)
            For Each header As KeyValuePair(Of BaseItem, Rectangle) In Headers()
                Dim item As BaseItem = header.Key
                Dim r As Rectangle = header.Value
                If TypeOf item Is Office2007StartButton Then
                    g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    g.FillEllipse(If(item.Enabled, Brushes.DarkOrange, Brushes.Gray), r)
                    g.SmoothingMode = Drawing2D.SmoothingMode.Default
                    TextRenderer.DrawText(g, If(item.Text = "", "Menu", item.Text.Replace("&", "")), Font, r, Color.White, flags)
                ElseIf DirectCast(item, ButtonItem).Checked Then
                    Using back As New SolidBrush(PanelColors(colorTableValue))
                        g.FillRectangle(back, r.X, r.Y, r.Width, r.Height + 1)
                    End Using
                    g.DrawLines(SystemPens.ControlDark, New Point() {New Point(r.Left, r.Bottom), New Point(r.Left, r.Top), New Point(r.Right, r.Top), New Point(r.Right, r.Bottom)})
                    TextRenderer.DrawText(g, item.Text, Font, r, Color.Black, flags)
                Else
                    TextRenderer.DrawText(g, item.Text, Font, r, TextColors(colorTableValue), flags)
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each header As KeyValuePair(Of BaseItem, Rectangle) In Headers()
                If Not header.Value.Contains(e.Location) OrElse Not header.Key.Enabled Then Continue For
                If TypeOf header.Key Is RibbonTabItem Then
                    DirectCast(header.Key, RibbonTabItem).Select()
                Else
                    Menus.Show(header.Key.SubItems, Me, New Point(header.Value.Left, header.Value.Bottom))
                End If
                Exit For
            Next
        End Sub
    End Class

    ''' <summary>The page of one ribbon tab; holds RibbonBars.</summary>
    Public Class RibbonPanel
        Inherits Panel

        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
    End Class

    ''' <summary>A control that lays out items left to right, each shown by its own WinForms control
    ''' (ItemContainer sub-items in a row or, when Vertical, in a column).</summary>
    Public MustInherit Class ItemControl
        Inherits Control
        Implements IItemHost, System.ComponentModel.ISupportInitialize

        Private Const RowHeight As Integer = 22
        Private ReadOnly itemsValue As SubItemsCollection

        Public Sub New()
            itemsValue = New SubItemsCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return itemsValue
            End Get
        End Property

        ''' <summary>The part of the control the items are laid out in.</summary>
        Protected MustOverride Function ItemArea() As Rectangle

        Friend Sub ItemsChanged(ByVal rebuild As Boolean) Implements IItemHost.ItemsChanged
            If rebuild Then
                Do While Controls.Count > 0
                    Controls(0).Dispose()
                Loop
                AddViews(itemsValue)
            End If
            PerformLayout()
            Invalidate()
        End Sub

        Private Sub AddViews(ByVal items As SubItemsCollection)
            For Each item As BaseItem In items
                item.Host = Me
                item.View = item.MakeView()
                If item.View IsNot Nothing Then
                    item.SyncView()
                    Controls.Add(item.View)
                End If
                If TypeOf item Is ItemContainer Then AddViews(item.SubItems)
            Next
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim area As Rectangle = ItemArea()
            Dim used As Size = Lay(itemsValue, area.Location, False, area.Height)
            If AutoSize Then Width = Math.Max(used.Width + 2 * area.X, TextRenderer.MeasureText(Text, Font).Width + 10)
        End Sub

        ''' <summary>Places the visible items from origin on, and returns the size they take.</summary>
        Private Function Lay(ByVal items As SubItemsCollection, ByVal origin As Point, ByVal vertical As Boolean, ByVal lineHeight As Integer) As Size
            Dim pos As Point = origin
            Dim extent As New Size(0, 0)
            For Each item As BaseItem In items
                If Not item.Visible Then Continue For
                Dim itemSize As Size
                If TypeOf item Is ItemContainer Then
                    Dim down As Boolean = DirectCast(item, ItemContainer).LayoutOrientation = eOrientation.Vertical
                    itemSize = Lay(item.SubItems, pos, down, If(down, RowHeight, lineHeight))
                ElseIf item.View IsNot Nothing Then
                    itemSize = New Size(item.ViewWidth(Font), lineHeight)
                    item.View.Bounds = New Rectangle(pos, itemSize)
                Else
                    Continue For
                End If
                If vertical Then
                    pos.Y += itemSize.Height
                    extent = New Size(Math.Max(extent.Width, itemSize.Width), pos.Y - origin.Y)
                Else
                    pos.X += itemSize.Width + 2
                    extent = New Size(pos.X - origin.X, Math.Max(extent.Height, itemSize.Height))
                End If
            Next
            Return extent
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A group of a ribbon panel: its items above, its Text as caption below.</summary>
    Public Class RibbonBar
        Inherits ItemControl

        Private Const CaptionHeight As Integer = 17

        Protected Overrides Function ItemArea() As Rectangle
            Return New Rectangle(3, 3, ClientSize.Width - 6, Math.Max(0, ClientSize.Height - 6 - CaptionHeight))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim caption As New Rectangle(0, ClientSize.Height - CaptionHeight - 1, ClientSize.Width, CaptionHeight)
            TextRenderer.DrawText(e.Graphics, Text, Font, caption, SystemColors.GrayText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            e.Graphics.DrawLine(SystemPens.ControlDark, ClientSize.Width - 1, 3, ClientSize.Width - 1, ClientSize.Height - 4)
        End Sub
    End Class

    ''' <summary>A status bar or toolbar: its items in one row.</summary>
    Public Class Bar
        Inherits ItemControl

        ''' <summary>
        ''' BarType, Style and Stretch are only stored in this stub, and nothing here reads them.
        ''' The bar keeps one look and its own width whatever they hold, unlike DotNetBar, where
        ''' they set the kind of bar, its rendering style and whether it stretches across its dock
        ''' site.
        ''' </summary>
        Public Property BarType As eBarType
        Public Property Style As eDotNetBarStyle
        Public Property Stretch As Boolean

        Protected Overrides Function ItemArea() As Rectangle
            Return New Rectangle(2, 2, ClientSize.Width - 4, Math.Max(0, ClientSize.Height - 4))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, ClientSize.Width, 0)
        End Sub
    End Class

End Namespace
