' Lets the user pick the audio device and input pin, the output format and that format's codec,
' profile or FLV/SWF parameters, reading and writing the shared settings object. Load fills the
' lists once from the capture control main.AxVideo, then reloadInfos copies the settings into the
' controls and clickformat shows the panel for the chosen format. Most change handlers write into
' settings at once, while the loading flag stops the guarded ones from writing while the form
' fills itself. Button2 saves the settings to storage and Button1 does not, and both hide the
' form.
Imports SCREEN2VIDEOLib

Public Class Configuration
    Dim audiopin As AudioInputPin
    ''' <summary>
    ''' True while Load fills the controls, so the guarded handlers leave settings untouched; the
    ''' FPS, pin, volume, balloon, radio and FLV/SWF handlers are not guarded and still write during
    ''' that time.
    ''' </summary>
    Dim loading As Boolean
    Private Sub Configuration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is never disposed, only hidden by the two buttons, so this one instance and its
        ' filled lists are reused. Shown modal, closing it only hides it and enables its owner again.
        If Not Me.Modal Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Every visible caption comes from language.Langue by fixed index, so reordering the language
    ''' table changes these labels; the two parameter panels share caption 41.
    ''' </summary>
    Sub setLanguage()
        Me.Text = language.Langue(32)
        Label4.Text = language.Langue(33)
        CheckBox1.Text = language.Langue(34)
        Label1.Text = language.Langue(35)
        Label2.Text = language.Langue(36)
        Label3.Text = language.Langue(37)
        Label5.Text = language.Langue(38)
        Label8.Text = language.Langue(39)
        Label21.Text = language.Langue(40)
        ParametersAVI.Text = language.Langue(41)
        ParametersWMV.Text = language.Langue(41)
        RadioButton1.Text = language.Langue(42)
        RadioButton2.Text = language.Langue(43)
        Label10.Text = language.Langue(44)
        Label24.Text = language.Langue(45)
        Label25.Text = language.Langue(46)
        Label11.Text = language.Langue(47)
        Label22.Text = language.Langue(48)
        CheckBox2.Text = language.Langue(49)
        Button2.Text = language.Langue(30)
        Button1.Text = language.Langue(50)
    End Sub
    Private Sub Configuration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Once the lists have been filled, any later Load returns here at once and keeps them as
        ' they are.
        If settings.configSettingsOpened = True Then
            Exit Sub
        End If
        loading = True
        If settings.CaptureAudio = "1" Then loading = True
        setLanguage()
        'configure l'audio
        ComboAudio.Items.Clear()
        Dim device As AudioDevice
        For Each device In main.AxVideo.AudioDevices
            ComboAudio.Items.Add(device.Name)
        Next device
        ' With no audio device, a placeholder item is shown, the audio controls are disabled and
        ' audio capture is switched off in settings. Selecting index 0 still raises
        ' ComboAudio_SelectedIndexChanged, which is not guarded, so it stores the placeholder as
        ' settings.mDevice and refreshes pins for index 0.
        If ComboAudio.Items.Count = 0 Then
            ComboAudio.Items.Add(language.Langue(51))
            CheckBox1.Checked = False
            CheckBox1.Enabled = False
            ComboAudio.SelectedIndex = 0
            ComboAudio.Enabled = False
            TrackVolume.Enabled = False
            settings.CaptureAudio = "0"
        Else
            If settings.mDevice <> "" Then
                ' Setting Text selects the matching item, and that selection raises
                ' ComboAudio_SelectedIndexChanged, which fills ComboPin for this device.
                ComboAudio.Text = settings.mDevice
                ' A saved device that is no longer listed falls back to the first one.
                If ComboAudio.SelectedIndex < 0 Then ComboAudio.SelectedIndex = 0
            Else
                ComboAudio.SelectedIndex = 0
            End If
            If settings.CaptureAudio = "1" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
        End If

        ' load codec
        Dim i As Integer
        Dim trouve As Boolean
        ComboVideoCodec.Items.Clear()
        ' Item 0 is the language entry that clickformat falls back to when the saved codec is not
        ' listed, so compressor i sits at list position i + 1.
        ComboVideoCodec.Items.Add(language.Langue(52))
        trouve = False
        For i = 0 To main.AxVideo.VideoCompressors.Count - 1
            ComboVideoCodec.Items.Add(main.AxVideo.VideoCompressors.FindVideoCompressorName(i))
            If settings.AviVideoCodec = main.AxVideo.VideoCompressors.FindVideoCompressorName(i) Then trouve = True
        Next i

        ' Load AudioCodec
        Dim ii As Integer
        Dim trouve2 As Boolean
        ComboAudioCodec.Items.Clear()
        ComboAudioCodec.Items.Add(language.Langue(52))
        trouve2 = False
        For ii = 0 To main.AxVideo.AudioCompressors.Count - 1
            ComboAudioCodec.Items.Add(main.AxVideo.AudioCompressors.FindAudioCompressorName(ii))
            If settings.AviAudioCodec = main.AxVideo.AudioCompressors.FindAudioCompressorName(ii) Then trouve2 = True
        Next ii

        'Load wmvprofile
        Dim iii As Integer
        ComboAdvancedWMV.Items.Clear()
        ' A fixed list of six names; settings.WMVAdvanceIndex stores a position in this list, so
        ' its order must stay stable.
        ComboAdvancedWMV.Items.Add("Window Media Video/Audio 9 for 320x240")
        ComboAdvancedWMV.Items.Add("Window Media Video/Audio 9 for 640x480")
        ComboAdvancedWMV.Items.Add("Window Media Video/Audio 9 for 800x600")
        ComboAdvancedWMV.Items.Add("Window Media Video/Audio 9 for 1024x768")
        ComboAdvancedWMV.Items.Add("Window Media Video/Audio 9 for 1280x1024")
        ComboAdvancedWMV.Items.Add("Window Media Video/Audio 9 for 1440x900")

        ComboDefaultWMV.Items.Clear()
        For iii = 0 To main.AxVideo.WMVProfiles.Count - 1
            ComboDefaultWMV.Items.Add(main.AxVideo.WMVProfiles.FindWMVProfileName(iii))
        Next iii
        ' Runs while loading is still True, so the guarded handlers raised by setting these
        ' controls do not write back; reloadInfos ends with its own clickformat call.
        reloadInfos()
        loading = False
        clickformat()
        ' Set last, so a failure while filling leaves the flag False and the next Load fills the
        ' lists again.
        settings.configSettingsOpened = True
    End Sub
    ''' <summary>
    ''' Copies the settings into the controls. The balloon check box is only ever checked here,
    ''' never cleared, and with loading False the CheckBox1 handler writes CaptureAudio back to the
    ''' same value.
    ''' </summary>
    Sub reloadInfos()
        If settings.CaptureAudio = "1" Then
            CheckBox1.Checked = True
            ComboAudio.Enabled = True
            ComboPin.Enabled = True
            TrackVolume.Enabled = True
        Else
            CheckBox1.Checked = False
            ComboAudio.Enabled = False
            TrackVolume.Enabled = False
            ComboPin.Enabled = False
        End If
        setLanguage()
        ComboFps.Text = settings.mFPS
        If settings.WmvChoice = "1" Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If
        If settings.mballon = True Then CheckBox2.Checked = True
        ' Setting the format text can raise ComboVideo_SelectedIndexChanged, and clickformat runs
        ' afterwards anyway, so the panel matches even when the index does not change.
        ComboVideo.Text = settings.mFormat
        clickformat()
    End Sub
    ''' <summary>
    ''' Not guarded by loading, so it also stores the device and reloads pins during Load.
    ''' RefreshAudioInputPin takes the list position, which matches the order the devices were added
    ''' in Load.
    ''' </summary>
    Private Sub ComboAudio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAudio.SelectedIndexChanged
        settings.mDevice = ComboAudio.Text
        ComboPin.Items.Clear()
        main.AxVideo.RefreshAudioInputPin(ComboAudio.SelectedIndex)
        ComboPin.Items.Clear()
        For Each audiopin As AudioInputPin In main.AxVideo.AudioInputPins
            ComboPin.Items.Add(audiopin.Name)
        Next audiopin
        If ComboPin.Items.Count > 0 Then
            If settings.mAudioPin <> "" Then
                ComboPin.Text = settings.mAudioPin
            Else
                ComboPin.SelectedIndex = 0
            End If
        Else
            ' With no pins the combo is disabled, but reloadInfos and CheckBox1_CheckedChanged
            ' enable it again whenever audio capture is on.
            ComboPin.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Acts on the format text; for any text other than the four cases nothing changes.
    ''' settings.mFormat is set before the format's controls are filled, and the FLV/SWF handlers
    ''' rely on that to pick which settings they write.
    ''' </summary>
    Private Sub clickformat()
        Select Case ComboVideo.Text
            Case "AVI"
                settings.mFormat = "AVI"
                ParametersAVI.Visible = True
                ParametersWMV.Visible = False
                ParametersFLV.Visible = False
                ' If the saved codec is not an item, the text reads back differently and both the
                ' combo and the setting fall back to item 0. For example, a codec removed from the
                ' system resets AviVideoCodec to the language entry.
                ComboVideoCodec.Text = settings.AviVideoCodec
                If ComboVideoCodec.Text <> settings.AviVideoCodec Then
                    ComboVideoCodec.Text = language.Langue(52)
                    settings.AviVideoCodec = language.Langue(52)
                End If
                ComboAudioCodec.Text = settings.AviAudioCodec
                If ComboAudioCodec.Text <> settings.AviAudioCodec Then
                    ComboAudioCodec.Text = language.Langue(52)
                    settings.AviAudioCodec = language.Langue(52)
                End If
            Case "WMV"
                settings.mFormat = "WMV"
                ParametersAVI.Visible = False
                ParametersWMV.Visible = True
                ParametersFLV.Visible = False

                ComboDefaultWMV.Text = settings.WMVDefault
                ' If the saved profile is not listed, the first profile is used, which needs at
                ' least one WMV profile. Both the control and the setting fall back, as for AVI.
                If ComboDefaultWMV.Text <> settings.WMVDefault Then
                    ComboDefaultWMV.SelectedIndex = 0
                    settings.WMVDefault = ComboDefaultWMV.Text
                End If

                ComboAdvancedWMV.Text = settings.WMVAdvance
                If ComboAdvancedWMV.Text <> settings.WMVAdvance Then
                    ' The fallback advanced profile is the 1024x768 entry, position 3, which is
                    ' also stored as WMVAdvanceIndex.
                    ComboAdvancedWMV.Text = "Window Media Video/Audio 9 for 1024x768"
                    settings.WMVAdvance = ComboAdvancedWMV.Text
                    settings.WMVAdvanceIndex = ComboAdvancedWMV.SelectedIndex
                End If

            Case "SWF"
                settings.mFormat = "SWF"
                ParametersAVI.Visible = False
                ParametersWMV.Visible = False
                ' SWF and FLV share this one panel and its controls; only the settings they are
                ' filled from differ.
                ParametersFLV.Visible = True
                ComboSize.Text = settings.SWFVideoSize
                ' CInt throws on a bitrate string that is not numeric, and NumericUpDown.Value
                ' throws ArgumentOutOfRangeException when the number is outside the control's
                ' Minimum and Maximum.
                NumericBitRate.Value = CInt(settings.SWFVideoBitrate)
                ComboAudioBitRate.Text = settings.SWFAudioBitrate
                ComboFrequency.Text = settings.SWFAudioSampleRate
                ComboChannel.Text = settings.SWFAudioChannel
            Case "FLV"
                settings.mFormat = "FLV"
                ParametersAVI.Visible = False
                ParametersWMV.Visible = False
                ParametersFLV.Visible = True
                ComboSize.Text = settings.FLVVideoSize
                NumericBitRate.Value = CInt(settings.FLVVideoBitrate)
                ComboAudioBitRate.Text = settings.FLVAudioBitrate
                ComboFrequency.Text = settings.FLVAudioSampleRate
                ComboChannel.Text = settings.FLVAudioChannel
        End Select
    End Sub

    Private Sub ComboVideo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboVideo.SelectedIndexChanged
        If loading = True Then Exit Sub
        clickformat()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The bitrate has no change handler, so it is stored only here; any format other than FLV,
        ' AVI and WMV included, writes the SWF bitrate.
        If settings.mFormat = "FLV" Then
            settings.FLVVideoBitrate = NumericBitRate.Value.ToString
        Else
            settings.SWFVideoBitrate = NumericBitRate.Value.ToString
        End If
        ' An unchecked RadioButton1 is stored as choice "2", the advanced profile.
        If RadioButton1.Checked = True Then settings.WmvChoice = "1" Else settings.WmvChoice = "2"
        ' Only this button persists the settings.
        settings.SaveSettings()
        main.checkLoadFormat()
        main.showFormatBar()
        ' Shown modal, the dialog result closes it, which only hides it; shown modeless, it is hidden.
        Me.DialogResult = DialogResult.OK
        Me.Visible = False
    End Sub
    Private Sub ComboFps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFps.SelectedIndexChanged
        settings.mFPS = ComboFps.Text
    End Sub
    Private Sub ComboDefaultWMV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDefaultWMV.SelectedIndexChanged
        If loading = True Then Exit Sub
        settings.WMVDefault = ComboDefaultWMV.Text
    End Sub
    Private Sub ComboAdvancedWMV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAdvancedWMV.SelectedIndexChanged
        If loading = True Then Exit Sub
        settings.WMVAdvance = ComboAdvancedWMV.Text
        settings.WMVAdvanceIndex = ComboAdvancedWMV.SelectedIndex
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            ComboDefaultWMV.Enabled = True
            ComboAdvancedWMV.Enabled = False
        Else
            ComboDefaultWMV.Enabled = False
            ComboAdvancedWMV.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' SaveSettings is not called, but values already written by the change handlers stay in the
    ''' settings object in memory.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        main.checkLoadFormat()
        main.showFormatBar()
        Me.DialogResult = DialogResult.Cancel
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Keeps the three audio controls enabled only while capture is on, and stores the choice as
    ''' "1" or "0".
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If loading = True Then Exit Sub
        If CheckBox1.Checked = True Then
            settings.CaptureAudio = "1"
            ComboAudio.Enabled = True
            ComboPin.Enabled = True
            TrackVolume.Enabled = True
        Else
            settings.CaptureAudio = "0"
            ComboAudio.Enabled = False
            ComboPin.Enabled = False
            TrackVolume.Enabled = False
        End If
    End Sub

    Private Sub ComboPin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPin.SelectedIndexChanged
        settings.mAudioPin = ComboPin.Text
    End Sub
    ''' <summary>
    ''' Scroll and ValueChanged store the same value, so a change made by keyboard or code is also
    ''' recorded.
    ''' </summary>
    Private Sub TrackVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackVolume.Scroll
        settings.mAudioVolume = TrackVolume.Value.ToString
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        settings.mballon = CheckBox2.Checked
    End Sub

    Private Sub TrackVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackVolume.ValueChanged
        settings.mAudioVolume = TrackVolume.Value.ToString
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' The combo states for either choice are set in the two branches of
        ' RadioButton1_CheckedChanged.
        If loading = True Then Exit Sub

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' SelectedItem is Nothing when no codec is selected, and ToString then throws. Item 0 is
        ' looked up by name like any compressor.
        Dim codecName As String = ComboVideoCodec.SelectedItem.ToString
        Dim cIndex As Integer = main.AxVideo.VideoCompressors.FindVideoCompressor(codecName)
        Dim result As Boolean = main.AxVideo.VideoCompressors.ShowPropertyPage(cIndex)
        ' A False result from the property page call is reported with language message 53.
        If Not result Then
            MsgBox(language.Langue(53), MsgBoxStyle.Information, "Free Screen To Video")
        End If
    End Sub

    ''' <summary>
    ''' The AVI codec handlers are guarded, so clickformat's fallback during Load is the only code
    ''' that writes these settings while loading.
    ''' </summary>
    Private Sub ComboVideoCodec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboVideoCodec.SelectedIndexChanged
        If loading = True Then Exit Sub
        settings.AviVideoCodec = ComboVideoCodec.Text
    End Sub
    Private Sub ComboAudioCodec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAudioCodec.SelectedIndexChanged
        If loading = True Then Exit Sub
        settings.AviAudioCodec = ComboAudioCodec.Text
    End Sub

    ''' <summary>
    ''' This handler and the three below it are not guarded. They depend on settings.mFormat already
    ''' naming the current format, which clickformat sets before it fills these controls.
    ''' </summary>
    Private Sub ComboFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFrequency.SelectedIndexChanged
        If settings.mFormat = "FLV" Then
            settings.FLVAudioSampleRate = ComboFrequency.Text
        Else
            settings.SWFAudioSampleRate = ComboFrequency.Text
        End If
    End Sub

    Private Sub ComboChannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboChannel.SelectedIndexChanged
        If settings.mFormat = "FLV" Then
            settings.FLVAudioChannel = ComboChannel.Text
        Else
            settings.SWFAudioChannel = ComboChannel.Text
        End If
    End Sub

    Private Sub ComboAudioBitRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAudioBitRate.SelectedIndexChanged
        If settings.mFormat = "FLV" Then
            settings.FLVAudioBitrate = ComboAudioBitRate.Text
        Else
            settings.SWFAudioBitrate = ComboAudioBitRate.Text
        End If
    End Sub

    Private Sub ComboSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSize.SelectedIndexChanged
        If settings.mFormat = "FLV" Then
            settings.FLVVideoSize = ComboSize.Text
        Else
            settings.SWFVideoSize = ComboSize.Text
        End If
    End Sub
End Class
