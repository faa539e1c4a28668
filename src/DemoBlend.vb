''' <summary>
''' Fills the whole client area with a linear or path gradient built from the colors, positions and
''' options of a cBlenderItems instance, then draws an optional border of BorderThickness pixels
''' inside the edge. Only assigning a new instance to gColorBlend forces a repaint, so changes made
''' to the members of the held instance need a separate Invalidate.
''' </summary>
Public Class DemoBlend
    Inherits Control

    Private _gColorBlend As New cBlenderItems
    Public Property BorderThickness As Integer

    Public Property gColorBlend() As cBlenderItems
        Get
            Return Me._gColorBlend
        End Get
        Set(ByVal value As cBlenderItems)
            Me._gColorBlend = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim b As cBlenderItems = Me.gColorBlend, rc As Rectangle = Me.ClientRectangle, br As Brush
        ' The arrays go to ColorBlend unchanged, so GDI+ accepts them only if they are the same
        ' length and the positions run from 0 to 1.
        Dim cb As New ColorBlend With {.Colors = b.cbColor, .Positions = b.cbPosition}
        If b.BlendGradientType = eBlendGradientType.LinearGradientBrush Then
            ' The two black colors are placeholders that InterpolationColors replaces.
            br = New LinearGradientBrush(rc, Color.Black, Color.Black, b.BlendGradientMode) With {.InterpolationColors = cb}
        Else
            Dim gp As New GraphicsPath
            If b.BlendPathShape = eBlendPathShape.Ellipse Then gp.AddEllipse(rc) Else gp.AddRectangle(rc)
            ' The center fractions are scaled by the client size, so 0.5 on a 200 by 100 area
            ' gives (100, 50); FocusScales uses its fractions directly.
            br = New PathGradientBrush(gp) With {.InterpolationColors = cb, .FocusScales = New PointF(b.FocalPoints.FocusPtX, b.FocalPoints.FocusPtY),
                .CenterPoint = New PointF(rc.Width * b.FocalPoints.CenterPtX, rc.Height * b.FocalPoints.CenterPtY)}
        End If
        e.Graphics.FillRectangle(br, rc)
        br.Dispose()
        Dim t As Integer = Me.BorderThickness
        ' A pen is centered on its path, so moving in by t/2 and shrinking by t keeps the whole
        ' stroke inside the control.
        If t > 0 Then e.Graphics.DrawRectangle(New Pen(b.BorderColor, t), t / 2.0!, t / 2.0!, rc.Width - t, rc.Height - t)
    End Sub

End Class
