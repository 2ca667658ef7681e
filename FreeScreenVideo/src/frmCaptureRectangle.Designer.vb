<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCaptureRectangle
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents picRectangle As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picRectangle = New System.Windows.Forms.PictureBox
        Me.Line4 = New System.Windows.Forms.Label
        Me.Line3 = New System.Windows.Forms.Label
        Me.Line2 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        CType(Me.picRectangle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picRectangle
        '
        Me.picRectangle.BackColor = System.Drawing.SystemColors.Window
        Me.picRectangle.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRectangle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRectangle.Location = New System.Drawing.Point(165, 260)
        Me.picRectangle.Name = "picRectangle"
        Me.picRectangle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRectangle.Size = New System.Drawing.Size(97, 57)
        Me.picRectangle.TabIndex = 1
        Me.picRectangle.TabStop = False
        Me.picRectangle.Visible = False
        '
        'Line4
        '
        Me.Line4.BackColor = System.Drawing.Color.Red
        Me.Line4.Location = New System.Drawing.Point(279, 145)
        Me.Line4.Name = "Line4"
        Me.Line4.Size = New System.Drawing.Size(1, 56)
        Me.Line4.TabIndex = 4
        Me.Line4.Visible = False
        '
        'Line3
        '
        Me.Line3.BackColor = System.Drawing.Color.Red
        Me.Line3.Location = New System.Drawing.Point(199, 226)
        Me.Line3.Name = "Line3"
        Me.Line3.Size = New System.Drawing.Size(72, 1)
        Me.Line3.TabIndex = 5
        Me.Line3.Visible = False
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.Color.Red
        Me.Line2.Location = New System.Drawing.Point(174, 145)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(1, 82)
        Me.Line2.TabIndex = 6
        Me.Line2.Visible = False
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.Color.Red
        Me.Line1.Location = New System.Drawing.Point(184, 137)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(89, 1)
        Me.Line1.TabIndex = 7
        Me.Line1.Visible = False
        '
        'frmCaptureRectangle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(455, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.Line3)
        Me.Controls.Add(Me.Line2)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.Line4)
        Me.Controls.Add(Me.picRectangle)
        Me.Cursor = System.Windows.Forms.Cursors.Cross
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(0, 7)
        Me.Name = "frmCaptureRectangle"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picRectangle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents Line4 As System.Windows.Forms.Label
	Public WithEvents Line3 As System.Windows.Forms.Label
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
#End Region 
End Class
