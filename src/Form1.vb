''' <summary>
''' Lets the user edit DemoBlend1's blend in a popup: on load a gColorBlender is hosted in a
''' drop-down and seeded with DemoBlend1's blend, a right-click shows it, and closing it copies the
''' edited blend back.
''' </summary>
Public Class Form1


    Private ReadOnly popup As New ToolStripDropDown
    Private host As ToolStripControlHost
    Private ReadOnly gblender As New ColorBlender.gColorBlender

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AutoSize off and zero margins keep the host exactly the blender's size, matching the
        ' popup size set next.
        Me.host = New ToolStripControlHost(gblender) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = gblender.Size}
        Me.popup.Size = gblender.Size
        Me.popup.Items.Add(Me.host)
        AddHandler Me.popup.Closed, AddressOf Me.popup_Closed
        gblender.gColorBlend = DemoBlend1.gColorBlend

    End Sub
    Private Sub DemoBlend1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DemoBlend1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Mouse coordinates are relative to DemoBlend1, so adding its Left and Top gives form
            ' coordinates for Show.
            Me.popup.Show(Me, Me.DemoBlend1.Left + e.X, Me.DemoBlend1.Top + e.Y)
        End If
    End Sub

    Private Sub popup_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs)
        DemoBlend1.gColorBlend = gblender.gColorBlend
    End Sub

End Class
