''' <summary>
''' The jobs that run through the Windows DLLs' stand-in: settings in Config.ini, the F9 and F10
''' keys, and the window selector.
''' </summary>
Public Class WindowsTests
    ''' <summary>
    ''' What SaveSettings writes, LoadSettings reads back after the module's values changed; a key
    ''' missing from the file keeps its default.
    ''' </summary>
    <Fact>
    Public Sub SavedSettingsAreReadBack()
        Run(Sub()
                Started()
                ' Resetting first gives a known baseline, so only the values set below differ from
                ' the defaults when they are saved.
                settings.SetDefault()
                settings.mFPS = "25"
                settings.FLVVideoSize = "640 x 480"
                settings.FLVAudioChannel = "Mono"
                settings.bDrawRightClick = True
                settings.mballon = False
                settings.WMVAdvanceIndex = 3
                settings.mInitDir = "/tmp/videos/"
                settings.SaveSettings()
                ' The key is removed from the file after saving, so LoadSettings has nothing to
                ' read for it and must fall back to its default.
                ini.SupprimeINI("Settings", "SWFVideoBitrate")
                ' Every saved value is overwritten with a different one, so the assertions below
                ' pass only if LoadSettings really reads Config.ini.
                settings.mFPS = "5"
                settings.FLVVideoSize = "128 x 96"
                settings.FLVAudioChannel = "Stéréo"
                settings.bDrawRightClick = False
                settings.mballon = True
                settings.WMVAdvanceIndex = 0
                settings.mInitDir = ""
                settings.SWFVideoBitrate = "99"
                settings.LoadSettings()
                Assert.Equal("25", settings.mFPS)
                Assert.Equal("640 x 480", settings.FLVVideoSize)
                Assert.Equal("Mono", settings.FLVAudioChannel)
                Assert.True(settings.bDrawRightClick)
                Assert.False(settings.mballon)
                Assert.Equal(3, settings.WMVAdvanceIndex)
                Assert.Equal("/tmp/videos/", settings.mInitDir)
                ' The "99" set in memory does not survive LoadSettings: with the key gone from the
                ' file, the default comes back.
                Assert.Equal("712", settings.SWFVideoBitrate)
                Assert.Contains("FPS=25", File.ReadAllText(ini.pathToSave & "Config.ini"))
                ' Defaults are written back so the settings saved by this test do not carry over
                ' into later starts.
                settings.SetDefault()
                settings.SaveSettings()
            End Sub)
    End Sub

    ''' <summary>F9 pauses a recording and F10, held down wherever the focus is, stops it.</summary>
    <Fact>
    Public Sub F9PausesAndF10StopsARecording()
        Run(Sub()
                Dim form As main = Started()
                settings.CaptureAudio = "0"
                StartFlvRecording(form, "keys.flv")
                Assert.True(form.TmrElapsed.Enabled)
                Xdotool("key F9")
                Assert.True(Pump(2, Function() form.PauseToolStripMenuItem.Text = language.Langue(65)), "F9 did not pause")
                ' F10 is held down rather than tapped, and the Finally block always releases it,
                ' so a failed assertion cannot leave the key pressed for later tests.
                Xdotool("keydown F10")
                Try
                    Assert.True(Pump(3, Function() Not form.TmrElapsed.Enabled), "F10 did not stop")
                Finally
                    Xdotool("keyup F10")
                End Try
                ' Stopping has to leave a finished file behind, not just disable the timer.
                Assert.True(File.Exists(LastVideo(form)))
            End Sub)
    End Sub

    ''' <summary>
    ''' Window Selection: the frame follows the window under the pointer, and a click records that
    ''' window at its own size.
    ''' </summary>
    <Fact>
    Public Sub SelectorRecordsTheWindowUnderThePointer()
        Run(Sub()
                Dim form As main = Started()
                settings.CaptureAudio = "0"
                ' The form has no border, so its Bounds are exactly (200, 150, 400, 300) and its
                ' centre is at 200 + 200 = 400, 150 + 150 = 300.
                Dim target As New Form With {.Text = "target", .StartPosition = FormStartPosition.Manual, .FormBorderStyle = FormBorderStyle.None, .Location = New Point(200, 150), .ClientSize = New Size(400, 300), .BackColor = Color.Green}
                target.Show()
                Pump(1)
                ' This puts the pointer on the target's centre, so the selector should pick that
                ' window.
                Xdotool("mousemove 400 300")
                settings.AviVideoCodec = "No Compression"
                form.ToolStripMenuItem3.PerformClick()
                form.WindowSelectionCaptureToolStripMenuItem.PerformClick()
                SaveAs = Path.Combine(NewFolder(), "window.avi")
                Try
                    form.ToolStripButton1.PerformClick()
                    ' The frame counts as placed only when its bounds equal the target's bounds
                    ' exactly.
                    Assert.True(Pump(3, Function() Global.FreeScreenVideo.My.MyProject.Forms.Selector.Visible AndAlso Global.FreeScreenVideo.My.MyProject.Forms.Selector.Bounds = target.Bounds), "the frame is not on the window")
                    Pump(2)
                    Xdotool("mousedown 1 sleep 0.3 mouseup 1")
                    ' Messages is added to the failure text so a refused start shows why.
                    Assert.True(Pump(5, Function() form.TmrElapsed.Enabled), "the click did not start recording: " & String.Join(" | ", Messages))
                    Assert.Equal(target.Handle.ToInt32(), form.AxVideo.CaptureHWND)
                    Pump(1.5)
                Finally
                    ' Recording is stopped and the target closed even when an assertion fails, so
                    ' neither outlives the test.
                    form.StopToolStripMenuItem.PerformClick()
                    target.Close()
                End Try
                Dim info As String = Probe(LastVideo(form))
                ' A 400 x 300 video shows the capture used the window's size, not the whole
                ' screen.
                Assert.Contains("width=400", info)
                Assert.Contains("height=300", info)
            End Sub)
    End Sub
End Class
