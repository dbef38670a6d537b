''' <summary>
''' Draws a bar whose filled width is Value percent of the control's width. The gradient spans the
''' full client area, so at Value 50 only the red-to-yellow half shows.
''' </summary>
Public Class ColorMeter
    Inherits Control

    Private _Value As Integer

    Property Value() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range input is clamped, so 150 is stored as 100, and Invalidate then repaints
            ' the bar.
            If value < 0 Then value = 0
            If value > 100 Then value = 100
            _Value = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim brush As New System.Drawing.Drawing2D.LinearGradientBrush(ClientRectangle, Color.Empty, Color.Empty, Drawing2D.LinearGradientMode.Horizontal)
        Dim blend As New Drawing2D.ColorBlend()
        blend.Colors = New Color() {Color.Red, Color.Yellow, Color.Green}
        blend.Positions = New Single() {0.0F, 0.5F, 1.0F}
        brush.InterpolationColors = blend
        e.Graphics.FillRectangle(brush, New Rectangle(0, 0, CInt(Me.Width * (Me._Value / 100.0)), Me.Height))
        brush.Dispose()
    End Sub

End Class
