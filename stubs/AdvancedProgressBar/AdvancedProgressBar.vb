' Stand-in for AdvancedProgressBarControl: a bar painted filled to Position (Minimum..Maximum, 0..100
' by default) with the percentage written on it. The fill is drawn in ForeColor.

Public Class AdvancedProgressBar
    Inherits Control

    Private positionValue As Integer

    Public Property Minimum As Integer = 0
    Public Property Maximum As Integer = 100

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        ForeColor = Color.FromArgb(80, 170, 80)
        BackColor = Color.White
    End Sub

    ''' <summary>Kept within Minimum..Maximum.</summary>
    Public Property Position As Integer
        Get
            Return positionValue
        End Get
        Set(ByVal value As Integer)
            positionValue = Math.Max(Minimum, Math.Min(Maximum, value))
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim span As Integer = Math.Max(1, Maximum - Minimum)
        Dim filled As Integer = (ClientSize.Width - 2) * (positionValue - Minimum) \ span
        Using fill As New SolidBrush(ForeColor)
            e.Graphics.FillRectangle(fill, 1, 1, filled, ClientSize.Height - 2)
        End Using
        e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        Dim percent As Integer = 100 * (positionValue - Minimum) \ span
        TextRenderer.DrawText(e.Graphics, percent & "%", Font, ClientRectangle, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
