''' <summary>The jobs of the main window beside recording itself.</summary>
Public Class JobTests
    ''' <summary>
    ''' Selected Area: the screen shot overlay with the magnifier while dragging, then the frame
    ''' round the dragged rectangle and the recording of that area.
    ''' </summary>
    <Fact>
    Public Sub SelectedAreaRecordsTheDraggedRectangle()
        Run(Sub()
                Dim form As main = Started()
                ' settings is shared by every test; sound is turned off so no microphone is
                ' needed.
                settings.CaptureAudio = "0"
                settings.AviVideoCodec = "No Compression"
                form.ToolStripMenuItem3.PerformClick()
                form.SelectedAreaCaptureToolStripMenuItem.PerformClick()
                ' SaveAs is taken by the user timer in Program the next time the save dialog is
                ' visible, then reset to Nothing.
                SaveAs = Path.Combine(NewFolder(), "area.avi")
                Dim overlay As frmCaptureRectangle = Global.FreeScreenVideo.My.MyProject.Forms.frmCaptureRectangle
                form.ToolStripButton1.PerformClick()
                Try
                    ' Pump returns True as soon as the condition holds and False after the time
                    ' runs out, so each assert names the step that did not happen.
                    Assert.True(Pump(3, Function() overlay.Visible), "no screen shot overlay")
                    ' xdotool moves the real pointer; pressing at (100, 100) starts the drag on
                    ' the screen shot overlay.
                    Xdotool("mousemove 100 100 mousedown 1")
                    Assert.True(Pump(2, Function() Global.FreeScreenVideo.My.MyProject.Forms.Zoom.Visible), "no magnifier")
                    ' The intermediate moves and pauses let motion events reach the overlay before
                    ' the button is released at (300, 250).
                    Xdotool("mousemove 200 180 sleep 0.2 mousemove 300 250 sleep 0.2 mouseup 1")
                    ' The closed message boxes are added to the failure text, so a refusal by the
                    ' program shows in the test output.
                    Assert.True(Pump(5, Function() form.TmrElapsed.Enabled), "no recording: " & String.Join(" | ", Messages))
                    ' The drag covers 200 x 150 from (100, 100), and the frame is 4 pixels larger
                    ' on every side: 100 - 4 = 96 and 200 + 8 = 208.
                    Assert.Equal(New Rectangle(96, 96, 208, 158), Global.FreeScreenVideo.My.MyProject.Forms.ShowRegion.Bounds)
                    Pump(1.5)
                Finally
                    ' Stop is in Finally so a failed assert does not leave a recording running
                    ' into the next test.
                    form.StopToolStripMenuItem.PerformClick()
                End Try
                Dim info As String = Probe(LastVideo(form))
                ' The video has the dragged size, 200 x 150, not the size of the frame around it.
                Assert.Contains("width=200", info)
                Assert.Contains("height=150", info)
            End Sub)
    End Sub

    ''' <summary>
    ''' The format menu sets the format bar and the summary; a click on the summary opens
    ''' Configuration, whose OK saves the settings file and whose Cancel leaves it as it was.
    ''' Saved WMV profiles that are no longer listed give way to the ones the dialog shows.
    ''' </summary>
    <Fact>
    Public Sub FormatSummaryOpensConfigurationWhichSavesOnOkOnly()
        Run(Sub()
                Dim form As main = Started()
                form.ToolStripMenuItemWMV.PerformClick()
                Assert.Equal("WMV", form.ToolStripSplitButton1.Text)
                Assert.StartsWith("WMV: ", form.ToolStripStatusLabel1.Text)
                ' Profile names that no list holds, so the dialog has to replace them with
                ' profiles it shows.
                settings.WMVDefault = "Gone profile"
                settings.WMVAdvance = "Gone advanced profile"
                settings.WMVAdvanceIndex = 9
                Dim lists As New List(Of Integer)
                Dim shownProfiles As String() = Nothing
                ' The answer records the item counts of the audio, pin, default WMV and codec
                ' lists in that order, then chooses FLV at 25 fps and presses Button2, the button
                ' that saves.
                WhenShown(Of Configuration)(Sub(c)
                                                lists.AddRange({c.ComboAudio.Items.Count, c.ComboPin.Items.Count, c.ComboDefaultWMV.Items.Count, c.ComboVideoCodec.Items.Count})
                                                shownProfiles = {c.ComboDefaultWMV.Text, c.ComboAdvancedWMV.Text}
                                                c.ComboVideo.Text = "FLV"
                                                c.ComboFps.Text = "25"
                                                c.Button2.PerformClick()
                                            End Sub)
                ' A click on the format summary in the status bar opens Configuration.
                form.ToolStripStatusLabel1.PerformClick()
                ' The main window is disabled while Configuration is open; waiting until it is
                ' enabled again shows the dialog has closed.
                Assert.True(Pump(1, Function() form.Enabled), "the main window stays disabled")
                Assert.Equal(2, lists(0))
                Assert.Equal(2, lists(1))
                Assert.True(lists(2) > 0 AndAlso lists(3) > 1)
                Assert.Equal("25", ini.LireINI("Settings", "FPS"))
                ' The default profile is saved as the dialog showed it, and the stale advanced
                ' profile is replaced by the 1024x768 one at index 3.
                Assert.Equal({shownProfiles(0), "Window Media Video/Audio 9 for 1024x768", "3"}, {ini.LireINI("Settings", "WMVDefault"), ini.LireINI("Settings", "WMVAdvance"), ini.LireINI("Settings", "WMVAdvanceIndex")})
                Assert.Equal("Window Media Video/Audio 9 for 1024x768", shownProfiles(1))
                Assert.Equal("FLV", form.ToolStripSplitButton1.Text)
                Assert.Contains("25 Fps", form.ToolStripStatusLabel1.Text)
                ' Button1 closes without saving, so the frame rate of 10 chosen here must not
                ' reach the file.
                WhenShown(Of Configuration)(Sub(c)
                                                c.ComboFps.Text = "10"
                                                c.Button1.PerformClick()
                                            End Sub)
                ' ToolStripButton3 opens the same Configuration dialog.
                form.ToolStripButton3.PerformClick()
                Assert.Equal("25", ini.LireINI("Settings", "FPS"))
                ' The frame rate setting is set back to "15" because later tests share settings.
                settings.mFPS = "15"
            End Sub)
    End Sub

    ''' <summary>
    ''' Sound on with no microphone set: the user is told, and the video is recorded without sound.
    ''' </summary>
    <Fact>
    Public Sub SoundWithoutMicrophoneIsTurnedOff()
        Run(Sub()
                Dim form As main = Started()
                ' An empty device and pin stand for a missing microphone.
                settings.mDevice = ""
                settings.mAudioPin = ""
                ' Turning sound on must work on its own; the setting only goes back to "0" once
                ' recording starts.
                form.WithSoundToolStripMenuItem.PerformClick()
                Assert.Equal("1", settings.CaptureAudio)
                ' Clearing the list leaves only the messages from this recording.
                Messages.Clear()
                StartFlvRecording(form, "silent.flv")
                Pump(1.5)
                form.StopToolStripMenuItem.PerformClick()
                ' The message is matched in English, which relies on the language test switching
                ' back to English.
                Assert.Contains("Impossible to find your mic. Please verify in the settings.", Messages)
                Assert.Equal("0", settings.CaptureAudio)
                Assert.DoesNotContain("codec_type=audio", Probe(LastVideo(form)))
            End Sub)
    End Sub

    ''' <summary>
    ''' Click effects chosen in MouseDrawConfig: a click during a recording shows the overlay
    ''' beside the pointer, at the chosen opacity.
    ''' </summary>
    <Fact>
    Public Sub ClickDuringRecordingShowsTheOverlay()
        Run(Sub()
                Dim form As main = Started()
                settings.CaptureAudio = "0"
                ' The answer chooses RadioButton2, ticks the first click kind, sets the opacity to
                ' 50 and saves with Button2.
                WhenShown(Of MouseDrawConfig)(Sub(d)
                                                  d.RadioButton2.Checked = True
                                                  d.CheckedListBox1.SetItemChecked(0, True)
                                                  d.NumericUpDown1.Value = 50
                                                  d.Button2.PerformClick()
                                              End Sub)
                ' PerformButtonClick presses the button part of the drop-down, which opens
                ' MouseDrawConfig.
                form.ToolStripDropDownButton1.PerformButtonClick()
                Assert.True(settings.bDrawLeftClick)
                Assert.Equal("1", settings.MouseMode)
                StartFlvRecording(form, "clicks.flv")
                Dim overlay As MouseVision = Global.FreeScreenVideo.My.MyProject.Forms.MouseVision
                Try
                    Xdotool("mousemove 500 400 mousedown 1")
                    ' With the pointer pressed at (500, 400) the overlay is expected 12 pixels to
                    ' the right and 10 below, at (512, 410).
                    Assert.True(Pump(2, Function() overlay.Visible AndAlso overlay.Left = 512 AndAlso overlay.Top = 410), "no overlay by the pointer")
                    Xdotool("mouseup 1")
                    ' The chosen opacity of 50 percent becomes a form Opacity of 0.5.
                    Assert.Equal(0.5, overlay.Opacity)
                Finally
                    form.StopToolStripMenuItem.PerformClick()
                    ' Resets the shared click settings so later recordings show no overlay.
                    settings.bDrawLeftClick = False
                    settings.mOpacity = "80"
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' The list of videos is kept across runs; an entry's video and its folder are opened with
    ''' the desktop's opener, an entry can be removed, a deleted file leaves the list, and the
    ''' list can be cleared.
    ''' </summary>
    <Fact>
    Public Sub ListOfVideosIsKeptAndEdited()
        Run(Sub()
                Dim form As main = Started()
                Dim folder As String = NewFolder()
                ' Starts from an empty list so the two entries below are the only ones saved.
                form.ListView1.Items.Clear()
                For Each name As String In {"a.flv", "b.flv"}
                    File.WriteAllText(Path.Combine(folder, name), "")
                    Dim item As New ListViewItem(Path.Combine(folder, name))
                    item.SubItems.AddRange({"FLV", "00:00:02", "320 x 240", "01/02/2026"})
                    form.ListView1.Items.Add(item)
                Next
                ' The window is closed and a new one is created, so the entries must come back
                ' from what the program stored on closing, in the same order.
                CloseMain()
                form = Started()
                Assert.Equal({"a.flv", "b.flv"}, form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) Path.GetFileName(i.Text)).ToArray())
                Assert.Equal("00:00:02", form.ListView1.Items(0).SubItems(2).Text)
                form.ListView1.Items(0).Selected = True
                Dim video As String = Path.Combine(folder, "a.flv")
                form.LaunchVideoToolStripMenuItem.PerformClick()
                ' The fake xdg-open appends a line for each target, so the last line has to be the
                ' selected video's path.
                Assert.True(Pump(3, Function() File.Exists(Opened) AndAlso File.ReadAllLines(Opened).Last() = video), "the video was not opened")
                form.OPenDirectoryToolStripMenuItem.PerformClick()
                ' The folder is handed to the opener with a trailing "/".
                Assert.True(Pump(3, Function() File.ReadAllLines(Opened).Last() = folder & "/"), "the folder was not opened")
                ' Removing an entry leaves its file on disk, and b.flv becomes the only entry, at
                ' index 0.
                form.RemoveThisFileFromListToolStripMenuItem.PerformClick()
                Assert.Equal(1, form.ListView1.Items.Count)
                Assert.True(File.Exists(Path.Combine(folder, "a.flv")))
                form.ListView1.Items(0).Selected = True
                form.DeleteFileToolStripMenuItem.PerformClick()
                Assert.False(File.Exists(Path.Combine(folder, "b.flv")))
                ' The entry may leave the list only after the deletion is noticed, so the test
                ' waits up to three seconds.
                Assert.True(Pump(3, Function() form.ListView1.Items.Count = 0), "the deleted file stays in the list")
                form.ListView1.Items.Add(Path.Combine(folder, "a.flv"))
                form.ClearListToolStripMenuItem.PerformClick()
                Assert.Equal(0, form.ListView1.Items.Count)
            End Sub)
    End Sub

    ''' <summary>About, from the toolbar, shows the program's name and version.</summary>
    <Fact>
    Public Sub AboutShowsTheVersion()
        Run(Sub()
                Dim form As main = Started()
                Dim text As String = Nothing
                WhenShown(Of About)(Sub(a)
                                        text = a.Label1.Text & " " & a.Label2.Text
                                        a.OK_Button.PerformClick()
                                    End Sub)
                ' ToolStripButton9 opens About; the answer reads both labels and closes it with
                ' OK.
                form.ToolStripButton9.PerformClick()
                Assert.Equal("Free Screen To Video Version 2.0.0.0", text)
            End Sub)
    End Sub
End Class
