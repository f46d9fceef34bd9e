' Stand-in for DevComponents.DotNetBar: the panels and simple controls of the dialogs (PanelEx, GroupPanel,
' ButtonX, LabelX, TextBoxX, CheckBoxX), their style objects, and the forms (Office2007Form,
' Office2007RibbonForm, Balloon).

Namespace DevComponents.DotNetBar

    ''' <summary>The colours the panels paint for the colour-scheme parts the designers name.</summary>
    Friend Module Scheme
        ''' <summary>
        ''' These colours are fixed whatever colour scheme or style is chosen, whereas DotNetBar
        ''' takes them from its active colour table, so there they change with the scheme.
        ''' </summary>
        Public Function ColorOf(ByVal part As eColorSchemePart, ByVal fallback As Color) As Color
            Select Case part
                Case eColorSchemePart.PanelBackground, eColorSchemePart.ItemBackground : Return Color.FromArgb(227, 239, 255)
                Case eColorSchemePart.PanelBackground2 : Return Color.FromArgb(175, 210, 255)
                Case eColorSchemePart.ItemBackground2 : Return Color.FromArgb(150, 185, 235)
                Case eColorSchemePart.PanelBorder, eColorSchemePart.BarDockedBorder : Return Color.FromArgb(101, 147, 207)
                Case eColorSchemePart.PanelText : Return Color.FromArgb(21, 66, 139)
                Case eColorSchemePart.ItemText : Return Color.Black
                Case Else : Return fallback
            End Select
        End Function
    End Module

    ''' <summary>A colour given directly (Color) or by a part of the colour scheme.</summary>
    Public Class ItemStyleColor
        Public Property ColorSchemePart As eColorSchemePart
        Public Property Color As Color = Color.Empty

        Friend Function Resolve(ByVal fallback As Color) As Color
            If Not Color.IsEmpty Then Return Color
            Return Scheme.ColorOf(ColorSchemePart, fallback)
        End Function
    End Class

    Public Class ItemStyle
        Public ReadOnly Property BackColor1 As New ItemStyleColor
        Public ReadOnly Property BackColor2 As New ItemStyleColor
        Public ReadOnly Property BorderColor As New ItemStyleColor
        Public ReadOnly Property ForeColor As New ItemStyleColor
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
    End Class

    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property CornerDiameter As Integer
        Public Property CornerType As eCornerType
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property TextColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>A panel painted with its Style's gradient and border, showing its Text.</summary>
    Public Class PanelEx
        Inherits Panel

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public ReadOnly Property Style As New ItemStyle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            If r.Width > 0 AndAlso r.Height > 0 Then
                Using back As New Drawing2D.LinearGradientBrush(r, Style.BackColor1.Resolve(BackColor), Style.BackColor2.Resolve(BackColor), Style.GradientAngle)
                    e.Graphics.FillRectangle(back, r)
                End Using
                If Style.Border <> eBorderType.None Then
                    Using line As New Pen(Style.BorderColor.Resolve(SystemColors.ControlDark))
                        e.Graphics.DrawRectangle(line, 0, 0, r.Width - 1, r.Height - 1)
                    End Using
                End If
                Using format As New StringFormat With {.Alignment = Style.Alignment, .LineAlignment = StringAlignment.Center},
                      fore As New SolidBrush(Style.ForeColor.Resolve(ForeColor))
                    e.Graphics.DrawString(Text, Font, fore, r, format)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class

    Public Class ButtonX
        Inherits Button

        ''' <summary>
        ''' ColorTable is only stored, so the button draws as a standard WinForms button, while
        ''' DotNetBar paints ButtonX in the chosen colour table.
        ''' </summary>
        Public Property ColorTable As eButtonColor
    End Class

    Public Class LabelX
        Inherits Label
    End Class

    ''' <summary>
    ''' This is a plain Form, without the Office 2007 caption and border that DotNetBar draws for
    ''' this form.
    ''' </summary>
    Public Class Office2007Form
        Inherits Form
    End Class

    Public Class Office2007RibbonForm
        Inherits Form
    End Class

    ''' <summary>A small borderless window shown at its Location; with AutoClose it closes itself
    ''' AutoCloseTimeOut seconds after Show.</summary>
    Public Class Balloon
        Inherits Form

        Private WithEvents closeTimer As New System.Windows.Forms.Timer
        Private takeFocus As Boolean = True

        Public Property AutoClose As Boolean
        Public Property AutoCloseTimeOut As Integer
        ''' <summary>
        ''' The animation properties are stored but never read, so the balloon appears at once,
        ''' while DotNetBar slides it in as AlertAnimation asks.
        ''' </summary>
        Public Property AlertAnimation As eAlertAnimation
        Public Property AlertAnimationDuration As Integer

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
            TopMost = True
            BackColor = SystemColors.Info
        End Sub

        Public Overloads Sub Show(ByVal balloonFocus As Boolean)
            takeFocus = balloonFocus
            If AutoClose Then
                closeTimer.Interval = Math.Max(1, AutoCloseTimeOut * 1000)
                closeTimer.Start()
            End If
            MyBase.Show()
        End Sub

        Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
            Get
                Return Not takeFocus
            End Get
        End Property

        Private Sub closeTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closeTimer.Tick
            closeTimer.Stop()
            Close()
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            closeTimer.Stop()
            MyBase.OnFormClosed(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawRectangle(SystemPens.WindowFrame, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A panel painted with its Style's gradient and border, with its Text as a title at the top.</summary>
    Public Class GroupPanel
        Inherits Panel

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public ReadOnly Property Style As New ElementStyle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            If r.Width > 0 AndAlso r.Height > 0 Then
                Using back As New Drawing2D.LinearGradientBrush(r, Scheme.ColorOf(Style.BackColorSchemePart, BackColor), Scheme.ColorOf(Style.BackColor2SchemePart, BackColor), Style.BackColorGradientAngle)
                    e.Graphics.FillRectangle(back, r)
                End Using
                ' Only BorderTop decides whether a frame is drawn, and that frame is always a
                ' square one-pixel rectangle. DotNetBar draws each side with its own type and
                ' width and honours CornerType and CornerDiameter.
                If Style.BorderTop = eStyleBorderType.Solid Then
                    Using line As New Pen(Scheme.ColorOf(Style.BorderColorSchemePart, SystemColors.ControlDark))
                        e.Graphics.DrawRectangle(line, 0, 0, r.Width - 1, r.Height - 1)
                    End Using
                End If
                Dim flags As TextFormatFlags = If(Style.TextAlignment = eStyleTextAlignment.Center, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left)
                TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(4, 2, r.Width - 8, Font.Height + 2), Scheme.ColorOf(Style.TextColorSchemePart, ForeColor), flags)
            End If
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class

    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle
    End Class

    Public Class CheckBoxX
        Inherits CheckBox
    End Class

End Namespace
