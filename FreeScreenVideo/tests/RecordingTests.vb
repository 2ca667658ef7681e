Public Class RecordingTests
    ''' <summary>Records the entire screen for a while, with Start on the toolbar and Stop in the tray menu.</summary>
    Private Shared Function RecordEntireScreen(ByVal form As main, ByVal file As String, ByVal seconds As Double) As String
        form.EntireScreenCaptureToolStripMenuItem.PerformClick()
        SaveAs = file
        form.ToolStripButton1.PerformClick()
        Assert.True(form.TmrElapsed.Enabled, "recording did not start: " & String.Join(" | ", Messages))
        Pump(seconds)
        form.StopToolStripMenuItem.PerformClick()
        Assert.False(form.TmrElapsed.Enabled)
        Return LastVideo(form)
    End Function

    ''' <summary>
    ''' Entire screen in each format: a name that exists is numbered, the file is written in the
    ''' format and size that the settings give (WMV in the default profile, 1024x768), and it
    ''' joins the list with its format and size.
    ''' </summary>
    <Theory>
    <InlineData("FLV", "flv", "codec_name=flv1", "width=320")>
    <InlineData("SWF", "swf", "codec_name=flv1", "width=320")>
    <InlineData("WMV", "asf", "codec_name=wmv2", "width=1024")>
    <InlineData("AVI", "avi", "codec_name=rawvideo", "width=1280")>
    Public Sub EntireScreenRecordsInTheChosenFormat(ByVal format As String, ByVal container As String, ByVal codec As String, ByVal width As String)
        Run(Sub()
                Dim form As main = Started()
                settings.SetDefault()
                settings.FLVVideoSize = "320 x 240"
                settings.SWFVideoSize = "320 x 240"
                settings.AviVideoCodec = "No Compression"
                settings.AviAudioCodec = "No Compression"
                settings.CaptureAudio = "0"
                For Each item As ToolStripItem In form.ToolStripSplitButton1.DropDownItems
                    If item.Text = format Then item.PerformClick()
                Next
                Dim folder As String = NewFolder()
                Dim name As String = Path.Combine(folder, "clip." & format.ToLower())
                File.WriteAllText(name, "")
                Dim listed As String = RecordEntireScreen(form, name, 2)
                Assert.Equal(Path.Combine(folder, "clip(0)." & format.ToLower()), listed)
                Dim info As String = Probe(listed)
                Assert.Contains("format_name=" & container, info)
                Assert.Contains(codec, info)
                Assert.Contains(width, info)
                Dim entry As ListViewItem = form.ListView1.Items(form.ListView1.Items.Count - 1)
                Assert.Equal(format, entry.SubItems(1).Text)
                Assert.Matches("^00:00:0[1-3]$", entry.SubItems(2).Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Pause and Resume from the tray menu: the tray icon is shown with an icon, the paused time
    ''' is not in the video, and the elapsed time shows in the status bar and the icon's tooltip.
    ''' </summary>
    <Fact>
    Public Sub PauseAndResumeLeaveThePauseOut()
        Run(Sub()
                Dim form As main = Started()
                settings.CaptureAudio = "0"
                StartFlvRecording(form, "paused.flv")
                Pump(1.5)
                Assert.StartsWith(language.Langue(68) & " 00:00:0", form.ToolStripStatusLabel1.Text)
                Assert.True(form.NotifyTray.Visible)
                Assert.NotNull(form.NotifyTray.Icon)
                Assert.StartsWith(language.Langue(68) & " 00:00:0", form.NotifyTray.Text)
                form.PauseToolStripMenuItem.PerformClick()
                Assert.Equal(language.Langue(65), form.PauseToolStripMenuItem.Text)
                Pump(3)
                form.PauseToolStripMenuItem.PerformClick()
                Pump(1.5)
                form.StopToolStripMenuItem.PerformClick()
                Dim info As String = Probe(LastVideo(form))
                Dim duration As Double = Double.Parse(info.Split({vbLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("duration=")).Substring(9), Globalization.CultureInfo.InvariantCulture)
                Assert.InRange(duration, 2, 4.5)
            End Sub)
    End Sub

    ''' <summary>
    ''' A start that cannot record gives False: the save dialog cancelled (no name), and an input
    ''' pin that the device lacks, which the recorder refuses and the user is told of.
    ''' </summary>
    <Fact>
    Public Sub RefusedStartGivesFalse()
        Run(Sub()
                Dim form As main = Started()
                form.ToolStripMenuItem2.PerformClick()
                SaveAs = Nothing
                Assert.False(form.StartCapture(0, 0, 0, 320, 240))
                Dim file As String = Path.Combine(NewFolder(), "refused.flv")
                SaveAs = file
                settings.CaptureAudio = "1"
                settings.mDevice = form.AxVideo.AudioDevices.FindDeviceName(0)
                settings.mAudioPin = "No such pin"
                Messages.Clear()
                Try
                    Assert.False(form.StartCapture(0, 0, 0, 320, 240))
                Finally
                    settings.CaptureAudio = "0"
                End Try
                Assert.False(form.TmrElapsed.Enabled)
                Assert.False(IO.File.Exists(file))
                Pump(1, Function() Messages.Count > 0)
                Assert.Contains(language.Langue(63), Messages)
            End Sub)
    End Sub

    ''' <summary>
    ''' Configuration's Mono or Stereo choice is the channel count of the FLV sound, and a sample
    ''' rate that the container does not hold is recorded at the nearest one it holds.
    ''' </summary>
    <Theory>
    <InlineData("Mono", "16000", "channels=1", "sample_rate=11025")>
    <InlineData("Stéréo", "44100", "channels=2", "sample_rate=44100")>
    Public Sub FlvSoundHasTheChosenChannelsAndRate(ByVal choice As String, ByVal rate As String, ByVal channels As String, ByVal held As String)
        Run(Sub()
                Dim form As main = Started()
                settings.FLVVideoSize = "320 x 240"
                settings.FLVAudioChannel = choice
                settings.FLVAudioSampleRate = rate
                settings.CaptureAudio = "1"
                settings.mDevice = form.AxVideo.AudioDevices.FindDeviceName(0)
                form.AxVideo.RefreshAudioInputPin(0)
                settings.mAudioPin = form.AxVideo.AudioInputPins.FindInputPinName(0)
                form.ToolStripMenuItem2.PerformClick()
                Try
                    Dim info As String = Probe(RecordEntireScreen(form, Path.Combine(NewFolder(), "sound.flv"), 1.5))
                    Assert.Contains("codec_type=audio", info)
                    Assert.Contains(channels, info)
                    Assert.Contains(held, info)
                Finally
                    settings.FLVAudioSampleRate = "44100"
                    settings.CaptureAudio = "0"
                End Try
            End Sub)
    End Sub
End Class
