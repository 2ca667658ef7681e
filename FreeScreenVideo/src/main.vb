' Runs the main window of a screen recorder. It drives the AxVideo capture control, keeps a list
' of recorded files and draws mouse-click overlays while recording. Load sets up the ini path,
' languages, settings and output format, then checks for updates and reloads the list that closing
' saved in listvideos.txt. A recording starts in StartCapture, which copies the chosen format's
' settings into AxVideo, asks for a file name and starts the timers; every way of stopping goes
' through EndRecording, which adds the file to the list. While recording, TmrElapsed shows the
' time without pauses, TmrKeys polls F9 and F10, and the mouse hook with TimerMouseAnim moves the
' MouseVision form.
Imports SCREEN2VIDEOLib

Public Class main

    ''' <summary>
    ''' The returned Short is negative while the key is down; TmrKeys_Tick acts on any nonzero value
    ''' and uses the sign to track whether F9 is still held.
    ''' </summary>
    Public Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal vKey As Integer) As Short
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' Key codes passed to GetAsyncKeyState in TmrKeys_Tick: F9 toggles pause and F10 ends the
    ''' recording, both only while TmrElapsed runs.
    ''' </summary>
    Const vbKeyF9 As Integer = &H78
    Const vbKeyF10 As Integer = &H79

    ''' <summary>
    ''' True between a pause and its resume in PauseResume; TmrElapsed_Tick then freezes the shown
    ''' time at DatePause. ToolStripButton1_Click clears it before each new capture, because
    ''' EndRecording leaves it as it was.
    ''' </summary>
    Private isPaused As Boolean
    ''' <summary>
    ''' Moment the current recording counts from. PauseResume moves it forward by the length of each
    ''' pause, so Now minus DateStart is the recorded time.
    ''' </summary>
    Dim DateStart As DateTime
    ''' <summary>
    ''' Time the last pause began. It is the end time while paused and the start of the span added
    ''' to DateStart on resume.
    ''' </summary>
    Dim DatePause As DateTime
    ''' <summary>
    ''' Whether F9 was down at the previous TmrKeys tick, so a held key toggles pause once and not
    ''' on every tick.
    ''' </summary>
    Dim F9Held As Boolean
    ''' <summary>
    ''' Output kind that StartCapture writes to AxVideo.OutputType and uses to pick which block of
    ''' settings to apply; set from settings.mFormat by checkLoadFormat and by the four format menu
    ''' handlers.
    ''' </summary>
    Private currentFormat As SCREEN2VIDEOLib.MYOUTPUT
    ''' <summary>
    ''' Text of the WMV drop-down item last clicked in windowWMVProfile_Click.
    ''' </summary>
    Private currentWMVDefaultProfile As String
    ''' <summary>
    ''' Full path of the running recording after StartCapture's extension and numbering steps.
    ''' </summary>
    Private mCurrentFilename As String
    ''' <summary>
    ''' Set while TmrCheckFiles_Tick scans the list, so a tick that arrives during a scan returns at
    ''' once.
    ''' </summary>
    Dim chkfiles As Boolean
    ''' <summary>
    ''' Size text for the list row: StartCapture writes the capture size, and AddToList replaces it
    ''' with the configured output size for FLV and SWF.
    ''' </summary>
    Dim msize As String

    'Hook the mouse
    Private mouseHook As UserActivityHook
    ''' <summary>
    ''' Time of the last overlay change made by a mouse event; MouseMoved and TimerMouseAnim_Tick
    ''' hide or change the overlay only once at least a second has passed since it.
    ''' </summary>
    Private mouseAnimeElapsed As DateTime
    ''' <summary>
    ''' False while a drawn mouse button is held, True after a release and when the hook starts;
    ''' TimerMouseAnim_Tick uses it to choose between hiding the overlay and switching it to image
    ''' 9.
    ''' </summary>
    Private released As Boolean = False

    ''' <summary>
    ''' Saves settings, then writes each list row as one line of five fields joined by "|" in the
    ''' order path, format, duration, size, date, which is the order LoadListVideos reads back. Any
    ''' error is swallowed, so closing always goes on.
    ''' </summary>
    Private Sub main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Integer
        Dim file As System.IO.StreamWriter

        'Save settings
        SaveSettings()

        Try
            ' CreateText replaces an earlier file, so the file holds the list exactly as it stands
            ' at close, including an empty list after Clear.
            file = System.IO.File.CreateText(ini.pathToSave & "listvideos.txt")
            For i = 0 To ListView1.Items.Count - 1
                file.WriteLine(ListView1.Items(i).Text & "|" & ListView1.Items(i).SubItems(1).Text & "|" & ListView1.Items(i).SubItems(2).Text & "|" & ListView1.Items(i).SubItems(3).Text & "|" & ListView1.Items(i).SubItems(4).Text)

            Next
            file.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list rows from listvideos.txt, each checked and with image 0. A missing file,
    ''' or a line with fewer than five "|"-separated fields, raises an error that the empty Catch
    ''' swallows; loading stops there and the rows already added stay.
    ''' </summary>
    Private Sub LoadListVideos()
        Try
            Dim file As System.IO.StreamReader
            file = System.IO.File.OpenText(ini.pathToSave & "listvideos.txt")

            Dim line As String
            Dim array() As String

            While file.EndOfStream = False
                line = file.ReadLine()
                array = Split(line, "|")

                Dim item As New ListViewItem
                item.Checked = True
                item.ImageIndex = 0
                ' Field 0 is the full file path; TmrCheckFiles_Tick, the open, delete and folder
                ' handlers all use this text as a path.
                item.SubItems(0).Text = array(0)
                item.ToolTipText = array(0)


                Dim mysubitem As New ListViewItem.ListViewSubItem
                mysubitem.Text = array(1)
                item.SubItems.Add(mysubitem)

                Dim mysubitem1 As New ListViewItem.ListViewSubItem
                mysubitem1.Text = array(2)
                item.SubItems.Add(mysubitem1)

                Dim mysubitem2 As New ListViewItem.ListViewSubItem
                mysubitem2.Text = array(3)
                item.SubItems.Add(mysubitem2)

                Dim mysubitem3 As New ListViewItem.ListViewSubItem
                mysubitem3.Text = array(4)
                item.SubItems.Add(mysubitem3)

                ListView1.Items.Add(item)

            End While
            file.Close()
        Catch ex As Exception
        End Try
    End Sub

#Region "Form Customisation"
    ''' <summary>
    ''' Brings the mode and mouse buttons in line with settings.ModeCapture ("1" entire screen, "2"
    ''' window, "3" area) and settings.MouseMode ("1" capture, "2" do not). Any other value leaves
    ''' that button unchanged. It also sets AxVideo.CaptureCursor, which StartCapture and
    ''' EndRecording read to start or stop the mouse hook, and the mode text it sets from entries 54
    ''' to 56 is what ToolStripButton1_Click compares to pick a mode.
    ''' </summary>
    Private Sub checktoolbartext()
        If settings.ModeCapture = "1" Then
            ToolStripSplitMode.Text = language.Langue(54)
            ToolStripSplitMode.Image = Me.EntireScreenCaptureToolStripMenuItem.Image
        End If
        If settings.ModeCapture = "2" Then
            ToolStripSplitMode.Text = language.Langue(55)
            ToolStripSplitMode.Image = Me.WindowSelectionCaptureToolStripMenuItem.Image
        End If
        If settings.ModeCapture = "3" Then
            ToolStripSplitMode.Text = language.Langue(56)
            ToolStripSplitMode.Image = Me.SelectedAreaCaptureToolStripMenuItem.Image
        End If
        If settings.MouseMode = "1" Then
            ToolStripDropDownButton1.Text = language.Langue(57)
            AxVideo.CaptureCursor = True
            ToolStripDropDownButton1.Image = Me.CaptureMouseToolStripMenuItem.Image
        End If
        If settings.MouseMode = "2" Then
            ToolStripDropDownButton1.Text = language.Langue(58)
            AxVideo.CaptureCursor = False
            ToolStripDropDownButton1.Image = Me.DontCaptureMouseToolStripMenuItem.Image
        End If
    End Sub
    ''' <summary>
    ''' Order matters here: the ini path is set before any ini read, all language files are listed
    ''' before the stored language is loaded because listing loads each file in turn, and settings
    ''' are loaded before checkLoadFormat and checktoolbartext read them. The update check runs
    ''' before the saved recordings list is loaded last.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Initialize init path
        ini.getDefaultIniPath()

        NotifyTray.Visible = False

        'License
        Me.AxVideo.LicenseKey = "YOUR_LICENSE_KEY"

        getAllLanguage()
        appliquelangue()
        appliqueLangueGUI()

        'Load settings 
        LoadSettings()

        'Load Format
        checkLoadFormat()

        'checker mode et pointeur de souris
        checktoolbartext()

        'Have to start website register ?
        Dim Started As String = ini.LireINI("LAUNCH", "VALUE")
        ' Only a start where LAUNCH/VALUE is not "True" opens the web page. The flag is written
        ' before the page is opened, so a failure to open it is not retried on the next start.
        If Started = "True" Then
        Else
            ' Any stored DEALIO/INSTALL value other than "True", including an empty one, is sent
            ' as "False".
            Dim dealio As String = ini.LireINI("DEALIO", "INSTALL")
            If dealio = "True" Then
                dealio = "True"
            Else
                dealio = "False"
            End If

            ini.EcrireINI("LAUNCH", "VALUE", "True")

            Try
                OpenWithDefaultProgram("http://www.vendor.example/SetupSoft.php?soft=FreeScreenVideo&dealio=" & dealio)
            Catch ex As Exception

            End Try
        End If
        

        myUpdate()

        'show format bar
        showFormatBar()

        'Load liste de videos
        LoadListVideos()
    End Sub
    ''' <summary>
    ''' Returns everything up to and including the last backslash or slash, for example "C:\v\a.flv"
    ''' gives "C:\v\" and "/v/a.flv" gives "/v/". A name with neither gives an empty string.
    ''' </summary>
    Private Function getPathFromName(ByVal mFile As String) As String
        Dim i As Integer
        Dim res As String = ""

        ' Scans from the end so the last separator wins; Mid$ counts positions from 1.
        For i = mFile.Length To 1 Step -1
            If Mid$(mFile, i, 1) = "\" Or Mid$(mFile, i, 1) = "/" Then
                res = Mid$(mFile, 1, i)
                Exit For
            End If
        Next i

        Return res
    End Function
    ''' <summary>
    ''' Downloads a text file to update.dat, takes its first line as the latest version and the
    ''' remaining lines as notes, deletes the file, and shows the newVersion dialog with the notes
    ''' when that line differs from Application.ProductVersion in any way, not only when it is
    ''' higher. Any failure, for example with no network, is swallowed and startup goes on.
    ''' </summary>
    Private Sub myUpdate()

        'Check in web server to know what is last version
        Dim filerefresh As String = "http://www.vendor.example/update/UpdateFreeScreen.txt"
        Try
            My.Computer.Network.DownloadFile(filerefresh, ini.pathToSave & "update.dat")

            Dim file As System.IO.StreamReader

            file = System.IO.File.OpenText(ini.pathToSave & "update.dat")
            Dim lines As String = ""
            Dim line As String = ""
            Dim countlines As Integer = 0
            Dim LastVersion As String = ""

            While file.EndOfStream = False
                line = file.ReadLine
                If countlines = 0 Then
                    LastVersion = line
                Else
                    lines = lines & line & vbNewLine
                End If
                countlines += 1
            End While
            file.Close()
            Kill(ini.pathToSave & "update.dat")

            If Not LastVersion = Application.ProductVersion Then
                newVersion.Owner = Me
                newVersion.TextBox1.Text = lines
                newVersion.ShowDialog(Me)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads the language stored under SETTINGS/VALUE, or English when nothing is stored, and sets
    ''' the language button's text and flag to match.
    ''' </summary>
    Private Sub appliquelangue()
        Dim lang As String = ""
        lang = ini.LireINI("SETTINGS", "VALUE")

        If lang = "" Then
            language.LoadLangue("English")
            ToolStripSplitButton2.Text = "English"
        Else
            ' The stored value is the menu text plus ".lng" (see languageMenuItem_Click), so the last
            ' four characters are cut to get the name back.
            language.LoadLangue(Microsoft.VisualBasic.Left(lang, Len(lang) - 4)) 'loadlang without .lng
            Dim curlang As String
            ' The flag code is the two characters before the first "." in entry 4; for example an
            ' entry "flag de.png" has its dot at position 8, giving "de" and the image
            ' lang\flags\de.png. With no dot in entry 4, neither the button image nor its text is
            ' set.
            For i = 1 To Len(language.Langue(4))
                If Mid$(language.Langue(4), i, 1) = "." Then
                    curlang = Mid(language.Langue(4), i - 2, 2)
                    Dim flag As New System.Drawing.Bitmap(IO.File.OpenRead(Application.StartupPath & "\lang\flags\" & curlang & ".png"), True)
                    ToolStripSplitButton2.Image = flag
                    ToolStripSplitButton2.Text = Microsoft.VisualBasic.Left(lang, Len(lang) - 4)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds one item under the language button for each .lng file in the lang folder, with its flag
    ''' and translator. Dir$ with a path starts the listing, and each later Dir$() with no argument
    ''' returns the next entry until it gives an empty string. Every file is loaded through
    ''' language.LoadLangue to read its entries, so the language left loaded afterwards is the last
    ''' file listed, which is why Main_Load calls appliquelangue next.
    ''' </summary>
    Private Sub getAllLanguage()
        Dim langFile As String

        Dim count As Integer = 0
        Dim flag As System.Drawing.Image
        'liste des sous repertoires
        langFile = Dir$(Application.StartupPath & "\lang\", vbHidden Or vbSystem Or vbDirectory Or vbArchive)
        While langFile <> ""
            If langFile <> "." And langFile <> ".." Then
                ' Masking with vbDirectory keeps only the folder bit, so only entries that are not
                ' folders go on.
                If (GetAttr(Application.StartupPath & "\lang\" & langFile) And vbDirectory) <> FileAttribute.Directory Then
                    ' Matched on the last three characters; for "French.lng" the name cut by four
                    ' characters is "French", the text the menu item shows.
                    If Microsoft.VisualBasic.Right(langFile, 3) = "lng" Then
                        language.LoadLangue(Microsoft.VisualBasic.Left(langFile, Len(langFile) - 4))

                        Dim curlang As String
                        For i = 1 To Len(language.Langue(4))
                            If Mid$(language.Langue(4), i, 1) = "." Then
                                curlang = Mid(language.Langue(4), i - 2, 2)
                                ' If entry 4 has no dot, flag keeps the flag of the previous
                                ' language file and that flag is shown for this item.
                                flag = New System.Drawing.Bitmap(IO.File.OpenRead(Application.StartupPath & "\lang\flags\" & curlang & ".png"), True)
                                Exit For
                            End If
                        Next

                        Dim auther As String = ""

                        'Detect translator name
                        Dim mysplitDI() As String
                        ' Splitting entry 5 on "Translator:" gives two parts only when the marker
                        ' occurs once; "Translator: X" then gives "By X". ShortcutKeyDisplayString
                        ' shows that text at the right of the menu item.
                        mysplitDI = Split(language.Langue(5), "Translator:")
                        If mysplitDI.Length = 2 Then
                            auther = "By " & Trim(mysplitDI(1))
                        End If

                        ' The menu text is the file name without ".lng". languageMenuItem_Click loads
                        ' and stores the language by this text.
                        Dim item As New ToolStripMenuItem(Microsoft.VisualBasic.Left(langFile, Len(langFile) - 4), flag, AddressOf languageMenuItem_Click)
                        item.ShortcutKeyDisplayString = auther
                        Me.ToolStripSplitButton2.DropDownItems.Add(item)
                    End If


                End If
            End If


            langFile = Dir$()
        End While
    End Sub

    ''' <summary>
    ''' Switches language at once: loads the file by the item text, stores that text plus ".lng",
    ''' which appliquelangue strips again at the next start, and reapplies all captions and toolbar
    ''' texts, since each of them comes from language.Langue.
    ''' </summary>
    Private Sub languageMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Cast the sender to an object of type MenuItem.
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        language.LoadLangue(item.Text)
        ini.EcrireINI("SETTINGS", "VALUE", item.Text & ".lng")
        ToolStripSplitButton2.Text = item.Text
        ToolStripSplitButton2.Image = item.Image
        appliqueLangueGUI()
        checktoolbartext()
    End Sub


    ''' <summary>
    ''' Maps settings.mFormat ("FLV", "AVI", "WMV" or "SWF") onto currentFormat and the format
    ''' button; any other text leaves both unchanged. The sound button shows the without-sound image
    ''' only for CaptureAudio "0", and the with-sound image for every other value.
    ''' </summary>
    Public Sub checkLoadFormat()
        If settings.mFormat = "FLV" Then
            currentFormat = MYOUTPUT.mFLV
            ToolStripSplitButton1.Text = settings.mFormat
            ToolStripSplitButton1.Image = Me.ToolStripMenuItem2.Image
        End If
        If settings.mFormat = "AVI" Then
            currentFormat = MYOUTPUT.mAVI
            ToolStripSplitButton1.Text = settings.mFormat
            ToolStripSplitButton1.Image = Me.ToolStripMenuItem3.Image
        End If
        If settings.mFormat = "WMV" Then
            currentFormat = MYOUTPUT.mWMV
            ToolStripSplitButton1.Text = settings.mFormat
            ToolStripSplitButton1.Image = Me.ToolStripMenuItemWMV.Image
        End If
        If settings.mFormat = "SWF" Then
            currentFormat = MYOUTPUT.mSWF
            ToolStripSplitButton1.Text = settings.mFormat
            ToolStripSplitButton1.Image = Me.SWFToolStripMenuItem.Image
        End If
        If settings.CaptureAudio = "0" Then
            ToolStripDropDownButton2.Image = Me.WithoutSoundToolStripMenuItem.Image
            ToolStripDropDownButton2.ToolTipText = language.Langue(84)
        Else
            ToolStripDropDownButton2.Image = Me.WithSoundToolStripMenuItem.Image
            ToolStripDropDownButton2.ToolTipText = language.Langue(83)
        End If
    End Sub


    ''' <summary>
    ''' Keeps the clicked item's text and checks only that item, clearing all others under
    ''' ToolStripMenuItemWMV like radio buttons. Every drop-down entry there is cast to
    ''' ToolStripMenuItem, so each must be one.
    ''' </summary>
    Private Sub windowWMVProfile_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Cast the sender to an object of type MenuItem.
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        currentWMVDefaultProfile = item.Text

        For i = 0 To Me.ToolStripMenuItemWMV.DropDownItems.Count - 1
            Dim tmpItem As ToolStripMenuItem = CType(Me.ToolStripMenuItemWMV.DropDownItems(i), ToolStripMenuItem)
            tmpItem.Checked = False
        Next

        item.Checked = True

    End Sub

    ''' <summary>
    ''' Shows the frame around the recorded area: the ShowRegion form is hidden, its Timer2 enabled,
    ''' then shown, and MontreCadre gets the box grown by 4 pixels on each side, for example left
    ''' 100 and right 500 become 96 and 504. The arguments go in the order left, right, bottom, top.
    ''' </summary>
    Public Sub ShowRegionFrm(ByVal left As Long, ByVal right As Long, ByVal top As Long, ByVal bottom As Long)
        ShowRegion.Visible = False
        ShowRegion.Timer2.Enabled = True
        ShowRegion.Show()
        ShowRegion.MontreCadre(left - 4, right + 4, bottom + 4, top - 4)
        ShowRegion.Visible = True
    End Sub

#End Region


    ''' <summary>
    ''' Starts a recording in the mode named by the mode button, matched by its text against entry
    ''' 54 (entire screen) and entry 56 (area); any other text falls to window selection through
    ''' Selector. The entire-screen path calls StartCapture with handle 0 and the full screen size
    ''' and shows the form again when it returns False.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        'Hide form
        Me.Visible = False
        ' Cleared so a pause left over from an earlier recording does not freeze the new clock.
        Me.isPaused = False

        If ToolStripSplitMode.Text = language.Langue(54) Then
            If StartCapture(0, 0, 0, AxVideo.ScreenWidth, AxVideo.ScreenHeight) = False Then Me.Visible = True
        ElseIf ToolStripSplitMode.Text = language.Langue(56) Then
            ' DoEvents lets the hidden form disappear, and the half-second Sleep gives the screen
            ' time to redraw, so the window is not in the screenshot or behind the selector.
            Application.DoEvents()
            Sleep(500)
            Dim oScreenShot As FreeScreenVideo.ScreenShot.ScreenCapture
            oScreenShot = New FreeScreenVideo.ScreenShot.ScreenCapture()
            Dim finalImg As System.Drawing.Image = oScreenShot.CaptureScreen()
            ' Select the area that you want to capture 
            Call frmCaptureRectangle.ShowPicture(finalImg)
        Else
            Application.DoEvents()
            Sleep(500)
            Selector.Timer2.Enabled = True
            Selector.Show()
        End If
    End Sub

    ''' <summary>
    ''' Shows the tray icon, whose double click ends the recording, and, when settings.mballon is
    ''' True, a balloon for one second built from entries 59 to 62, one per line.
    ''' </summary>
    Sub showNotifyinfo()
        NotifyTray.Visible = True
        If settings.mballon = True Then
            NotifyTray.BalloonTipText = language.Langue(59) & vbNewLine & language.Langue(60) & vbNewLine & language.Langue(61) & vbNewLine & language.Langue(62)
            NotifyTray.BalloonTipTitle = "Free Screen To Video"
            NotifyTray.ShowBalloonTip(1000)
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        EndRecording()
    End Sub


    ''' <summary>
    ''' Copies the settings for currentFormat into AxVideo, asks for the file name, sets the area or
    ''' window and the audio, and starts recording. A handle above 0 records that window; otherwise
    ''' left, top, width and height give the screen area. Returns True only after AxVideo.Start
    ''' succeeds; a failed start or any exception shows entry 63 and returns False, and a cancelled
    ''' dialog starts nothing and ends with the default False, so callers can show the form again.
    ''' </summary>
    Public Function StartCapture(ByVal HWND As Long, ByVal left As Long, ByVal top As Long, ByVal width As Long, ByVal height As Long) As Boolean
        Dim FLVResolution() As String
        Dim SWFResolution() As String
        Try
            '###########################################################
            '                    Set FLV parameters
            '###########################################################

            If currentFormat = MYOUTPUT.mFLV Then
                'Set output
                AxVideo.OutputType = currentFormat
                'Set Audio Bitrate
                AxVideo.FLVAudioBitrate = CInt(Val(settings.FLVAudioBitrate) * 1000)
                'Set Video Bitrate
                AxVideo.FLVVideoBitrate = CInt(Val(settings.FLVVideoBitrate) * 1000)
                'Set Audio Sample
                AxVideo.FLVAudioSampleRate = Val(settings.FLVAudioSampleRate)

                'Set Resolution
                FLVResolution = settings.FLVVideoSize.Split(New Char() {" "c})
                ' Sizes are stored as "width x height", for example "320 x 240", so splitting on
                ' spaces gives "320", "x", "240" and parts 0 and 2 are the numbers; a size without
                ' the spaces fails at part 2 and the capture is not started. The bitrates above
                ' are the stored values multiplied by 1000, so "256" becomes 256000.
                AxVideo.FLVOutputWidth = Val(FLVResolution(0))
                AxVideo.FLVOutputHeight = Val(FLVResolution(2))

                'Set Audio Channel
                If settings.FLVAudioChannel = "Mono" Then
                    ' Only "Mono" and "Stéréo" set the channel count; any other text leaves the
                    ' control's earlier value.
                    AxVideo.FLVAudioChannels = 1
                End If
                If settings.FLVAudioChannel = "Stéréo" Then
                    AxVideo.FLVAudioChannels = 2
                End If
                ' Each format sets the dialog filter, so the save dialog below offers only that
                ' extension.
                SaveFileDialog1.Filter = "Flash Video (*.flv)|*.flv"
            End If

            '###########################################################
            '                    Set SWF parameters
            '###########################################################

            If currentFormat = MYOUTPUT.mSWF Then
                'Set output
                AxVideo.OutputType = currentFormat
                'Set audio bitrate
                AxVideo.SWFAudioBitrate = CInt(Val(settings.SWFAudioBitrate) * 1000)
                'Set video bitrate
                AxVideo.SWFVideoBitrate = CInt(Val(settings.SWFVideoBitrate) * 1000)
                'Set sample rate
                AxVideo.SWFAudioSampleRate = Val(settings.SWFAudioSampleRate)

                'Set Resolution
                SWFResolution = settings.SWFVideoSize.Split(New Char() {" "c})
                ' Same "width x height" split and multiplication by 1000 as for FLV.
                AxVideo.SWFOutputWidth = Val(SWFResolution(0))
                AxVideo.SWFOutputHeight = Val(SWFResolution(2))

                'Set Audio Channel
                If settings.SWFAudioChannel = "Mono" Then
                    AxVideo.SWFAudioChannels = 1
                End If
                If settings.SWFAudioChannel = "Stéréo" Then
                    AxVideo.SWFAudioChannels = 2
                End If
                SaveFileDialog1.Filter = "Flash (*.swf)|*.swf"
            End If

            '###########################################################
            '                    Set WMV parameters
            '###########################################################

            If currentFormat = MYOUTPUT.mWMV Then
                'Set output
                AxVideo.OutputType = currentFormat

                'Set profile
                If settings.WmvChoice = "1" Then
                    ' WmvChoice "1" uses a named profile looked up from settings.WMVDefault;
                    ' otherwise WMVAdvanceIndex 0 to 5 picks one of the .prx files under
                    ' ini.defaultLocation, and any other index sets no custom profile.
                    AxVideo.WMVProfile = AxVideo.WMVProfiles.FindWMVProfile(settings.WMVDefault)
                Else
                    Select Case settings.WMVAdvanceIndex
                        Case 0
                            AxVideo.WMVCustomProfile = ini.defaultLocation & "320x240.prx"
                        Case 1
                            AxVideo.WMVCustomProfile = ini.defaultLocation & "640x480.prx"
                        Case 2
                            AxVideo.WMVCustomProfile = ini.defaultLocation & "800x600.prx"
                        Case 3
                            AxVideo.WMVCustomProfile = ini.defaultLocation & "1024x768.prx"
                        Case 4
                            AxVideo.WMVCustomProfile = ini.defaultLocation & "1280x1024.prx"
                        Case 5
                            AxVideo.WMVCustomProfile = ini.defaultLocation & "1440x900.prx"
                    End Select
                End If
                SaveFileDialog1.Filter = "Windows Media Video (*.wmv)|*.wmv"
            End If

            '###########################################################
            '                    Set AVI parameters
            '###########################################################

            If currentFormat = MYOUTPUT.mAVI Then
                'Set output
                AxVideo.OutputType = currentFormat

                'Set Compressor
                AxVideo.VideoCompressor = AxVideo.VideoCompressors.FindVideoCompressor(settings.AviVideoCodec)
                ' Codecs are looked up by their stored names; the name "No Compression" also turns
                ' the matching compressor off.
                AxVideo.AudioCompressor = AxVideo.AudioCompressors.FindAudioCompressor(settings.AviAudioCodec)
                If settings.AviVideoCodec = "No Compression" Then
                    AxVideo.UseVideoCompressor = False
                Else
                    AxVideo.UseVideoCompressor = True
                End If
                If settings.AviAudioCodec = "No Compression" Then
                    AxVideo.UseAudioCompressor = False
                Else
                    AxVideo.UseAudioCompressor = True
                End If
                SaveFileDialog1.Filter = "avi File (*.avi)|*.avi"
            End If

            '###########################################################
            '             If no error configure save dialog
            '###########################################################

            'Try to find a name for save file
            Dim MyDefaultSaveFile As String
            ' The name may be new, and an existing name is handled below by numbering, so neither
            ' check nor prompt is needed.
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.OverwritePrompt = False

            'If init folder not available set initial dir
            If Not settings.mInitDir = "" Then SaveFileDialog1.InitialDirectory = settings.mInitDir
            'show save dialog (cancelled, it gives no name)
            If Not SaveFileDialog1.ShowDialog() = DialogResult.OK Then SaveFileDialog1.FileName = ""
            ' FileName is empty after a cancel, and then everything up to the start is skipped.
            If Not SaveFileDialog1.FileName = "" Then

                'remember folder in settings file
                settings.mInitDir = getPathFromName(SaveFileDialog1.FileName)
                MyDefaultSaveFile = SaveFileDialog1.FileName
                'Check if filrname extension and format are the same
                If Not Microsoft.VisualBasic.Right(MyDefaultSaveFile, 3).ToLower = settings.mFormat.ToLower Then
                    MyDefaultSaveFile = MyDefaultSaveFile.Substring(0, MyDefaultSaveFile.Length - 4) & "." & settings.mFormat.ToLower
                End If

                ' An existing file is not overwritten: "(0)", "(1)" and so on are put before the
                ' extension until a free name is found, so with "clip.flv" and "clip(0).flv" taken
                ' the result is "clip(1).flv".
                If IO.File.Exists(MyDefaultSaveFile) Then
                    Dim count As Integer = 0
                    Dim keepLoop As Boolean = True
                    Dim sfile As String = MyDefaultSaveFile

                    While keepLoop
                        MyDefaultSaveFile = sfile.Substring(0, sfile.Length - 4) & "(" & count.ToString & ")." & settings.mFormat.ToLower
                        count += 1
                        keepLoop = IO.File.Exists(MyDefaultSaveFile)
                    End While

                End If
                ' AxVideo.FileName is also the path AddToList puts in the list after the stop.
                AxVideo.FileName = MyDefaultSaveFile

                mCurrentFilename = MyDefaultSaveFile


                '###########################################################
                '             Setting other parameters
                '###########################################################
                'Set FPS
                AxVideo.FPS = Val(settings.mFPS)
                'Set capture regions or window
                If HWND > 0 Then
                    ' For a window capture the area is set to zero and the list gets the fixed
                    ' text "600 x 480"; for an area of, say, 800 by 600, msize becomes "800x600".
                    AxVideo.CaptureLeft = 0
                    AxVideo.CaptureTop = 0
                    AxVideo.CaptureWidth = 0
                    AxVideo.CaptureHeight = 0
                    msize = "600 x 480"
                Else
                    AxVideo.CaptureLeft = left
                    AxVideo.CaptureTop = top
                    AxVideo.CaptureWidth = width
                    AxVideo.CaptureHeight = height
                    msize = width.ToString & "x" & height.ToString
                End If
                'Set window 
                AxVideo.CaptureHWND = HWND


                'Audio part
                'Only set audio things if it's required by user
                If settings.mDevice = "" And settings.mAudioPin = "" Then
                    ' With neither a device nor an input pin stored, audio is turned off and the
                    ' setting reset to "0"; the warning appears only if sound had been asked for.
                    If settings.CaptureAudio = "1" Then MsgBox("Impossible to find your mic. Please verify in the settings.", MsgBoxStyle.Exclamation, "Free Scren to Video")
                    settings.CaptureAudio = "0"
                    ToolStripDropDownButton2.Image = Me.WithoutSoundToolStripMenuItem.Image
                    AxVideo.CaptureAudio = False
                Else

                    If settings.CaptureAudio = "1" Then
                        AxVideo.CaptureAudio = True
                    Else
                        AxVideo.CaptureAudio = False
                    End If

                    'Set Audio device
                    AxVideo.AudioDevice = AxVideo.AudioDevices.FindDevice(settings.mDevice)

                    'Set Audio input pin 
                    AxVideo.AudioInputPin = AxVideo.AudioInputPins.FindInputPin(settings.mAudioPin)
                    ' The stored volume is an integer text divided by 10, so "7" gives 0.7.
                    Dim iVolume As Integer = CInt(settings.mAudioVolume)
                    Dim dVolume As Double = Math.Round(iVolume, 1) / 10
                    AxVideo.AudioInputPinVolume = dVolume
                End If

                '###########################################################
                '                    Start capture
                '###########################################################
                'Capture mouse if required
                If AxVideo.CaptureCursor = True Then
                    'Start hook mouse
                    If HaveToDrawMouse() Then
                        ' The hook starts before AxVideo.Start and only when CaptureCursor is on
                        ' and at least one click kind is to be drawn; EndRecording checks the same
                        ' two conditions to stop it.
                        StartHookMouse()
                    End If
                End If

                ' On success DateStart is set and both timers run; TmrElapsed being enabled is
                ' what marks a recording as running for EndRecording and TmrKeys_Tick.
                If AxVideo.Start() Then
                    DateStart = System.DateTime.Now()
                    Me.TmrElapsed.Enabled = True
                    Me.TmrKeys.Enabled = True
                    showNotifyinfo()
                    Return True
                Else
                    MsgBox(language.Langue(63), vbOKOnly)
                    Return False
                End If
            End If
        Catch ex As Exception
            'if an error occur
            ShowRegion.Close()
            MsgBox(language.Langue(63) & vbNewLine & ex.Message.ToString, vbOKOnly)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Each mode handler stores the code that checktoolbartext maps back at the next start and sets
    ''' the text that ToolStripButton1_Click compares.
    ''' </summary>
    Private Sub EntireScreenCaptureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntireScreenCaptureToolStripMenuItem.Click
        Me.ToolStripSplitMode.Text = language.Langue(54)
        settings.ModeCapture = "1"
        Me.ToolStripSplitMode.Image = Me.EntireScreenCaptureToolStripMenuItem.Image
    End Sub

    Private Sub WindowSelectionCaptureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowSelectionCaptureToolStripMenuItem.Click
        Me.ToolStripSplitMode.Text = language.Langue(55)
        settings.ModeCapture = "2"
        Me.ToolStripSplitMode.Image = Me.WindowSelectionCaptureToolStripMenuItem.Image
    End Sub


    ''' <summary>
    ''' Shared stop for the stop button, the tray double click, the stop menu and F10. It returns at
    ''' once unless TmrElapsed is on, so a second stop does nothing. AxVideo stops first, then the
    ''' mouse hook and timer, then the form returns and the row is added; AddToList reads
    ''' AxVideo.FileName and the duration the last TmrElapsed tick left in the status label Tag.
    ''' Errors are swallowed, so a failure part way leaves the later steps undone.
    ''' </summary>
    Private Sub EndRecording()
        If Not Me.TmrElapsed.Enabled Then Return
        Try
            AxVideo.Stop()
            If AxVideo.CaptureCursor = True Then
                'Stop hook mouse
                If HaveToDrawMouse() Then
                    StopMouseHook()
                End If
            End If
            Me.TmrElapsed.Enabled = False
            Me.Visible = True
            NotifyTray.Visible = False
            ShowRegion.Close()
            AddToList()
            ' Only the menu text is reset here; isPaused is cleared by the next start.
            PauseToolStripMenuItem.Text = language.Langue(64)
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Appends a checked, selected row for the file just recorded, with the five columns that
    ''' main_FormClosed saves; the duration is the Tag text, such as "00:05:12".
    ''' </summary>
    Private Sub AddToList()
        'Add file to list
        Dim item As New ListViewItem
        item.Checked = True
        item.ImageIndex = 0
        item.SubItems(0).Text = AxVideo.FileName
        item.ToolTipText = AxVideo.FileName


        Dim mysubitem As New ListViewItem.ListViewSubItem
        mysubitem.Text = settings.mFormat 'Format
        item.SubItems.Add(mysubitem)


        Dim mysubitem1 As New ListViewItem.ListViewSubItem
        mysubitem1.Text = CStr(Me.ToolStripStatusLabel1.Tag) 'Duration
        item.SubItems.Add(mysubitem1)


        ' For AVI and WMV msize keeps the capture size that StartCapture wrote.
        If settings.mFormat = "FLV" Then
            msize = settings.FLVVideoSize
        ElseIf settings.mFormat = "SWF" Then
            msize = settings.SWFVideoSize
        End If


        Dim mysubitem2 As New ListViewItem.ListViewSubItem
        mysubitem2.Text = msize 'Size
        item.SubItems.Add(mysubitem2)

        Dim mysubitem3 As New ListViewItem.ListViewSubItem
        mysubitem3.Text = CStr(DateTime.Now()) 'Date of creation
        item.SubItems.Add(mysubitem3)
        ListView1.Items.Add(item)
        item.Selected = True

    End Sub

    Private Sub NotifyTray_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyTray.MouseDoubleClick
        EndRecording()
    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        EndRecording()
    End Sub

    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        PauseResume()
    End Sub
    ''' <summary>
    ''' Toggles pause on AxVideo and the pause menu text, with a balloon only when pausing and
    ''' balloons are on. For example, a start at 10:00:00, a pause at 10:00:30 and a resume at
    ''' 10:01:00 move DateStart to 10:00:30, so at 10:01:10 the clock reads 00:00:40.
    ''' </summary>
    Private Sub PauseResume()
        If Me.isPaused = False Then
            Me.isPaused = True
            DatePause = DateTime.Now()
            AxVideo.Pause()
            PauseToolStripMenuItem.Text = language.Langue(65)
            If settings.mballon = True Then
                NotifyTray.BalloonTipText = language.Langue(64) & vbNewLine & language.Langue(66) & vbNewLine & language.Langue(67)
                NotifyTray.BalloonTipTitle = "Free Screen To Video"
                NotifyTray.ShowBalloonTip(1000)
            End If
        Else
            Me.isPaused = False
            ' The paused time is left out of the elapsed time, as it is out of the video.
            DateStart = DateStart + (DateTime.Now() - DatePause)
            AxVideo.Resume()
            PauseToolStripMenuItem.Text = language.Langue(64)
        End If
    End Sub

    ''' <summary>
    ''' Area mode: code "3" and the text of entry 56.
    ''' </summary>
    Private Sub SelectedAreaCaptureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedAreaCaptureToolStripMenuItem.Click
        Me.ToolStripSplitMode.Text = language.Langue(56)
        settings.ModeCapture = "3"
        Me.ToolStripSplitMode.Image = Me.SelectedAreaCaptureToolStripMenuItem.Image
    End Sub

    ''' <summary>
    ''' Refreshes the elapsed time in the status label and the tray tooltip; while paused the end
    ''' time is DatePause, so the shown time stands still. Each part gets two digits, so 1 h 5 min 3
    ''' s gives "01:05:03", and the bare time goes into the label Tag for AddToList.
    ''' </summary>
    Private Sub TmrElapsed_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrElapsed.Tick
        Dim DateEnd As System.DateTime = DateTime.Now()
        If Me.isPaused Then DateEnd = DatePause
        Dim tsp As TimeSpan = DateEnd - DateStart
        ToolStripStatusLabel1.Text = language.Langue(68) & " " & Format(tsp.Hours, "##00") & ":" & Format(tsp.Minutes, "##00") & ":" & Format(tsp.Seconds, "##00")
        ToolStripStatusLabel1.Tag = Format(tsp.Hours, "##00") & ":" & Format(tsp.Minutes, "##00") & ":" & Format(tsp.Seconds, "##00")
        NotifyTray.Text = language.Langue(68) & " " & Format(tsp.Hours, "##00") & ":" & Format(tsp.Minutes, "##00") & ":" & Format(tsp.Seconds, "##00")
    End Sub

    ''' <summary>
    ''' Each format handler keeps the button, settings.mFormat and currentFormat in step and
    ''' refreshes the status summary.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ToolStripSplitButton1.Text = "FLV"
        settings.mFormat = "FLV"
        currentFormat = MYOUTPUT.mFLV
        ToolStripSplitButton1.Image = Me.ToolStripMenuItem2.Image
        showFormatBar()
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ToolStripSplitButton1.Text = "AVI"
        settings.mFormat = "AVI"
        currentFormat = MYOUTPUT.mAVI
        ToolStripSplitButton1.Image = Me.ToolStripMenuItem3.Image
        showFormatBar()
    End Sub

    Private Sub ToolStripMenuItemWMV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemWMV.Click
        ToolStripSplitButton1.Text = "WMV"
        settings.mFormat = "WMV"
        currentFormat = MYOUTPUT.mWMV
        ToolStripSplitButton1.Image = Me.ToolStripMenuItemWMV.Image
        showFormatBar()
    End Sub
    Private Sub SWFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SWFToolStripMenuItem.Click
        ToolStripSplitButton1.Text = "SWF"
        settings.mFormat = "SWF"
        currentFormat = MYOUTPUT.mSWF
        ToolStripSplitButton1.Image = Me.SWFToolStripMenuItem.Image
        showFormatBar()
    End Sub
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        About.StartPosition = FormStartPosition.CenterParent
        About.ShowDialog()
    End Sub
    ''' <summary>
    ''' Each mouse handler sets CaptureCursor at once and stores the code that checktoolbartext
    ''' applies at the next start.
    ''' </summary>
    Private Sub CaptureMouseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptureMouseToolStripMenuItem.Click
        AxVideo.CaptureCursor = True
        ToolStripDropDownButton1.Text = language.Langue(57)
        settings.MouseMode = "1"
        ToolStripDropDownButton1.Image = Me.CaptureMouseToolStripMenuItem.Image
    End Sub
    Private Sub DontCaptureMouseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DontCaptureMouseToolStripMenuItem.Click
        AxVideo.CaptureCursor = False
        ToolStripDropDownButton1.Text = language.Langue(58)
        settings.MouseMode = "2"
        ToolStripDropDownButton1.Image = Me.DontCaptureMouseToolStripMenuItem.Image
    End Sub
    ''' <summary>
    ''' When settings.configSettingsOpened is set, Configuration is refreshed through reloadInfos
    ''' and made visible without a modal dialog; otherwise it opens as a dialog.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If Not settings.configSettingsOpened Then
            Configuration.ShowDialog()
        Else
            Configuration.reloadInfos()
            Configuration.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Writes a one-line summary of the current format's settings into the status label, for
    ''' example "Flv: 320 x 240; 256 KBps; 15 Fps; Audio: ..."; for any other format text the label
    ''' stays empty. During a recording TmrElapsed_Tick overwrites the same label with the time.
    ''' </summary>
    Sub showFormatBar()
        ToolStripStatusLabel1.Text = ""
        If settings.mFormat = "FLV" Then
            ToolStripStatusLabel1.Text = "Flv: " & settings.FLVVideoSize & "; " & settings.FLVVideoBitrate & " KBps; " & settings.mFPS & " Fps; Audio: " & settings.FLVAudioBitrate & " KBps; " & settings.FLVAudioSampleRate & " Hz; " & settings.FLVAudioChannel
        ElseIf settings.mFormat = "AVI" Then
            ToolStripStatusLabel1.Text = "AVI: " & settings.AviVideoCodec & "; " & settings.mFPS & " Fps; Audio: " & settings.AviAudioCodec
        ElseIf settings.mFormat = "SWF" Then
            ToolStripStatusLabel1.Text = "Swf: " & settings.SWFVideoSize & "; " & settings.SWFVideoBitrate & " KBps; " & settings.mFPS & " Fps; Audio: " & settings.SWFAudioBitrate & " KBps; " & settings.SWFAudioSampleRate & " Hz; " & settings.SWFAudioChannel
        ElseIf settings.mFormat = "WMV" Then
            If settings.WmvChoice = "1" Then
                ToolStripStatusLabel1.Text = "WMV: " & settings.WMVDefault
            Else
                ToolStripStatusLabel1.Text = "WMV: " & settings.WMVAdvance
            End If
        End If
    End Sub

    ''' <summary>
    ''' Format and summary are reloaded after the dialog, as settings may have changed in it.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        Configuration.ShowDialog()
        checkLoadFormat()
        showFormatBar()
    End Sub

    Private Sub ToolStripSplitMode_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub

    ''' <summary>
    ''' Polls the keyboard only while a recording runs. On F10 this timer is turned off before
    ''' EndRecording, so a held key is not handled again.
    ''' </summary>
    Private Sub TmrKeys_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrKeys.Tick
        If Me.TmrElapsed.Enabled = False Then Return
        If Not GetAsyncKeyState(vbKeyF10) = 0 Then
            TmrKeys.Enabled = False
            EndRecording()
        End If
        ' The keys are polled at the timer interval, so a held F9 toggles pause only on the tick
        ' it goes down.
        Dim F9State As Short = GetAsyncKeyState(vbKeyF9)
        If Not F9State = 0 And Not F9Held Then
            PauseResume()
        End If
        ' The sign bit means the key is down now, so F9Held follows the physical key between
        ' ticks.
        F9Held = F9State < 0
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        About.StartPosition = FormStartPosition.CenterScreen
        About.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears only the list; the video files stay on disk.
    ''' </summary>
    Private Sub ClearListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearListToolStripMenuItem.Click
        ListView1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Opens the first selected file with its default program; any failure shows entry 69.
    ''' </summary>
    Private Sub LaunchVideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchVideoToolStripMenuItem.Click
        If Me.ListView1.SelectedItems.Count <= 0 Then Return
        Try
            OpenWithDefaultProgram(Me.ListView1.SelectedItems(0).Text)
        Catch ex As Exception
            MsgBox(language.Langue(69), MsgBoxStyle.Information, "Free Screen To Video")
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the file only; the row disappears at the next TmrCheckFiles tick, which drops rows
    ''' whose file no longer exists.
    ''' </summary>
    Private Sub DeleteFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFileToolStripMenuItem.Click
        If Me.ListView1.SelectedItems.Count <= 0 Then Return
        Try
            IO.File.Delete(Me.ListView1.SelectedItems(0).Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes list rows whose file no longer exists on disk; errors end the scan quietly.
    ''' </summary>
    Private Sub TmrCheckFiles_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrCheckFiles.Tick
        If chkfiles = True Then Return
        chkfiles = True
        Try
            ' From the last entry back, so a removal shifts none of the entries still to check.
            For i = ListView1.Items.Count - 1 To 0 Step -1
                If Not System.IO.File.Exists(ListView1.Items(i).Text) Then
                    ListView1.Items.Item(i).Remove()
                End If
            Next
        Catch ex As Exception
        End Try
        chkfiles = False
    End Sub

    Private Sub RemoveThisFileFromListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveThisFileFromListToolStripMenuItem.Click
        If Me.ListView1.SelectedItems.Count <= 0 Then Return
        Try
            Me.ListView1.SelectedItems(0).Remove()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.ListView1.SelectedItems.Count <= 0 Then Return
        Try
            OpenWithDefaultProgram(Me.ListView1.SelectedItems(0).Text)
        Catch ex As Exception
            MsgBox(language.Langue(69), MsgBoxStyle.Information, "Free Screen To Video")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the folder part of the selected path, as given by getPathFromName.
    ''' </summary>
    Private Sub OPenDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OPenDirectoryToolStripMenuItem.Click
        Try
            If Me.ListView1.SelectedItems.Count <= 0 Then Return
            OpenWithDefaultProgram(getPathFromName(Me.ListView1.SelectedItems(0).Text))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
    End Sub


    ''' <summary>
    ''' Column 1 holds the format, so the web page entry appears only for FLV rows.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If Me.ListView1.SelectedItems.Count = 0 Then Return
        If ListView1.SelectedItems(0).SubItems(1).Text <> "FLV" Then
            Me.CreateWebPageFromThisVideoToolStripMenuItem.Visible = False
        Else
            Me.CreateWebPageFromThisVideoToolStripMenuItem.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Column 0 takes what the other four leave, less 30; for example a list 600 wide with the
    ''' others at 80 each gives 600 - 320 - 30 = 250.
    ''' </summary>
    Private Sub ListView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Resize
        Me.ListView1.Columns(0).Width = ListView1.Width - Me.ListView1.Columns(1).Width - Me.ListView1.Columns(2).Width - Me.ListView1.Columns(3).Width - Me.ListView1.Columns(4).Width - 30
    End Sub

    Private Sub VisitHomePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitHomePageToolStripMenuItem.Click
        Try
            OpenWithDefaultProgram("http://www.vendor.example/indexEn.html")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets each fixed caption from its language entry; it runs at load and after each language
    ''' change, so a caption not set here keeps its designer text after a change.
    ''' </summary>
    Private Sub appliqueLangueGUI()
        ToolStripButton1.Text = language.Langue(9)
        ToolStripButton1.ToolTipText = language.Langue(9)
        ToolStripButton2.Text = language.Langue(10)
        ToolStripButton2.ToolTipText = language.Langue(10)
        EntireScreenCaptureToolStripMenuItem.Text = language.Langue(12)
        WindowSelectionCaptureToolStripMenuItem.Text = language.Langue(13)
        SelectedAreaCaptureToolStripMenuItem.Text = language.Langue(14)
        ToolStripButton3.Text = language.Langue(19)
        ToolStripButton3.ToolTipText = language.Langue(19)
        CaptureMouseToolStripMenuItem.Text = language.Langue(21)
        DontCaptureMouseToolStripMenuItem.Text = language.Langue(22)
        ToolStripButton9.Text = language.Langue(23)
        ToolStripButton9.ToolTipText = language.Langue(23)
        ToolStripSplitButton1.ToolTipText = language.Langue(80)
        ToolStripDropDownButton1.ToolTipText = language.Langue(57)
        ListView1.Columns(0).Text = language.Langue(24)
        ListView1.Columns(1).Text = language.Langue(25)
        ListView1.Columns(2).Text = language.Langue(26)
        ListView1.Columns(3).Text = language.Langue(81)
        ListView1.Columns(4).Text = language.Langue(27)
        AboutToolStripMenuItem.Text = language.Langue(23)
        VisitHomePageToolStripMenuItem.Text = language.Langue(74)
        PauseToolStripMenuItem.Text = language.Langue(64)
        StopToolStripMenuItem.Text = language.Langue(10)
        ClearListToolStripMenuItem.Text = language.Langue(75)
        LaunchVideoToolStripMenuItem.Text = language.Langue(76)
        OPenDirectoryToolStripMenuItem.Text = language.Langue(77)
        RemoveThisFileFromListToolStripMenuItem.Text = language.Langue(78)
        DeleteFileToolStripMenuItem.Text = language.Langue(79)
        CreateWebPageFromThisVideoToolStripMenuItem.Text = language.Langue(82)

        WithSoundToolStripMenuItem.Text = language.Langue(83)
        WithoutSoundToolStripMenuItem.Text = language.Langue(84)
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Builds the page in the selected video's folder, named after the file, with a fixed player
    ''' size of 582 by 355.
    ''' </summary>
    Private Sub CreateWebPageFromThisVideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWebPageFromThisVideoToolStripMenuItem.Click
        If Me.ListView1.SelectedItems.Count = 0 Then Return

        Dim width, Height As String
        width = "582"
        Height = "355"
        CreateHtmlPageForFLV(findNameFromPath(Me.ListView1.SelectedItems(0).Text), width, Height, True, getPathFromName(Me.ListView1.SelectedItems(0).Text))
    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash or slash, for example "C:\v\a.flv" or "/v/a.flv"
    ''' gives "a.flv". A name with neither gives an empty string.
    ''' </summary>
    Private Function findNameFromPath(ByVal mPath As String) As String
        Dim i As Integer
        Dim res As String = ""

        For i = mPath.Length To 1 Step -1
            If Mid$(mPath, i, 1) = "\" Or Mid$(mPath, i, 1) = "/" Then
                ' Takes everything after the separator at position i; in "C:\v\a.flv" i is 5,
                ' giving "a.flv".
                res = Mid$(mPath, i + 1, mPath.Length - i)

                Exit For
            End If
        Next i

        Return res
    End Function

    ''' <summary>
    ''' Writes an HTML page embedding the Flash player for the video, then copies FLVPlayer.swf and
    ''' Skin.swf from the program folder beside it, overwriting older copies, since the page names
    ''' both relative to itself. The page goes to outputPath plus outputFile plus ".html", so
    ''' "C:\v\" and "a.flv" give "C:\v\a.flv.html". Width and Height are used in both the object and
    ''' embed tags.
    ''' </summary>
    Public Sub CreateHtmlPageForFLV(ByVal outputFile As String, ByVal Width As String, ByVal Height As String, ByVal AutoPLay As Boolean, ByVal outputPath As String)
        Dim HTML As String

        HTML = "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Strict//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-strict.dtd"">" & vbNewLine

        HTML = HTML & "<html xmlns=""http://www.w3.org/1999/xhtml"" lang=""en"">" & vbNewLine

        HTML = HTML & "<head>" & vbNewLine
        HTML = HTML & "<title>" & outputFile & "</title>" & vbNewLine
        HTML = HTML & "<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />" & vbNewLine
        HTML = HTML & "<!-- Stye Sheet -->" & vbNewLine
        HTML = HTML & "<style type=""text/css"">" & vbNewLine
        HTML = HTML & "  body { background-color: #999999; font:20px/30px arial color: white }" & vbNewLine
        HTML = HTML & "  a { color: white }" & vbNewLine
        HTML = HTML & "  a:hover { color: orange }" & vbNewLine
        HTML = HTML & "  div { margin:20px; }" & vbNewLine
        HTML = HTML & "  h1 { margin-left:40px; }" & vbNewLine
        HTML = HTML & ".Style1 {" & vbNewLine
        HTML = HTML & "    font-family: Arial, Helvetica, sans-serif;" & vbNewLine
        HTML = HTML & "    font-size: 16px;" & vbNewLine
        HTML = HTML & "    font-weight: bold;" & vbNewLine
        HTML = HTML & "    color: #FFFFFF;" & vbNewLine
        HTML = HTML & "}" & vbNewLine
        HTML = HTML & "</style>" & vbNewLine
        HTML = HTML & "</head>" & vbNewLine

        ' The visible caption, the title and streamName all use the name as given.
        HTML = HTML & "<span class=""Style1"">" & outputFile & " </span><br />" & vbNewLine
        HTML = HTML & "<object classid=""clsid:D27CDB6E-AE6D-11cf-96B8-444553540000"" codebase=""http://download.macromedia.com/pub/shockwave/cabs/flash/swflash.cab#version=7,0,0,0"" width=""" & Width & """ height=""" & Height & """ id=""FLVPlayer"">" & vbNewLine
        HTML = HTML & "  <param name=""movie"" value=""FLVPlayer.swf"" />" & vbNewLine
        HTML = HTML & "  <param name=""salign"" value=""lt"" />" & vbNewLine
        HTML = HTML & "  <param name=""quality"" value=""high"" />" & vbNewLine
        HTML = HTML & "  <param name=""scale"" value=""noscale"" />" & vbNewLine
        HTML = HTML & "  <param name=""allowfullscreen"" value=""true"" />" & vbNewLine
        ' streamName passes the video's bare file name, which resolves only because the page is
        ' written into the video's own folder.
        HTML = HTML & "  <param name=""FlashVars"" value=""&MM_ComponentVersion=1&skinName=Skin&streamName=" & outputFile & "&autoPlay=false&autoRewind=false"" />" & vbNewLine

        HTML = HTML & "  <embed src=""FLVPlayer.swf"" flashvars=""&MM_ComponentVersion=1&skinName=Skin&streamName=" & outputFile & "&autoPlay=false&autoRewind=false"" quality=""high"" scale=""noscale"" width=""" & Width & """ height=""" & Height & """ name=""FLVPlayer"" salign=""LT"" type=""application/x-shockwave-flash"" pluginspage=""http://www.macromedia.com/go/getflashplayer"" />" & vbNewLine
        HTML = HTML & "</object>" & vbNewLine
        HTML = HTML & "</body>" & vbNewLine
        HTML = HTML & "</html>"

        ' A trailing backslash is added when missing so the folder and file name join into one
        ' path.
        If Not Microsoft.VisualBasic.Right(outputPath, 1) = "\" Then
            outputPath = outputPath & "\"
        End If

        Dim file As System.IO.StreamWriter
        file = System.IO.File.CreateText(outputPath & outputFile & ".html")
        file.WriteLine(HTML)
        file.Close()

        System.IO.File.Copy(Application.StartupPath & "\FLVPlayer.swf", outputPath & "\FLVPlayer.swf", True)
        System.IO.File.Copy(Application.StartupPath & "\Skin.swf", outputPath & "\Skin.swf", True)

    End Sub

    Private Sub HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpUsToTranslateThisSoftwarteToolStripMenuItemToolStripMenuItem.Click
        translate.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each sound handler stores "0" or "1" in settings.CaptureAudio, which StartCapture reads at
    ''' the next start.
    ''' </summary>
    Private Sub WithoutSoundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WithoutSoundToolStripMenuItem.Click
        settings.CaptureAudio = "0"
        ToolStripDropDownButton2.Image = Me.WithoutSoundToolStripMenuItem.Image
        ToolStripDropDownButton2.ToolTipText = language.Langue(84)
    End Sub

    Private Sub WithSoundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WithSoundToolStripMenuItem.Click
        settings.CaptureAudio = "1"
        ToolStripDropDownButton2.Image = Me.WithSoundToolStripMenuItem.Image
        ToolStripDropDownButton2.ToolTipText = language.Langue(83)

    End Sub

    Private Sub ToolStripSplitButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.Click
    End Sub

    Private Sub ToolStripDropDownButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.Click
    End Sub
#Region "Hook Mouse"

    ''' <summary>
    ''' Installs the mouse hook that feeds MouseMoved and starts TimerMouseAnim. MouseVision becomes
    ''' a 20 by 20 overlay whose opacity is settings.mOpacity as a percent, so "60" gives 0.6; it is
    ''' shown hidden and becomes visible only for a drawn click. released starts True so the timer
    ''' keeps it hidden until a press.
    ''' </summary>
    Private Sub StartHookMouse()
        mouseHook = New UserActivityHook
        mouseHook.OnMouseActivity = New System.Windows.Forms.MouseEventHandler(AddressOf MouseMoved)
        mouseHook.Start()
        released = True
        TimerMouseAnim.Enabled = True
        MouseVision.Opacity = CInt(settings.mOpacity) / 100
        MouseVision.Width = 20
        MouseVision.Height = 20
        MouseVision.Visible = False
        MouseVision.Show()
        MouseVision.TopMost = True
    End Sub

    ''' <summary>
    ''' Undoes StartHookMouse; MouseVision is closed, not only hidden.
    ''' </summary>
    Private Sub StopMouseHook()
        mouseHook.Stop()
        TimerMouseAnim.Enabled = False
        MouseVision.Close()
    End Sub

    ''' <summary>
    ''' Picks the overlay image from the button and e.Clicks: 2 is a double click, 1 a single click,
    ''' 3 on the middle button a wheel turn by the sign of Delta, and anything else a move or
    ''' release. A drawn press sets released to False, records the time and puts the overlay 12
    ''' pixels right of and 10 below the pointer. The other case hides it only when at least a
    ''' second has passed since the last change, then marks the button released.
    ''' </summary>
    Public Sub MouseMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Select Case e.Button
            Case MouseButtons.Left
                If e.Clicks = 2 Then
                    If settings.bDrawLeftDblClick Then
                        released = False
                        MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(8)
                        mouseAnimeElapsed = System.DateTime.Now
                        MouseVision.Top = e.Y + 10
                        MouseVision.Left = e.X + 12
                        If MouseVision.Visible = False Then MouseVision.Visible = True
                    End If
                ElseIf e.Clicks = 1 Then
                    If settings.bDrawLeftClick Then
                        released = False
                        MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(1)
                        mouseAnimeElapsed = System.DateTime.Now
                        MouseVision.Top = e.Y + 10
                        MouseVision.Left = e.X + 12
                        If MouseVision.Visible = False Then MouseVision.Visible = True
                    End If
                Else
                    ' Either left flag is enough here, so a release clears the overlay whichever
                    ' left click drew it.
                    If settings.bDrawLeftDblClick Or settings.bDrawLeftClick Then
                        Dim dateElapsed As System.DateTime = DateTime.Now()
                        Dim tsp As TimeSpan = dateElapsed - mouseAnimeElapsed
                        If tsp.Seconds >= 1 Then
                            MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(0)
                            MouseVision.Visible = False
                        End If
                        mouseAnimeElapsed = System.DateTime.Now
                        released = True
                    End If
                End If
            Case MouseButtons.Middle
                If e.Clicks = 2 Then
                    If settings.bDrawMiddleClick Then
                        released = False
                        MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(7)
                        mouseAnimeElapsed = System.DateTime.Now
                        MouseVision.Top = e.Y + 10
                        MouseVision.Left = e.X + 12
                        If MouseVision.Visible = False Then MouseVision.Visible = True
                    End If
                ElseIf e.Clicks = 1 Then
                    If settings.bDrawMiddleClick Then
                        released = False
                        ' Single and double middle clicks draw the same image 7.
                        MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(7)
                        mouseAnimeElapsed = System.DateTime.Now
                        MouseVision.Top = e.Y + 10
                        MouseVision.Left = e.X + 12
                        If MouseVision.Visible = False Then MouseVision.Visible = True
                    End If
                ElseIf e.Clicks = 3 Then
                    ' A positive Delta draws image 6 and zero or negative draws image 5; wheel
                    ' turns leave released unchanged.
                    If e.Delta > 0 Then
                        If settings.bDrawMiddleScrollUp Then
                            MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(6)
                            mouseAnimeElapsed = System.DateTime.Now
                            MouseVision.Top = e.Y + 10
                            MouseVision.Left = e.X + 12
                            If MouseVision.Visible = False Then MouseVision.Visible = True
                        End If
                    Else
                        If settings.bDrawMiddleScrollDown Then
                            MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(5)
                            mouseAnimeElapsed = System.DateTime.Now
                            MouseVision.Top = e.Y + 10
                            MouseVision.Left = e.X + 12
                            If MouseVision.Visible = False Then MouseVision.Visible = True
                        End If
                    End If
                Else
                    If settings.bDrawMiddleClick Or settings.bDrawMiddleScrollUp Or settings.bDrawMiddleScrollDown Then
                        Dim dateElapsed As System.DateTime = DateTime.Now()
                        Dim tsp As TimeSpan = dateElapsed - mouseAnimeElapsed
                        If tsp.Seconds >= 1 Then
                            MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(0)
                            MouseVision.Visible = False
                        End If
                        mouseAnimeElapsed = System.DateTime.Now
                        released = True
                    End If
                End If
            Case Windows.Forms.MouseButtons.Right
                If e.Clicks = 2 Then
                    If settings.bDrawRightDblClick Then
                        released = False
                        MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(4)
                        mouseAnimeElapsed = System.DateTime.Now
                        MouseVision.Top = e.Y + 10
                        MouseVision.Left = e.X + 12
                        If MouseVision.Visible = False Then MouseVision.Visible = True
                    End If
                ElseIf e.Clicks = 1 Then
                    If settings.bDrawRightClick Then
                        released = False
                        MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(3)
                        mouseAnimeElapsed = System.DateTime.Now
                        MouseVision.Top = e.Y + 10
                        MouseVision.Left = e.X + 12
                        If MouseVision.Visible = False Then MouseVision.Visible = True
                    End If
                Else
                    If settings.bDrawRightDblClick Or settings.bDrawRightClick Then
                        Dim dateElapsed As System.DateTime = DateTime.Now()
                        Dim tsp As TimeSpan = dateElapsed - mouseAnimeElapsed
                        If tsp.Seconds >= 1 Then
                            MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(0)
                            MouseVision.Visible = False
                        End If
                        mouseAnimeElapsed = System.DateTime.Now
                        released = True
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Two integers, X then Y, in the layout GetCursorPos fills.
    ''' </summary>
    Private Structure PointAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As PointAPI) As Integer

    ''' <summary>
    ''' Moves the overlay with the pointer on every tick. Once at least a second has passed since
    ''' the last mouse event, it hides the overlay if the button was released, or switches to image
    ''' 9 while a button is still held.
    ''' </summary>
    Private Sub TimerMouseAnim_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMouseAnim.Tick
        Dim cursorPoint As New PointAPI
        Dim dateElapsed As System.DateTime = DateTime.Now()
        Dim tsp As TimeSpan = dateElapsed - mouseAnimeElapsed
        GetCursorPos(cursorPoint)
        MouseVision.Top = cursorPoint.Y + 10
        MouseVision.Left = cursorPoint.X + 12
        If tsp.Seconds >= 1 And released Then
            MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(0)
            MouseVision.Visible = False
        ElseIf tsp.Seconds >= 1 Then
            MouseVision.BackgroundImage = MouseVision.ListMouse.Images.Item(9)
        End If
    End Sub

    ''' <summary>
    ''' The main part of the mouse button opens the click drawing options dialog.
    ''' </summary>
    Private Sub ToolStripDropDownButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.ButtonClick
        MouseDrawConfig.ShowDialog()
    End Sub

    ''' <summary>
    ''' True when any of the seven click or wheel draw flags is set; StartCapture and EndRecording
    ''' both check it, so the hook runs only when something is to be drawn.
    ''' </summary>
    Private Function HaveToDrawMouse() As Boolean
        If settings.bDrawLeftClick = False And _
        settings.bDrawLeftDblClick = False And _
        settings.bDrawRightClick = False And _
        settings.bDrawRightDblClick = False And _
        settings.bDrawMiddleClick = False And _
        settings.bDrawMiddleScrollUp = False And _
        settings.bDrawMiddleScrollDown = False Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region

  
End Class
