<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MouseVision
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MouseVision))
        Me.ListMouse = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ListMouse
        '
        Me.ListMouse.ImageStream = CType(resources.GetObject("ListMouse.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListMouse.TransparentColor = System.Drawing.Color.Transparent
        Me.ListMouse.Images.SetKeyName(0, "Mousevide.ico")
        Me.ListMouse.Images.SetKeyName(1, "MouseLeftClick.ico")
        Me.ListMouse.Images.SetKeyName(2, "MouseLeftDblClick.ico")
        Me.ListMouse.Images.SetKeyName(3, "MouseRightClick.ico")
        Me.ListMouse.Images.SetKeyName(4, "MouseRightDblClick.ico")
        Me.ListMouse.Images.SetKeyName(5, "MouseScrollDown.ico")
        Me.ListMouse.Images.SetKeyName(6, "MouseScrollUp.ico")
        Me.ListMouse.Images.SetKeyName(7, "MouseScrollDblClick.ico")
        Me.ListMouse.Images.SetKeyName(8, "MouseLeftDblClick.ico")
        Me.ListMouse.Images.SetKeyName(9, "MouseLeftMouve.ico")
        '
        'MouseVision
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(20, 20)
        Me.ControlBox = False
        Me.Enabled = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MouseVision"
        Me.Opacity = 0.8
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListMouse As System.Windows.Forms.ImageList

End Class
