' Stands in for the ColorBlender library: the blend editor; it edits the blend in place.
Public Class gColorBlender
    Inherits UserControl

    Private oBlend As cBlenderItems
    Private iSel As Integer
    Private bLoading As Boolean
    Private rcBar As New Rectangle(10, 8, 320, 24)
    Friend cboColor As ComboBox = Me.NewCombo("Stop", GetType(KnownColor))
    Friend cboBorder As ComboBox = Me.NewCombo("Border", GetType(KnownColor))
    Friend nudCenterX As NumericUpDown = Me.NewFraction("Center X")
    Friend nudCenterY As NumericUpDown = Me.NewFraction("Center Y")
    Friend nudFocusX As NumericUpDown = Me.NewFraction("Focus X")
    Friend nudFocusY As NumericUpDown = Me.NewFraction("Focus Y")
    Friend cboType As ComboBox = Me.NewCombo("Type", GetType(eBlendGradientType))
    Friend cboShape As ComboBox = Me.NewCombo("Shape", GetType(eBlendPathShape))
    Friend cboMode As ComboBox = Me.NewCombo("Mode", GetType(LinearGradientMode))

    Public Sub New()
        Me.Size = New Size(340, 190)
        Me.gColorBlend = New cBlenderItems
    End Sub

    Public Property gColorBlend() As cBlenderItems
        Get
            Return Me.oBlend
        End Get
        Set(ByVal value As cBlenderItems)
            Me.oBlend = value
            Me.bLoading = True
            Me.cboBorder.SelectedItem = value.BorderColor.ToKnownColor
            Me.cboType.SelectedItem = value.BlendGradientType
            Me.cboShape.SelectedItem = value.BlendPathShape
            Me.cboMode.SelectedItem = value.BlendGradientMode
            Me.nudCenterX.Value = value.FocalPoints.CenterPtX
            Me.nudCenterY.Value = value.FocalPoints.CenterPtY
            Me.nudFocusX.Value = value.FocalPoints.FocusPtX
            Me.nudFocusY.Value = value.FocalPoints.FocusPtY
            Me.SelectStop(0)
        End Set
    End Property

    Private Function AddPart(ByVal sText As String, ByVal c As Control) As Control
        Dim n As Integer = Me.Controls.Count \ 2
        c.SetBounds(67 + (n Mod 2) * 170, 48 + (n \ 2) * 28, 100, 21)
        Me.Controls.AddRange({New Label With {.Text = sText, .Location = c.Location + New Size(-62, 3), .AutoSize = True}, c})
        Return c
    End Function

    Private Function NewCombo(ByVal sText As String, ByVal tEnum As Type) As ComboBox
        Dim cbo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        cbo.Items.AddRange([Enum].GetValues(tEnum).Cast(Of Object).ToArray)
        AddHandler cbo.SelectedIndexChanged, AddressOf Me.Edited
        Return Me.AddPart(sText, cbo)
    End Function

    Private Function NewFraction(ByVal sText As String) As NumericUpDown
        Dim nud As New NumericUpDown With {.Maximum = 1, .DecimalPlaces = 2, .Increment = 0.05D}
        AddHandler nud.ValueChanged, AddressOf Me.Edited
        Return Me.AddPart(sText, nud)
    End Function

    Private Sub Edited(ByVal sender As Object, ByVal e As EventArgs)
        If Me.bLoading Then Return
        With Me.oBlend
            If sender Is Me.cboColor Then .cbColor(Me.iSel) = Color.FromKnownColor(Me.cboColor.SelectedItem)
            If sender Is Me.cboBorder Then .BorderColor = Color.FromKnownColor(Me.cboBorder.SelectedItem)
            .BlendGradientType = Me.cboType.SelectedItem
            .BlendPathShape = Me.cboShape.SelectedItem
            .BlendGradientMode = Me.cboMode.SelectedItem
            .FocalPoints.CenterPtX = Me.nudCenterX.Value
            .FocalPoints.CenterPtY = Me.nudCenterY.Value
            .FocalPoints.FocusPtX = Me.nudFocusX.Value
            .FocalPoints.FocusPtY = Me.nudFocusY.Value
        End With
        Me.Invalidate()
    End Sub

    Private Sub SelectStop(ByVal i As Integer)
        Me.iSel = i
        Me.bLoading = True
        Me.cboColor.SelectedItem = Me.oBlend.cbColor(i).ToKnownColor
        Me.bLoading = False
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Using br As New LinearGradientBrush(Me.rcBar, Color.Black, Color.Black, LinearGradientMode.Horizontal)
            br.InterpolationColors = New ColorBlend With {.Colors = Me.oBlend.cbColor, .Positions = Me.oBlend.cbPosition}
            e.Graphics.FillRectangle(br, Me.rcBar)
        End Using
        For i As Integer = 0 To Me.oBlend.cbPosition.Length - 1
            e.Graphics.FillRectangle(If(i = Me.iSel, Brushes.Black, Brushes.Gray), Me.rcBar.Left - 3 + Me.oBlend.cbPosition(i) * Me.rcBar.Width, 34, 7, 7)
        Next
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If e.Y > 41 Then Return
        Dim p As Single = (e.X - Me.rcBar.Left) / Me.rcBar.Width
        Dim colors As New List(Of Color)(Me.oBlend.cbColor), positions As New List(Of Single)(Me.oBlend.cbPosition)
        Dim i As Integer = positions.FindIndex(Function(q) Math.Abs(q - p) * Me.rcBar.Width <= 4)
        If i < 0 AndAlso e.Button = MouseButtons.Left AndAlso Me.rcBar.Contains(e.Location) Then
            i = positions.FindIndex(Function(q) q > p)
            colors.Insert(i, colors(i - 1))
            positions.Insert(i, p)
        ElseIf i > 0 AndAlso i < positions.Count - 1 AndAlso e.Button = MouseButtons.Right Then
            colors.RemoveAt(i)
            positions.RemoveAt(i)
            i -= 1
        ElseIf i < 0 OrElse e.Button <> MouseButtons.Left Then
            Return
        End If
        Me.oBlend.cbColor = colors.ToArray
        Me.oBlend.cbPosition = positions.ToArray
        Me.SelectStop(i)
    End Sub

End Class
