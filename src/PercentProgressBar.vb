''' <summary>
''' A ProgressBar that draws its percentage (Value of Maximum) over the bar.
''' </summary>
Public Class PercentProgressBar
    Inherits ProgressBar

    Public Sub New()
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    ''' <summary>
    ''' ProgressBar.Value is not overridable, so it is shadowed to repaint on every change.
    ''' </summary>
    Public Shadows Property Value As Integer
        Get
            Return MyBase.Value
        End Get
        Set(value As Integer)
            MyBase.Value = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim range As Integer = Math.Max(1, Maximum - Minimum)
        Dim percent As Integer = (MyBase.Value - Minimum) * 100 \ range
        Dim bar As Rectangle = ClientRectangle
        e.Graphics.FillRectangle(SystemBrushes.Control, bar)
        bar.Width = bar.Width * percent \ 100
        e.Graphics.FillRectangle(Brushes.LimeGreen, bar)
        ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        TextRenderer.DrawText(e.Graphics, $"{percent}%", Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
