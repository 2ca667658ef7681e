<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Selector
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
        Dim resources As System.Resources.ResourceManager
        resources = New System.Resources.ResourceManager(GetType(Selector))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Timer2 = New System.Windows.Forms.Timer(components)
        Me.Timer1 = New System.Windows.Forms.Timer(components)
        Me._Shape1_3 = New System.Windows.Forms.Label()
        Me._Shape1_2 = New System.Windows.Forms.Label()
        Me._Shape1_1 = New System.Windows.Forms.Label()
        Me._Shape1_0 = New System.Windows.Forms.Label()
        Me.Shape1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackColor = System.Drawing.Color.Red
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Text = "Form3"
        Me.ClientSize = New System.Drawing.Size(97, 137)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "Selector"
        Me.Timer2.Enabled = False
        Me.Timer2.Interval = 100
        Me.Timer1.Enabled = False
        Me.Timer1.Interval = 800
        Me._Shape1_3.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        Me._Shape1_3.Size = New System.Drawing.Size(9, 9)
        Me._Shape1_3.Location = New System.Drawing.Point(88, 128)
        Me._Shape1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape1_3.Visible = True
        Me._Shape1_3.Name = "_Shape1_3"
        Me._Shape1_2.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        Me._Shape1_2.Size = New System.Drawing.Size(9, 9)
        Me._Shape1_2.Location = New System.Drawing.Point(0, 128)
        Me._Shape1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape1_2.Visible = True
        Me._Shape1_2.Name = "_Shape1_2"
        Me._Shape1_1.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        Me._Shape1_1.Size = New System.Drawing.Size(9, 9)
        Me._Shape1_1.Location = New System.Drawing.Point(88, 0)
        Me._Shape1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape1_1.Visible = True
        Me._Shape1_1.Name = "_Shape1_1"
        Me._Shape1_0.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
        Me._Shape1_0.Size = New System.Drawing.Size(9, 9)
        Me._Shape1_0.Location = New System.Drawing.Point(0, 0)
        Me._Shape1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape1_0.Visible = True
        Me._Shape1_0.Name = "_Shape1_0"
        Me.Controls.Add(_Shape1_3)
        Me.Controls.Add(_Shape1_2)
        Me.Controls.Add(_Shape1_1)
        Me.Controls.Add(_Shape1_0)
        Me.Shape1.SetIndex(_Shape1_3, CType(3, Short))
        Me.Shape1.SetIndex(_Shape1_2, CType(2, Short))
        Me.Shape1.SetIndex(_Shape1_1, CType(1, Short))
        Me.Shape1.SetIndex(_Shape1_0, CType(0, Short))
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
