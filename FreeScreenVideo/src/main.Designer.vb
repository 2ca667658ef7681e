<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
    Inherits System.Windows.Forms.Form

    'Form annule Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSplitMode = New System.Windows.Forms.ToolStripDropDownButton
        Me.EntireScreenCaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowSelectionCaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectedAreaCaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemWMV = New System.Windows.Forms.ToolStripMenuItem
        Me.SWFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.CaptureMouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DontCaptureMouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.WithoutSoundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WithSoundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.NotifyTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TorsaLioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitHomePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TmrElapsed = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenuList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClearListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LaunchVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OPenDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveThisFileFromListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.CreateWebPageFromThisVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TionsToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.smallPic = New System.Windows.Forms.ImageList(Me.components)
        Me.TmrCheckFiles = New System.Windows.Forms.Timer(Me.components)
        Me.TmrKeys = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMouseAnim = New System.Windows.Forms.Timer(Me.components)
        Me.AxVideo = New AxSCREEN2VIDEOLib.AxScreen2Video
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.ContextMenuList.SuspendLayout()
        CType(Me.AxVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripSplitMode, Me.ToolStripSplitButton1, Me.ToolStripButton3, Me.ToolStripDropDownButton1, Me.ToolStripSeparator2, Me.ToolStripButton9})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(579, 54)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 51)
        Me.ToolStripButton1.Text = "Start"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Enabled = False
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 51)
        Me.ToolStripButton2.Text = "Stop"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'ToolStripSplitMode
        '
        Me.ToolStripSplitMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EntireScreenCaptureToolStripMenuItem, Me.WindowSelectionCaptureToolStripMenuItem, Me.SelectedAreaCaptureToolStripMenuItem})
        Me.ToolStripSplitMode.Image = CType(resources.GetObject("ToolStripSplitMode.Image"), System.Drawing.Image)
        Me.ToolStripSplitMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitMode.Name = "ToolStripSplitMode"
        Me.ToolStripSplitMode.Size = New System.Drawing.Size(100, 51)
        Me.ToolStripSplitMode.Text = "Screen Capture"
        Me.ToolStripSplitMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripSplitMode.ToolTipText = "Mode"
        '
        'EntireScreenCaptureToolStripMenuItem
        '
        Me.EntireScreenCaptureToolStripMenuItem.Image = CType(resources.GetObject("EntireScreenCaptureToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EntireScreenCaptureToolStripMenuItem.Name = "EntireScreenCaptureToolStripMenuItem"
        Me.EntireScreenCaptureToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.EntireScreenCaptureToolStripMenuItem.Text = "Entire Screen capture"
        '
        'WindowSelectionCaptureToolStripMenuItem
        '
        Me.WindowSelectionCaptureToolStripMenuItem.Image = CType(resources.GetObject("WindowSelectionCaptureToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WindowSelectionCaptureToolStripMenuItem.Name = "WindowSelectionCaptureToolStripMenuItem"
        Me.WindowSelectionCaptureToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.WindowSelectionCaptureToolStripMenuItem.Text = "Window Selection Capture"
        '
        'SelectedAreaCaptureToolStripMenuItem
        '
        Me.SelectedAreaCaptureToolStripMenuItem.Image = CType(resources.GetObject("SelectedAreaCaptureToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SelectedAreaCaptureToolStripMenuItem.Name = "SelectedAreaCaptureToolStripMenuItem"
        Me.SelectedAreaCaptureToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.SelectedAreaCaptureToolStripMenuItem.Text = "Selected Area Capture"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItemWMV, Me.SWFToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(45, 51)
        Me.ToolStripSplitButton1.Text = "FLV"
        Me.ToolStripSplitButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripSplitButton1.ToolTipText = "Format Configuration"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(103, 22)
        Me.ToolStripMenuItem2.Text = "FLV"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(103, 22)
        Me.ToolStripMenuItem3.Text = "AVI"
        '
        'ToolStripMenuItemWMV
        '
        Me.ToolStripMenuItemWMV.Image = CType(resources.GetObject("ToolStripMenuItemWMV.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemWMV.Name = "ToolStripMenuItemWMV"
        Me.ToolStripMenuItemWMV.Size = New System.Drawing.Size(103, 22)
        Me.ToolStripMenuItemWMV.Text = "WMV"
        '
        'SWFToolStripMenuItem
        '
        Me.SWFToolStripMenuItem.Image = CType(resources.GetObject("SWFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SWFToolStripMenuItem.Name = "SWFToolStripMenuItem"
        Me.SWFToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.SWFToolStripMenuItem.Text = "SWF"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(85, 51)
        Me.ToolStripButton3.Text = "Configuration"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaptureMouseToolStripMenuItem, Me.DontCaptureMouseToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(59, 51)
        Me.ToolStripDropDownButton1.Text = "Mouse"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CaptureMouseToolStripMenuItem
        '
        Me.CaptureMouseToolStripMenuItem.Image = CType(resources.GetObject("CaptureMouseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CaptureMouseToolStripMenuItem.Name = "CaptureMouseToolStripMenuItem"
        Me.CaptureMouseToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CaptureMouseToolStripMenuItem.Text = "Capture Mouse"
        '
        'DontCaptureMouseToolStripMenuItem
        '
        Me.DontCaptureMouseToolStripMenuItem.Image = CType(resources.GetObject("DontCaptureMouseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DontCaptureMouseToolStripMenuItem.Name = "DontCaptureMouseToolStripMenuItem"
        Me.DontCaptureMouseToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DontCaptureMouseToolStripMenuItem.Text = "Don't capture Mouse"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(44, 51)
        Me.ToolStripButton9.Text = "About"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton2, Me.ToolStripStatusLabel3, Me.ToolStripDropDownButton2, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 245)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(579, 22)
        Me.StatusStrip1.Stretch = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem, Me.ToolStripMenuItem7})
        Me.ToolStripSplitButton2.Image = CType(resources.GetObject("ToolStripSplitButton2.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(74, 20)
        Me.ToolStripSplitButton2.Text = "English"
        '
        'HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem
        '
        Me.HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem.Image = CType(resources.GetObject("HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem.Name = "HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem"
        Me.HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem.Text = "Help us to translate this software"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(243, 6)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WithoutSoundToolStripMenuItem, Me.WithSoundToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(29, 20)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.ToolTipText = "Sound"
        '
        'WithoutSoundToolStripMenuItem
        '
        Me.WithoutSoundToolStripMenuItem.Image = CType(resources.GetObject("WithoutSoundToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WithoutSoundToolStripMenuItem.Name = "WithoutSoundToolStripMenuItem"
        Me.WithoutSoundToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.WithoutSoundToolStripMenuItem.Text = "Without sound"
        '
        'WithSoundToolStripMenuItem
        '
        Me.WithSoundToolStripMenuItem.Image = CType(resources.GetObject("WithSoundToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WithSoundToolStripMenuItem.Name = "WithSoundToolStripMenuItem"
        Me.WithSoundToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.WithSoundToolStripMenuItem.Text = "With sound"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(441, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "Example Studio"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NotifyTray
        '
        Me.NotifyTray.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyTray.ContextMenuStrip = Me.ContextMenu
        Me.NotifyTray.Icon = CType(resources.GetObject("NotifyTray.Icon"), System.Drawing.Icon)
        Me.NotifyTray.Text = "Free Screen To Video"
        Me.NotifyTray.Visible = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TorsaLioToolStripMenuItem, Me.ToolStripMenuItem5, Me.AboutToolStripMenuItem, Me.VisitHomePageToolStripMenuItem, Me.ToolStripMenuItem1, Me.PauseToolStripMenuItem, Me.StopToolStripMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(162, 126)
        '
        'TorsaLioToolStripMenuItem
        '
        Me.TorsaLioToolStripMenuItem.Enabled = False
        Me.TorsaLioToolStripMenuItem.Name = "TorsaLioToolStripMenuItem"
        Me.TorsaLioToolStripMenuItem.Padding = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.TorsaLioToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.TorsaLioToolStripMenuItem.Text = "Example Studio"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(158, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'VisitHomePageToolStripMenuItem
        '
        Me.VisitHomePageToolStripMenuItem.Image = CType(resources.GetObject("VisitHomePageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VisitHomePageToolStripMenuItem.Name = "VisitHomePageToolStripMenuItem"
        Me.VisitHomePageToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.VisitHomePageToolStripMenuItem.Text = "Visit Home Page"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(158, 6)
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Image = CType(resources.GetObject("PauseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.ShortcutKeyDisplayString = "F9"
        Me.PauseToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.PauseToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.PauseToolStripMenuItem.Text = "Pause"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Image = CType(resources.GetObject("StopToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.ShortcutKeyDisplayString = "F10"
        Me.StopToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Projet4.ico")
        Me.ImageList1.Images.SetKeyName(1, "circle_red.png")
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader1, Me.ColumnHeader6, Me.ColumnHeader4})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuList
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 54)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(579, 191)
        Me.ListView1.SmallImageList = Me.smallPic
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "FileName"
        Me.ColumnHeader2.Width = 247
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Format"
        Me.ColumnHeader3.Width = 45
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Duration"
        Me.ColumnHeader1.Width = 56
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Size"
        Me.ColumnHeader6.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Date"
        Me.ColumnHeader4.Width = 135
        '
        'ContextMenuList
        '
        Me.ContextMenuList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearListToolStripMenuItem, Me.LaunchVideoToolStripMenuItem, Me.OPenDirectoryToolStripMenuItem, Me.RemoveThisFileFromListToolStripMenuItem, Me.ToolStripMenuItem4, Me.CreateWebPageFromThisVideoToolStripMenuItem, Me.TionsToolStripMenuItem, Me.DeleteFileToolStripMenuItem})
        Me.ContextMenuList.Name = "ContextMenuList"
        Me.ContextMenuList.Size = New System.Drawing.Size(234, 148)
        '
        'ClearListToolStripMenuItem
        '
        Me.ClearListToolStripMenuItem.Image = CType(resources.GetObject("ClearListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClearListToolStripMenuItem.Name = "ClearListToolStripMenuItem"
        Me.ClearListToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ClearListToolStripMenuItem.Text = "Clear list"
        '
        'LaunchVideoToolStripMenuItem
        '
        Me.LaunchVideoToolStripMenuItem.Image = CType(resources.GetObject("LaunchVideoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LaunchVideoToolStripMenuItem.Name = "LaunchVideoToolStripMenuItem"
        Me.LaunchVideoToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.LaunchVideoToolStripMenuItem.Text = "Launch video"
        '
        'OPenDirectoryToolStripMenuItem
        '
        Me.OPenDirectoryToolStripMenuItem.Image = CType(resources.GetObject("OPenDirectoryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OPenDirectoryToolStripMenuItem.Name = "OPenDirectoryToolStripMenuItem"
        Me.OPenDirectoryToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.OPenDirectoryToolStripMenuItem.Text = "Open directory"
        '
        'RemoveThisFileFromListToolStripMenuItem
        '
        Me.RemoveThisFileFromListToolStripMenuItem.Image = CType(resources.GetObject("RemoveThisFileFromListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveThisFileFromListToolStripMenuItem.Name = "RemoveThisFileFromListToolStripMenuItem"
        Me.RemoveThisFileFromListToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RemoveThisFileFromListToolStripMenuItem.Text = "Remove this file from list"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(230, 6)
        '
        'CreateWebPageFromThisVideoToolStripMenuItem
        '
        Me.CreateWebPageFromThisVideoToolStripMenuItem.Image = CType(resources.GetObject("CreateWebPageFromThisVideoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateWebPageFromThisVideoToolStripMenuItem.Name = "CreateWebPageFromThisVideoToolStripMenuItem"
        Me.CreateWebPageFromThisVideoToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.CreateWebPageFromThisVideoToolStripMenuItem.Text = "Create WebPage for this video"
        '
        'TionsToolStripMenuItem
        '
        Me.TionsToolStripMenuItem.Name = "TionsToolStripMenuItem"
        Me.TionsToolStripMenuItem.Size = New System.Drawing.Size(230, 6)
        '
        'DeleteFileToolStripMenuItem
        '
        Me.DeleteFileToolStripMenuItem.Image = CType(resources.GetObject("DeleteFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteFileToolStripMenuItem.Name = "DeleteFileToolStripMenuItem"
        Me.DeleteFileToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.DeleteFileToolStripMenuItem.Text = "Delete file"
        '
        'smallPic
        '
        Me.smallPic.ImageStream = CType(resources.GetObject("smallPic.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.smallPic.TransparentColor = System.Drawing.Color.Transparent
        Me.smallPic.Images.SetKeyName(0, "movie16.ico")
        '
        'TmrCheckFiles
        '
        Me.TmrCheckFiles.Enabled = True
        Me.TmrCheckFiles.Interval = 1000
        '
        'TmrKeys
        '
        Me.TmrKeys.Enabled = True
        '
        'TimerMouseAnim
        '
        Me.TimerMouseAnim.Interval = 10
        '
        'AxVideo
        '
        Me.AxVideo.Enabled = True
        Me.AxVideo.Location = New System.Drawing.Point(360, 143)
        Me.AxVideo.Name = "AxVideo"
        Me.AxVideo.OcxState = CType(resources.GetObject("AxVideo.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxVideo.Size = New System.Drawing.Size(100, 50)
        Me.AxVideo.TabIndex = 0
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 267)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.AxVideo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Free Screen To Video V2.0"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.ContextMenuList.ResumeLayout(False)
        CType(Me.AxVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxVideo As AxSCREEN2VIDEOLib.AxScreen2Video
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NotifyTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmrElapsed As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TmrCheckFiles As System.Windows.Forms.Timer
    Friend WithEvents smallPic As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClearListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LaunchVideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OPenDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmrKeys As System.Windows.Forms.Timer
    Friend WithEvents DeleteFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveThisFileFromListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TorsaLioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VisitHomePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWebPageFromThisVideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TionsToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents WithoutSoundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithSoundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitMode As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EntireScreenCaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowSelectionCaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedAreaCaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemWMV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SWFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerMouseAnim As System.Windows.Forms.Timer
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CaptureMouseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DontCaptureMouseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
