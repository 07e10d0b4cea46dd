Imports System.Drawing.Drawing2D

''' <summary>
''' The colours and positions of a gradient, as the designers set them.
''' </summary>
Public Class ColorBlend2
    ''' <summary>
    ''' SetGradientStops hands this object over by reference, so later SetColors or SetPositions
    ''' calls change the label's gradient at its next paint. MakeBrush assigns Blend as the brush's
    ''' InterpolationColors, which requires Colors and Positions of equal length, with positions
    ''' starting at 0 and ending at 1. MakeBrush uses a gradient only once Colors holds at least two
    ''' entries.
    ''' </summary>
    Public Blend As New ColorBlend()

    Public Sub SetColors(ByVal colors As Color())
        Blend.Colors = colors
    End Sub

    Public Sub SetPositions(ByVal positions As Single())
        Blend.Positions = positions
    End Sub
End Class

''' <summary>
''' A label that paints its text solid (Flat, Plain) or with a gradient (Linear, Gradient), with a
''' glowing outline, an optional border, and a hover colour that pulses while the mouse is over it.
''' </summary>
Public Class GradientLabel
    Inherits Label

    ''' <summary>
    ''' MakeBrush treats these in pairs: Flat and Plain both paint solid, while Linear and Gradient
    ''' both use the gradient stops.
    ''' </summary>
    Public Enum GradientStyle
        Flat
        Plain
        Linear
        Gradient
    End Enum

    Private FillStyle As GradientStyle = GradientStyle.Flat
    Private Mode As LinearGradientMode = LinearGradientMode.Vertical
    Private Stops As ColorBlend2
    Private BorderEnabled As Boolean
    Private BorderColor As Color = Color.Transparent
    Private BorderWidth As Single = 1
    Private OutlineWidth As Integer
    Private OutlineColor As Color = Color.White
    Private HoverEffect As Boolean
    Private HoverColor As Color = Color.Aqua
    Private Hovered As Boolean
    ''' <summary>
    ''' Step of the hover pulse, from 0 to 39, advanced by each timer tick and turned into an alpha
    ''' by MakeBrush.
    ''' </summary>
    Private Pulse As Integer
    ''' <summary>
    ''' At the default 25 ms, the 40 steps of Pulse make one pulse cycle per second.
    ''' </summary>
    Private WithEvents PulseTimer As New Timer With {.Interval = 25}

    Public Sub SetFillStyle(ByVal value As GradientStyle)
        FillStyle = value
    End Sub
    Public Sub SetGradientMode(ByVal value As LinearGradientMode)
        Mode = value
    End Sub
    Public Sub SetGradientStops(ByVal value As ColorBlend2)
        Stops = value
    End Sub
    Public Sub SetBorderEnabled(ByVal value As Boolean)
        BorderEnabled = value
    End Sub
    Public Sub SetBorderColor(ByVal value As Color)
        BorderColor = value
    End Sub
    Public Sub SetBorderWidth(ByVal value As Single)
        BorderWidth = value
    End Sub
    Public Sub SetOutlineWidth(ByVal value As Integer)
        OutlineWidth = value
    End Sub
    Public Sub SetOutlineColor(ByVal value As Color)
        OutlineColor = value
    End Sub
    Public Sub SetHoverEffect(ByVal value As Boolean)
        HoverEffect = value
    End Sub
    Public Sub SetHoverColor(ByVal value As Color)
        HoverColor = value
    End Sub
    ''' <summary>
    ''' The cycle always has 40 ticks, so an interval of 50 gives a two-second pulse.
    ''' </summary>
    Public Sub SetPulseInterval(ByVal value As Integer)
        PulseTimer.Interval = value
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        ' Hovered follows HoverEffect, so with the effect off the timer never starts and the
        ' normal brush is kept.
        Hovered = HoverEffect
        PulseTimer.Enabled = Hovered
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        ' Pulse is not reset, so the next hover resumes the cycle where it stopped.
        Hovered = False
        PulseTimer.Enabled = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Private Sub PulseTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles PulseTimer.Tick
        Pulse = (Pulse + 1) Mod 40
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        ' Math.Max keeps the area at least 1x1 when Padding exceeds the control's size, because a
        ' gradient brush cannot be built on an empty rectangle.
        Dim area As New Rectangle(Padding.Left, Padding.Top, Math.Max(1, Width - Padding.Horizontal), Math.Max(1, Height - Padding.Vertical))
        Using path As New GraphicsPath, format As New StringFormat
            ' ContentAlignment is one bit a cell: &H1, &H2, &H4 on the top row, &H10.. middle, &H100.. bottom.
            Dim align As Integer = CInt(TextAlign)
            ' Horizontal alignment is read from the column bits. For example, MiddleRight (&H40)
            ' misses &H111 but hits &H444, so it gives Far.
            format.Alignment = If((align And &H111) <> 0, StringAlignment.Near, If((align And &H444) <> 0, StringAlignment.Far, StringAlignment.Center))
            ' Vertical alignment is read from the row. For example, TopRight (&H4) is below &H10
            ' and gives Near, and BottomLeft (&H100) gives Far.
            format.LineAlignment = If(align < &H10, StringAlignment.Near, If(align >= &H100, StringAlignment.Far, StringAlignment.Center))
            ' AddString takes the size in pixels, not points. For example, a 9 pt font at 96 dpi
            ' becomes 12 px.
            path.AddString(Text, Font.FontFamily, CInt(Font.Style), g.DpiY * Font.SizeInPoints / 72, area, format)
            ' The outline is drawn as a glow: faint copies of the text shifted around it.
            If OutlineWidth > 0 Then
                Using glow As New SolidBrush(Color.FromArgb(70, OutlineColor))
                    ' Eight copies are shifted at 45° steps by OutlineWidth / 5 pixels, so a width
                    ' of 10 gives 2 px shifts. Where the faint copies overlap, the glow looks
                    ' stronger.
                    For angle As Integer = 0 To 315 Step 45
                        g.TranslateTransform(CSng(OutlineWidth / 5 * Math.Cos(angle * Math.PI / 180)), CSng(OutlineWidth / 5 * Math.Sin(angle * Math.PI / 180)))
                        g.FillPath(glow, path)
                        ' Resetting after each copy keeps the shifts from adding up, and leaves
                        ' the main fill unshifted.
                        g.ResetTransform()
                    Next
                End Using
            End If
            ' The main fill comes after the glow, so the text lies on top of its outline.
            Using brush As Brush = MakeBrush(area)
                g.FillPath(brush, path)
            End Using
        End Using
        If BorderEnabled AndAlso BorderWidth > 0 Then
            Using pen As New Pen(BorderColor, BorderWidth)
                ' A pen strokes centred on the line, so the rectangle is inset by half the width.
                ' For example, width 4 on a 100x30 label draws at (2, 2) with size 96x26, keeping
                ' the stroke inside the control.
                g.DrawRectangle(pen, BorderWidth / 2, BorderWidth / 2, Width - BorderWidth, Height - BorderWidth)
            End Using
        End If
    End Sub

    Private Function MakeBrush(ByVal area As Rectangle) As Brush
        If Hovered Then
            ' The hover colour pulses between half and full strength.
            Dim alpha As Integer = 128 + CInt(127 * Math.Abs(20 - Pulse) / 20)
            Return New SolidBrush(Color.FromArgb(alpha, HoverColor))
        End If
        If FillStyle = GradientStyle.Flat OrElse FillStyle = GradientStyle.Plain OrElse Stops Is Nothing OrElse Stops.Blend.Colors.Length < 2 Then
            ' The solid colour turns grey when the label is disabled.
            Return New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
        End If
        ' InterpolationColors replaces these two end colours, and Mode sets the direction of the
        ' gradient across the area.
        Dim brush As New LinearGradientBrush(area, Stops.Blend.Colors(0), Stops.Blend.Colors(Stops.Blend.Colors.Length - 1), Mode)
        brush.InterpolationColors = Stops.Blend
        Return brush
    End Function
End Class
