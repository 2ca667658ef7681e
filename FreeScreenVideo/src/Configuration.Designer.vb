<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuration
    Inherits System.Windows.Forms.Form

    'Form-Überschreibungen bereinigen die Komponentenliste.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configuration))
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TrackVolume = New System.Windows.Forms.TrackBar
        Me.ComboPin = New System.Windows.Forms.ComboBox
        Me.ComboAudio = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ParametersFLV = New System.Windows.Forms.GroupBox
        Me.NumericBitRate = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.ComboAudioBitRate = New System.Windows.Forms.ComboBox
        Me.ComboChannel = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.ComboFrequency = New System.Windows.Forms.ComboBox
        Me.ComboSize = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ParametersAVI = New System.Windows.Forms.GroupBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.ComboAudioCodec = New System.Windows.Forms.ComboBox
        Me.ComboVideoCodec = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboFps = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboVideo = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ParametersWMV = New System.Windows.Forms.GroupBox
        Me.ComboAdvancedWMV = New System.Windows.Forms.ComboBox
        Me.ComboDefaultWMV = New System.Windows.Forms.ComboBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrackVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.ParametersFLV.SuspendLayout()
        CType(Me.NumericBitRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParametersAVI.SuspendLayout()
        Me.ParametersWMV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(13, 0)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 30)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 53
        Me.PictureBox8.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TrackVolume)
        Me.GroupBox1.Controls.Add(Me.ComboPin)
        Me.GroupBox1.Controls.Add(Me.ComboAudio)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.PictureBox6)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(411, 168)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(70, 40)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(332, 17)
        Me.CheckBox1.TabIndex = 53
        Me.CheckBox1.Text = "Capture Audio"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(47, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(358, 22)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Audio Capture Configuration"
        '
        'TrackVolume
        '
        Me.TrackVolume.Location = New System.Drawing.Point(70, 119)
        Me.TrackVolume.Name = "TrackVolume"
        Me.TrackVolume.Size = New System.Drawing.Size(335, 45)
        Me.TrackVolume.TabIndex = 51
        Me.TrackVolume.Value = 10
        '
        'ComboPin
        '
        Me.ComboPin.DropDownHeight = 120
        Me.ComboPin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPin.Enabled = False
        Me.ComboPin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPin.FormattingEnabled = True
        Me.ComboPin.IntegralHeight = False
        Me.ComboPin.Location = New System.Drawing.Point(70, 91)
        Me.ComboPin.Name = "ComboPin"
        Me.ComboPin.Size = New System.Drawing.Size(335, 22)
        Me.ComboPin.TabIndex = 50
        '
        'ComboAudio
        '
        Me.ComboAudio.DropDownHeight = 120
        Me.ComboAudio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAudio.Enabled = False
        Me.ComboAudio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAudio.FormattingEnabled = True
        Me.ComboAudio.IntegralHeight = False
        Me.ComboAudio.Location = New System.Drawing.Point(70, 63)
        Me.ComboAudio.Name = "ComboAudio"
        Me.ComboAudio.Size = New System.Drawing.Size(335, 22)
        Me.ComboAudio.TabIndex = 49
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 18)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Volume:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 19)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Input Pin:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 19)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Device:"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(15, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(29, 31)
        Me.PictureBox6.TabIndex = 45
        Me.PictureBox6.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ParametersFLV)
        Me.GroupBox2.Controls.Add(Me.ParametersAVI)
        Me.GroupBox2.Controls.Add(Me.ComboFps)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.PictureBox8)
        Me.GroupBox2.Controls.Add(Me.ComboVideo)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ParametersWMV)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 187)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(411, 178)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        '
        'ParametersFLV
        '
        Me.ParametersFLV.Controls.Add(Me.NumericBitRate)
        Me.ParametersFLV.Controls.Add(Me.Label23)
        Me.ParametersFLV.Controls.Add(Me.Label22)
        Me.ParametersFLV.Controls.Add(Me.Label25)
        Me.ParametersFLV.Controls.Add(Me.ComboAudioBitRate)
        Me.ParametersFLV.Controls.Add(Me.ComboChannel)
        Me.ParametersFLV.Controls.Add(Me.Label24)
        Me.ParametersFLV.Controls.Add(Me.ComboFrequency)
        Me.ParametersFLV.Controls.Add(Me.ComboSize)
        Me.ParametersFLV.Controls.Add(Me.Label10)
        Me.ParametersFLV.Controls.Add(Me.Label11)
        Me.ParametersFLV.Location = New System.Drawing.Point(10, 90)
        Me.ParametersFLV.Name = "ParametersFLV"
        Me.ParametersFLV.Size = New System.Drawing.Size(392, 81)
        Me.ParametersFLV.TabIndex = 67
        Me.ParametersFLV.TabStop = False
        '
        'NumericBitRate
        '
        Me.NumericBitRate.Location = New System.Drawing.Point(244, 56)
        Me.NumericBitRate.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericBitRate.Name = "NumericBitRate"
        Me.NumericBitRate.Size = New System.Drawing.Size(105, 20)
        Me.NumericBitRate.TabIndex = 69
        Me.NumericBitRate.Value = New Decimal(New Integer() {750, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(354, 59)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 13)
        Me.Label23.TabIndex = 68
        Me.Label23.Text = "kbps"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(241, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(108, 16)
        Me.Label22.TabIndex = 67
        Me.Label22.Text = "Video Bitrate:"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(13, 61)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 11)
        Me.Label25.TabIndex = 65
        Me.Label25.Text = "Audio BitRate:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboAudioBitRate
        '
        Me.ComboAudioBitRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAudioBitRate.FormattingEnabled = True
        Me.ComboAudioBitRate.Items.AddRange(New Object() {"8", "11", "12.2", "13", "24", "32", "48", "56", "64", "96", "112", "128", "160", "192", "224", "256", "384", "448"})
        Me.ComboAudioBitRate.Location = New System.Drawing.Point(104, 57)
        Me.ComboAudioBitRate.Name = "ComboAudioBitRate"
        Me.ComboAudioBitRate.Size = New System.Drawing.Size(107, 21)
        Me.ComboAudioBitRate.TabIndex = 64
        '
        'ComboChannel
        '
        Me.ComboChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboChannel.FormattingEnabled = True
        Me.ComboChannel.Items.AddRange(New Object() {"Mono", "Stéréo"})
        Me.ComboChannel.Location = New System.Drawing.Point(104, 34)
        Me.ComboChannel.Name = "ComboChannel"
        Me.ComboChannel.Size = New System.Drawing.Size(107, 21)
        Me.ComboChannel.TabIndex = 63
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label24.Location = New System.Drawing.Point(8, 37)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(95, 18)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "Audio Channel:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboFrequency
        '
        Me.ComboFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFrequency.FormattingEnabled = True
        Me.ComboFrequency.Items.AddRange(New Object() {"8000", "11025", "12000", "16000", "22050", "24000", "32000", "44100", "48000"})
        Me.ComboFrequency.Location = New System.Drawing.Point(104, 11)
        Me.ComboFrequency.Name = "ComboFrequency"
        Me.ComboFrequency.Size = New System.Drawing.Size(107, 21)
        Me.ComboFrequency.TabIndex = 61
        '
        'ComboSize
        '
        Me.ComboSize.DropDownHeight = 110
        Me.ComboSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSize.DropDownWidth = 120
        Me.ComboSize.FormattingEnabled = True
        Me.ComboSize.IntegralHeight = False
        Me.ComboSize.Items.AddRange(New Object() {"128 x 96", "176 x 144", "240 x 176", "320 x 176", "320 x 240", "352 x 240", "352 x 288", "368 x 208", "384 x 288", "416 x 176", "480 x 272", "480 x 320", "560 x 304", "608 x 336", "624 x 352", "640 x 368", "640 x 480", "704 x 480", "704 x 576", "720 x 406", "720 x 480", "720 x 576", "768 x 576", "960 x 528", "960 x 720", "1280 x 720", "1920 x 1080"})
        Me.ComboSize.Location = New System.Drawing.Point(278, 11)
        Me.ComboSize.Name = "ComboSize"
        Me.ComboSize.Size = New System.Drawing.Size(106, 21)
        Me.ComboSize.TabIndex = 61
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 18)
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "Audio Frequency:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(214, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 18)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Size:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ParametersAVI
        '
        Me.ParametersAVI.Controls.Add(Me.Button3)
        Me.ParametersAVI.Controls.Add(Me.ComboAudioCodec)
        Me.ParametersAVI.Controls.Add(Me.ComboVideoCodec)
        Me.ParametersAVI.Controls.Add(Me.Label7)
        Me.ParametersAVI.Controls.Add(Me.Label6)
        Me.ParametersAVI.Location = New System.Drawing.Point(10, 91)
        Me.ParametersAVI.Name = "ParametersAVI"
        Me.ParametersAVI.Size = New System.Drawing.Size(392, 81)
        Me.ParametersAVI.TabIndex = 66
        Me.ParametersAVI.TabStop = False
        Me.ParametersAVI.Text = "Format Parameters"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(315, 23)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(68, 23)
        Me.Button3.TabIndex = 52
        Me.Button3.Text = "Configure"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ComboAudioCodec
        '
        Me.ComboAudioCodec.DropDownHeight = 120
        Me.ComboAudioCodec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAudioCodec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAudioCodec.FormattingEnabled = True
        Me.ComboAudioCodec.IntegralHeight = False
        Me.ComboAudioCodec.Location = New System.Drawing.Point(83, 50)
        Me.ComboAudioCodec.Name = "ComboAudioCodec"
        Me.ComboAudioCodec.Size = New System.Drawing.Size(300, 22)
        Me.ComboAudioCodec.TabIndex = 51
        '
        'ComboVideoCodec
        '
        Me.ComboVideoCodec.DropDownHeight = 120
        Me.ComboVideoCodec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboVideoCodec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboVideoCodec.FormattingEnabled = True
        Me.ComboVideoCodec.IntegralHeight = False
        Me.ComboVideoCodec.Location = New System.Drawing.Point(83, 24)
        Me.ComboVideoCodec.Name = "ComboVideoCodec"
        Me.ComboVideoCodec.Size = New System.Drawing.Size(226, 22)
        Me.ComboVideoCodec.TabIndex = 50
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Audio Codec:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Video Codec:"
        '
        'ComboFps
        '
        Me.ComboFps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFps.FormattingEnabled = True
        Me.ComboFps.Items.AddRange(New Object() {"5.994", "6.25", "7.5", "10", "11.988", "12.5", "14.985", "15", "23.976", "24", "25", "29.97", "30"})
        Me.ComboFps.Location = New System.Drawing.Point(70, 63)
        Me.ComboFps.Name = "ComboFps"
        Me.ComboFps.Size = New System.Drawing.Size(335, 21)
        Me.ComboFps.TabIndex = 65
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 66)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 18)
        Me.Label21.TabIndex = 64
        Me.Label21.Text = "Fps:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(47, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(355, 22)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Capture Configuration"
        '
        'ComboVideo
        '
        Me.ComboVideo.DropDownHeight = 120
        Me.ComboVideo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboVideo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboVideo.FormattingEnabled = True
        Me.ComboVideo.IntegralHeight = False
        Me.ComboVideo.Items.AddRange(New Object() {"AVI", "FLV", "SWF", "WMV"})
        Me.ComboVideo.Location = New System.Drawing.Point(70, 37)
        Me.ComboVideo.Name = "ComboVideo"
        Me.ComboVideo.Size = New System.Drawing.Size(335, 22)
        Me.ComboVideo.TabIndex = 49
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 19)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Format:"
        '
        'ParametersWMV
        '
        Me.ParametersWMV.Controls.Add(Me.ComboAdvancedWMV)
        Me.ParametersWMV.Controls.Add(Me.ComboDefaultWMV)
        Me.ParametersWMV.Controls.Add(Me.RadioButton2)
        Me.ParametersWMV.Controls.Add(Me.RadioButton1)
        Me.ParametersWMV.Location = New System.Drawing.Point(10, 91)
        Me.ParametersWMV.Name = "ParametersWMV"
        Me.ParametersWMV.Size = New System.Drawing.Size(392, 81)
        Me.ParametersWMV.TabIndex = 60
        Me.ParametersWMV.TabStop = False
        Me.ParametersWMV.Text = "Format Parameters"
        '
        'ComboAdvancedWMV
        '
        Me.ComboAdvancedWMV.DropDownHeight = 120
        Me.ComboAdvancedWMV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAdvancedWMV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAdvancedWMV.FormattingEnabled = True
        Me.ComboAdvancedWMV.IntegralHeight = False
        Me.ComboAdvancedWMV.Location = New System.Drawing.Point(121, 49)
        Me.ComboAdvancedWMV.Name = "ComboAdvancedWMV"
        Me.ComboAdvancedWMV.Size = New System.Drawing.Size(262, 22)
        Me.ComboAdvancedWMV.TabIndex = 51
        '
        'ComboDefaultWMV
        '
        Me.ComboDefaultWMV.DropDownHeight = 120
        Me.ComboDefaultWMV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDefaultWMV.DropDownWidth = 350
        Me.ComboDefaultWMV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDefaultWMV.FormattingEnabled = True
        Me.ComboDefaultWMV.IntegralHeight = False
        Me.ComboDefaultWMV.Location = New System.Drawing.Point(121, 22)
        Me.ComboDefaultWMV.MaxDropDownItems = 12
        Me.ComboDefaultWMV.Name = "ComboDefaultWMV"
        Me.ComboDefaultWMV.Size = New System.Drawing.Size(262, 22)
        Me.ComboDefaultWMV.TabIndex = 50
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(11, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(108, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Advanced profile:"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(108, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Default profile:"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(15, 397)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 29)
        Me.Button1.TabIndex = 56
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(312, 397)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 29)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(12, 371)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(402, 18)
        Me.CheckBox2.TabIndex = 58
        Me.CheckBox2.Text = "Show BallonTip  in taskbar"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Configuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(434, 438)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Configuration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Capture Configuration"
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrackVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ParametersFLV.ResumeLayout(False)
        Me.ParametersFLV.PerformLayout()
        CType(Me.NumericBitRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParametersAVI.ResumeLayout(False)
        Me.ParametersAVI.PerformLayout()
        Me.ParametersWMV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents TrackVolume As System.Windows.Forms.TrackBar
    Friend WithEvents ComboPin As System.Windows.Forms.ComboBox
    Friend WithEvents ComboAudio As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboVideo As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboFps As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ParametersWMV As System.Windows.Forms.GroupBox
    Friend WithEvents ComboAdvancedWMV As System.Windows.Forms.ComboBox
    Friend WithEvents ComboDefaultWMV As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ParametersAVI As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboAudioCodec As System.Windows.Forms.ComboBox
    Friend WithEvents ComboVideoCodec As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ParametersFLV As System.Windows.Forms.GroupBox
    Friend WithEvents NumericBitRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboAudioBitRate As System.Windows.Forms.ComboBox
    Friend WithEvents ComboChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
