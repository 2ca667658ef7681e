Imports System.Reflection
Imports System.Threading
Imports System.Runtime.ExceptionServices
Imports System.Runtime.InteropServices
Imports FreeScreenVideo.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests on one thread, as the program runs on its UI thread (the forms' default
''' instances and timers belong to the thread that made them), with a user who answers the save
''' dialog and the message boxes that the program opens.
''' </summary>
Public Module Program
    Private ReadOnly steps As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread
    Private WithEvents user As System.Windows.Forms.Timer

    ''' <summary>The name the user types in the next save dialog; Nothing cancels it.</summary>
    Public SaveAs As String
    ''' <summary>The texts of the message boxes that the user closed.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The targets that the program handed the desktop's opener, a line each.</summary>
    Public ReadOnly Opened As String = Path.Combine(NewFolder(), "opened.txt")

    ' Mono's Application.StartupPath is the folder of the command line's first argument, which
    ' under the test host is the host's own folder; the program runs from its own folder.
    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Public Sub Run(ByVal body As Action)
        SyncLock steps
            If uiThread Is Nothing Then
                mono_runtime_set_main_args(1, {Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FreeScreenVideo.exe")})
                ' The desktop's opener is a host program: a small xdg-open first on PATH notes its target.
                Dim opener As String = NewFolder()
                File.WriteAllText(Path.Combine(opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Opened & "'" & vbLf)
                Process.Start("chmod", "+x " & Path.Combine(opener, "xdg-open")).WaitForExit()
                Environment.SetEnvironmentVariable("PATH", opener & ":" & Environment.GetEnvironmentVariable("PATH"))
                uiThread = New Thread(Sub()
                                          For Each [step] As Action In steps.GetConsumingEnumerable()
                                              [step]()
                                          Next
                                      End Sub)
                uiThread.IsBackground = True
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        steps.Add(Sub()
                      Try
                          If user Is Nothing Then
                              user = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                          End If
                          body()
                      Catch ex As Exception
                          failure = ExceptionDispatchInfo.Capture(ex)
                      Finally
                          done.Set()
                      End Try
                  End Sub)
        done.Wait()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Public ReadOnly Property MainForm As main
        Get
            Return MyProject.Forms.main
        End Get
    End Property

    ''' <summary>Shows the main window, as the program's start does, unless it is open.</summary>
    Public Function Started() As main
        If Not MainForm.Visible Then
            ' The WMV profiles go where the program reads them, as the installer puts them.
            ini.getDefaultIniPath()
            For Each profile As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Profileswmv"))
                File.Copy(profile, ini.defaultLocation & Path.GetFileName(profile), True)
            Next
            Dim app As Object = MyProject.Application
            app.GetType().GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
            MainForm.Show()
            Pump(5, Function() MainForm.Visible)
        End If
        Return MainForm
    End Function

    ''' <summary>Closes the main window, as the user ends the program.</summary>
    Public Sub CloseMain()
        Dim form As main = MainForm
        form.Close()
        Pump(3, Function() form.IsDisposed)
    End Sub

    ''' <summary>Lets the program run for the given time, or until the condition holds.</summary>
    Public Function Pump(ByVal seconds As Double, Optional ByVal until As Func(Of Boolean) = Nothing) As Boolean
        Dim limit As DateTime = DateTime.Now.AddSeconds(seconds)
        While DateTime.Now < limit
            If until IsNot Nothing AndAlso until() Then Return True
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return until IsNot Nothing AndAlso until()
    End Function

    Private Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim type As Type = target.GetType()
        While type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            type = type.BaseType
        End While
        Return type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    Private ReadOnly answers As New List(Of Func(Of Form, Boolean))

    ''' <summary>The user's answer to the next form of that kind that the program shows.</summary>
    Public Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        answers.Add(Function(f As Form)
                        If TypeOf f IsNot T Then Return False
                        answer(CType(f, T))
                        Return True
                    End Function)
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs) Handles user.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Visible).ToList()
            Dim answered As Func(Of Form, Boolean) = answers.FirstOrDefault(Function(a) a(f))
            If answered IsNot Nothing Then answers.Remove(answered)
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Messages.Add(CStr(Field(f, "msgbox_text")))
                f.Close()
            End If
        Next
        If MainForm.IsDisposed Then Return
        Dim dialog As FileDialog = MainForm.SaveFileDialog1
        Dim dialogForm As Form = CType(Field(dialog, "form"), Form)
        If dialogForm IsNot Nothing AndAlso dialogForm.Visible Then
            If SaveAs Is Nothing Then
                CType(Field(dialog, "cancelButton"), Button).PerformClick()
            Else
                CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = SaveAs
                SaveAs = Nothing
                CType(Field(dialog, "openSaveButton"), Button).PerformClick()
            End If
        End If
    End Sub

    ''' <summary>Presses keys and moves or clicks the pointer, as the user does.</summary>
    Public Sub Xdotool(ByVal arguments As String)
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    ''' <summary>
    ''' Starts an FLV recording (320 x 240) of the entire screen from the toolbar, saved under the
    ''' given name in a new folder.
    ''' </summary>
    Public Sub StartFlvRecording(ByVal form As main, ByVal name As String)
        settings.FLVVideoSize = "320 x 240"
        form.ToolStripMenuItem2.PerformClick()
        form.EntireScreenCaptureToolStripMenuItem.PerformClick()
        SaveAs = Path.Combine(NewFolder(), name)
        form.ToolStripButton1.PerformClick()
    End Sub

    ''' <summary>The file of the last entry in the list of videos.</summary>
    Public Function LastVideo(ByVal form As main) As String
        Return form.ListView1.Items(form.ListView1.Items.Count - 1).Text
    End Function

    ''' <summary>What ffprobe says of a video file: container, streams and duration.</summary>
    Public Function Probe(ByVal file As String) As String
        Dim info As New ProcessStartInfo("ffprobe", "-v error -show_entries format=format_name,duration:stream=codec_type,codec_name,width,height,channels,sample_rate -of default=nw=1 """ & file & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            Dim text As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

    ''' <summary>A new empty folder for the files of one test.</summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fsv-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module
