<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CBlenderItems1 As ColorBlender.cBlenderItems = New ColorBlender.cBlenderItems
        Dim CFocalPoints1 As ColorBlender.cFocalPoints = New ColorBlender.cFocalPoints
        Me.DemoBlend1 = New BlendDemoTest.DemoBlend
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'DemoBlend1
        '
        Me.DemoBlend1.BorderThickness = 5
        CBlenderItems1.BlendGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        CBlenderItems1.BlendGradientType = ColorBlender.cBlenderItems.eBlendGradientType.LinearGradientBrush
        CBlenderItems1.BlendPathShape = ColorBlender.cBlenderItems.eBlendPathShape.Ellipse
        CBlenderItems1.BorderColor = System.Drawing.Color.Black
        CBlenderItems1.cbColor = New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy}
        CBlenderItems1.cbPosition = New Single() {0.0!, 0.5!, 1.0!}
        CFocalPoints1.CenterPtX = 0.5!
        CFocalPoints1.CenterPtY = 0.5!
        CFocalPoints1.FocusPtX = 0.0!
        CFocalPoints1.FocusPtY = 0.0!
        CBlenderItems1.FocalPoints = CFocalPoints1
        Me.DemoBlend1.gColorBlend = CBlenderItems1
        Me.DemoBlend1.Location = New System.Drawing.Point(72, 98)
        Me.DemoBlend1.Name = "DemoBlend1"
        Me.DemoBlend1.Size = New System.Drawing.Size(200, 100)
        Me.DemoBlend1.TabIndex = 0
        Me.DemoBlend1.Text = "DemoBlend1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(61, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Simple Demo on gColorBlender uses"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(317, 39)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "In DesignMode change the blend properties in the PropertyGrid" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "At RunT" & _
            "ime Right-Click the control to change the blend properties"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(340, 221)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DemoBlend1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DemoBlend"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DemoBlend1 As BlendDemoTest.DemoBlend
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
