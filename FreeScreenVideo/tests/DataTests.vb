Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>The languages, the update check and the web page for an FLV video.</summary>
Public Class DataTests
    ''' <summary>
    ''' Choosing French in the language menu changes the window's texts and is kept in Config.ini;
    ''' "help us translate" tells where the language files are.
    ''' </summary>
    <Fact>
    Public Sub LanguageMenuChangesTheTextsAndIsRemembered()
        ' Run hands the body to the one UI thread that Program keeps and rethrows any failure
        ' here, so the forms' default instances are only touched from that thread.
        Run(Sub()
                Dim form As main = Started()
                ' First throws if the language menu has no item whose text is exactly "French", so
                ' the test fails before anything is changed.
                Dim french As ToolStripItem = form.ToolStripSplitButton2.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "French")
                Try
                    french.PerformClick()
                    ' The tenth line of French.lng (zero-based index 9) is expected to be the
                    ' Start button's text, so the check follows the file rather than a copied
                    ' translation.
                    Assert.Equal(File.ReadAllLines(Path.Combine(Application.StartupPath, "lang", "French.lng"))(9), form.ToolStripButton1.Text)
                    Assert.NotEqual("Start", form.ToolStripButton1.Text)
                    Assert.Equal("French", form.ToolStripSplitButton2.Text)
                    Assert.Equal("French.lng", ini.LireINI("SETTINGS", "VALUE"))
                Finally
                    ' Switching back in Finally restores English even when an assert fails; later
                    ' tests reuse the same main window and Config.ini and compare English texts.
                    form.ToolStripSplitButton2.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "English").PerformClick()
                End Try
                Assert.Equal("Start", form.ToolStripButton1.Text)
                Dim request As String = Nothing
                ' The answer is registered before the click; Program's user timer runs it on a
                ' tick once a translate form is visible, copying its text and closing it with
                ' Button1.
                WhenShown(Of translate)(Sub(t)
                                            request = t.RichTextBox1.Text
                                            t.Button1.PerformClick()
                                        End Sub)
                form.HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem.PerformClick()
                ' request stays Nothing unless the translate form was shown and answered before
                ' the click returned, and Assert.Contains then fails.
                Assert.Contains("lang folder", request)
            End Sub)
    End Sub

    ''' <summary>Serves one answer to each request on 127.0.0.1, as the vendor's site would.</summary>
    Private Shared Function Serve(ByVal body As String, ByVal requests As List(Of String)) As TcpListener
        ' Port 0 lets the system pick a free port; callers read it back from LocalEndpoint.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' Connections are served one at a time until listener.Stop makes AcceptTcpClient throw a
        ' SocketException, which ends the loop without a failure.
        Dim serving As New Threading.Thread(Sub()
                                                 Try
                                                     While True
                                                         Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                                                             Dim reader As New StreamReader(stream)
                                                             ' Only the request line is kept; when the request
                                                             ' comes through a proxy, it carries the full
                                                             ' address, which the update test checks.
                                                             Dim line As String = reader.ReadLine()
                                                             ' The lock is needed because the test thread reads
                                                             ' the same list.
                                                             SyncLock requests
                                                                 requests.Add(line)
                                                             End SyncLock
                                                             ' Skips the headers up to the blank line; in VB a
                                                             ' Nothing string equals "", so the loop also stops
                                                             ' if the client closes early.
                                                             While reader.ReadLine() <> ""
                                                             End While
                                                             ' Content-Length is the byte count of the UTF-8
                                                             ' body, which can differ from its character count.
                                                             Dim content As Byte() = Text.Encoding.UTF8.GetBytes(body)
                                                             Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                             stream.Write(head, 0, head.Length)
                                                             stream.Write(content, 0, content.Length)
                                                         End Using
                                                     End While
                                                 Catch ex As SocketException
                                                 End Try
                                             End Sub)
        ' A background thread left blocked in AcceptTcpClient does not keep the test process
        ' alive.
        serving.IsBackground = True
        serving.Start()
        Return listener
    End Function

    ''' <summary>
    ''' The update check asks the vendor's address (here through the proxy setting): another
    ''' published version opens the new-version dialog with the notes, the same version does not.
    ''' </summary>
    <Fact>
    Public Sub UpdateCheckShowsTheNotesOfAnotherVersion()
        Run(Sub()
                Dim form As main = Started()
                Dim requests As New List(Of String)
                Dim shown As New Dictionary(Of Integer, String)
                ' myUpdate is private, so it is found and invoked by reflection on the UI thread.
                Dim check As MethodInfo = GetType(main).GetMethod("myUpdate", BindingFlags.Instance Or BindingFlags.NonPublic)
                Dim dialog As NewVersion = Global.FreeScreenVideo.My.MyProject.Forms.NewVersion
                AddHandler dialog.VisibleChanged, Sub()
                                                      ' The key is the number of requests seen when the
                                                      ' dialog appears: a dialog in the first round is
                                                      ' stored under 1, one in the second round under 2.
                                                      If dialog.Visible Then shown(requests.Count) = dialog.TextBox1.Text
                                                  End Sub
                ' This timer presses Cancel on the dialog, so a modal NewVersion returns and the
                ' loop can go on to the next round.
                Dim answer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler answer.Tick, Sub()
                                            If dialog.Visible Then dialog.Cancel_Button.PerformClick()
                                        End Sub
                answer.Start()
                Dim saved As IWebProxy = WebRequest.DefaultWebProxy
                ' The program's own version, as Application.ProductVersion gives it to the program.
                Dim version As String = GetType(main).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion
                ' First a version that differs from the program's, then the program's own, which
                ' must not open the dialog.
                For Each published As String In {"9.9.9.9", version}
                    Dim listener As TcpListener = Serve(published & vbLf & "Faster recording" & vbLf & "New languages", requests)
                    ' The default proxy points at the local listener, so the update request
                    ' reaches Serve instead of the network.
                    WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
                    Try
                        check.Invoke(form, Nothing)
                        ' Gives the program a second to finish the check and the timer a chance to
                        ' close the dialog.
                        Pump(1)
                    Finally
                        WebRequest.DefaultWebProxy = saved
                        ' Stopping the listener ends its serving thread before the next round
                        ' starts another one.
                        listener.Stop()
                    End Try
                Next
                answer.Stop()
                Assert.Equal(2, requests.Count)
                Assert.StartsWith("GET http://www.vendor.example/update/UpdateFreeScreen.txt", requests(0))
                Assert.Equal({1}, shown.Keys.ToArray())
                ' Normalises line breaks: "A\nB\n" becomes "A\r\nB\r\n", and "A\r\nB\r\n" first
                ' becomes "A\r\r\nB\r\r\n", then is reduced back; the expected text ends with a
                ' break.
                Assert.Equal("Faster recording" & vbCrLf & "New languages" & vbCrLf, shown(1).Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
            End Sub)
    End Sub

    ''' <summary>
    ''' "Create web page" on an FLV entry writes the page beside the video, named after it and
    ''' holding its name, with the player and its skin.
    ''' </summary>
    <Fact>
    Public Sub WebPageIsWrittenBesideTheFlvVideo()
        Run(Sub()
                Dim form As main = Started()
                Dim folder As String = NewFolder()
                Dim video As String = Path.Combine(folder, "lesson.flv")
                ' An empty file is enough here, because only the page and the files written beside
                ' it are checked.
                File.WriteAllText(video, "")
                ' The entry's text is the full path and its first subitem the format; the menu
                ' command works on the selected entry.
                Dim item As New ListViewItem(video)
                item.SubItems.Add("FLV")
                form.ListView1.Items.Add(item)
                item.Selected = True
                form.CreateWebPageFromThisVideoToolStripMenuItem.PerformClick()
                ' The page name is the video's file name plus ".html": "lesson.flv" gives
                ' "lesson.flv.html".
                Dim page As String = Path.Combine(folder, "lesson.flv.html")
                Assert.True(File.Exists(page))
                Assert.Contains("<title>lesson.flv</title>", File.ReadAllText(page))
                Assert.True(File.Exists(Path.Combine(folder, "FLVPlayer.swf")))
                Assert.True(File.Exists(Path.Combine(folder, "Skin.swf")))
                ' The entry is removed so this video does not stay in the list that
                ' ListOfVideosIsKeptAndEdited shows persists across runs.
                item.Remove()
            End Sub)
    End Sub
End Class
