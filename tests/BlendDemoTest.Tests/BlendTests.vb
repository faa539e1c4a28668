''' <summary>
''' Drives Form1 through xUnit facts: private fields are read by reflection, mouse presses are faked
''' by calling OnMouseDown directly, and results are checked by rendering DemoBlend1 into a bitmap
''' and comparing pixel colors with a tolerance. The first two facts rely on DemoBlend1 and the
''' editor sharing one cBlenderItems and on a right press over DemoBlend1 opening the popup. The
''' third checks what the converter reports for each blend type.
''' </summary>
Public Class BlendTests

    ''' <summary>
    ''' Returns Object, so calls made on the result, such as Close or gColorBlend, bind late.
    ''' </summary>
    Private Shared Function Field(ByVal f As Form1, ByVal sName As String) As Object
        Return GetType(Form1).GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Shared Sub Press(ByVal c As Control, ByVal b As MouseButtons, ByVal x As Integer)
        ' Every press lands at y 20, inside the editor's bar, which spans y 8 to 31.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(b, 1, x, 20, 0)})
    End Sub

    Private Shared Sub AssertPainted(ByVal f As Form1, ByVal x As Integer, ByVal y As Integer, ByVal c As Color)
        Dim bmp As New Bitmap(200, 100)
        f.DemoBlend1.DrawToBitmap(bmp, f.DemoBlend1.ClientRectangle)
        Dim p As Color = bmp.GetPixel(x, y)
        ' The summed channel difference may reach 60, which leaves room for gradient shading and
        ' antialiasing.
        Assert.InRange(Math.Abs(CInt(p.R) - c.R) + Math.Abs(CInt(p.G) - c.G) + Math.Abs(CInt(p.B) - c.B), 0, 60)
    End Sub

    <Fact>
    Public Sub Form1PaintsTheDesignerBlendAndKeepsIt()
        Using f As New Form1
            f.Show()
            ' Both hold the same instance, so in-place edits from the editor reach DemoBlend1
            ' without any setter call.
            Assert.Same(f.DemoBlend1.gColorBlend, Field(f, "gblender").gColorBlend)
            Press(f.DemoBlend1, MouseButtons.Right, 10)
            Field(f, "popup").Close()
            AssertPainted(f, 100, 6, Color.AliceBlue)
            AssertPainted(f, 100, 93, Color.Navy)
            AssertPainted(f, 4, 50, Color.Black)
            AssertPainted(f, 5, 50, Color.RoyalBlue)
        End Using
    End Sub

    <Fact>
    Public Sub RightClickEditsReachDemoBlend1()
        Using f As New Form1
            f.Show()
            Dim popup = Field(f, "popup")
            Dim ed As gColorBlender = Field(f, "gblender")
            Press(f.DemoBlend1, MouseButtons.Left, 10)
            Assert.False(popup.Visible)
            Press(f.DemoBlend1, MouseButtons.Right, 10)
            Assert.True(popup.Visible)
            ' x 250 maps to (250 - 10) / 320 = 0.75, so this adds a stop there. x 10 maps to 0,
            ' which only selects the first stop for the recolor below.
            Press(ed, MouseButtons.Left, 250)
            Press(ed, MouseButtons.Left, 10)
            ed.cboColor.SelectedItem = KnownColor.Red
            ' x 170 maps to 0.5 and removes an inner stop only if one lies within 4 pixels. x 330
            ' maps to 1, the last stop, which a right press leaves in place.
            Press(ed, MouseButtons.Right, 170)
            Press(ed, MouseButtons.Right, 330)
            ed.cboType.SelectedItem = eBlendGradientType.PathGradientBrush
            ed.cboShape.SelectedItem = eBlendPathShape.Rectangle
            ed.cboMode.SelectedItem = LinearGradientMode.Horizontal
            ed.nudCenterX.Value = 0.25D
            ed.cboBorder.SelectedItem = KnownColor.Lime
            popup.Close()
            Dim b As cBlenderItems = f.DemoBlend1.gColorBlend
            Assert.Equal({Color.Red, Color.RoyalBlue, Color.Navy}, b.cbColor)
            Assert.Equal({0.0!, 0.75!, 1.0!}, b.cbPosition)
            Assert.Equal({eBlendPathShape.Rectangle, LinearGradientMode.Horizontal}, {b.BlendPathShape, b.BlendGradientMode})
            AssertPainted(f, 2, 50, Color.Lime)
            ' With a path gradient the last color fills the center point, which CenterX 0.25
            ' shifts toward the left.
            AssertPainted(f, 50, 50, Color.Navy)
        End Using
    End Sub

    <Fact>
    Public Sub ConverterDescribesTheEmptyConstructor()
        For Each o As Object In {New cBlenderItems, New cFocalPoints}
            Dim tc As TypeConverter = TypeDescriptor.GetConverter(o)
            Dim id As InstanceDescriptor = tc.ConvertTo(o, GetType(InstanceDescriptor))
            ' IsComplete is False because the converter passes False when it builds the
            ' descriptor.
            Assert.True(tc.GetPropertiesSupported AndAlso tc.CanConvertTo(GetType(InstanceDescriptor)) AndAlso Not id.IsComplete)
            ' Invoke runs the parameterless constructor that the descriptor names.
            Assert.IsType(o.GetType, id.Invoke)
        Next
    End Sub

End Class
