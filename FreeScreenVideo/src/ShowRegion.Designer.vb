<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ShowRegion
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
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents _Shape1_3 As System.Windows.Forms.Label
	Public WithEvents _Shape1_2 As System.Windows.Forms.Label
	Public WithEvents _Shape1_1 As System.Windows.Forms.Label
	Public WithEvents _Shape1_0 As System.Windows.Forms.Label
	Public WithEvents Shape1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Timer2 = New System.Windows.Forms.Timer(components)
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me._Shape1_3 = New System.Windows.Forms.Label
		Me._Shape1_2 = New System.Windows.Forms.Label
		Me._Shape1_1 = New System.Windows.Forms.Label
		Me._Shape1_0 = New System.Windows.Forms.Label
		Me.Shape1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Timer1
		'
		Me.Timer1.Interval = 800
		'
		'_Shape1_3
		'
		Me._Shape1_3.BackColor = System.Drawing.Color.FromARGB(192, 192, 255)
		Me._Shape1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape1.SetIndex(Me._Shape1_3, CType(3, Short))
		Me._Shape1_3.Location = New System.Drawing.Point(61, 101)
		Me._Shape1_3.Name = "_Shape1_3"
		Me._Shape1_3.Size = New System.Drawing.Size(10, 10)
		Me._Shape1_3.TabIndex = 0
		'
		'_Shape1_2
		'
		Me._Shape1_2.BackColor = System.Drawing.Color.FromARGB(192, 192, 255)
		Me._Shape1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape1.SetIndex(Me._Shape1_2, CType(2, Short))
		Me._Shape1_2.Location = New System.Drawing.Point(0, 101)
		Me._Shape1_2.Name = "_Shape1_2"
		Me._Shape1_2.Size = New System.Drawing.Size(10, 10)
		Me._Shape1_2.TabIndex = 1
		'
		'_Shape1_1
		'
		Me._Shape1_1.BackColor = System.Drawing.Color.FromARGB(192, 192, 255)
		Me._Shape1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape1.SetIndex(Me._Shape1_1, CType(1, Short))
		Me._Shape1_1.Location = New System.Drawing.Point(61, 0)
		Me._Shape1_1.Name = "_Shape1_1"
		Me._Shape1_1.Size = New System.Drawing.Size(10, 10)
		Me._Shape1_1.TabIndex = 2
		'
		'_Shape1_0
		'
		Me._Shape1_0.BackColor = System.Drawing.Color.FromARGB(192, 192, 255)
		Me._Shape1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape1.SetIndex(Me._Shape1_0, CType(0, Short))
		Me._Shape1_0.Location = New System.Drawing.Point(0, 0)
		Me._Shape1_0.Name = "_Shape1_0"
		Me._Shape1_0.Size = New System.Drawing.Size(10, 10)
		Me._Shape1_0.TabIndex = 3
		'
		'ShowRegion
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Red
		Me.ClientSize = New System.Drawing.Size(10, 10)
		Me.Controls.Add(_Shape1_3)
		Me.Controls.Add(_Shape1_2)
		Me.Controls.Add(_Shape1_1)
		Me.Controls.Add(_Shape1_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "ShowRegion"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Form3"
		CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
