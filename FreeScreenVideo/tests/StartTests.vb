Imports System.Reflection

Public Class StartTests
    ''' <summary>
    ''' The first start: My.Application's main form opens in English with the default settings,
    ''' the format bar and the language menu, and opens the registration page, which the next
    ''' start does not.
    ''' </summary>
    <Fact>
    Public Sub MainWindowStartsWithDefaultLanguageAndSettings()
        Run(Sub()
                If MainForm.Visible Then CloseMain()
                ini.getDefaultIniPath()
                File.Delete(ini.pathToSave & "Config.ini")
                File.Delete(Opened)
                Dim form As main = Started()
                Dim app As Object = FreeScreenVideo.My.MyProject.Application
                Assert.Same(form, app.GetType().GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app))
                Assert.Equal("Start", form.ToolStripButton1.Text)
                Assert.Equal("FLV", form.ToolStripSplitButton1.Text)
                Assert.Equal("Flv: 1280 x 720; 1500 KBps; 15 Fps; Audio: 128 KBps; 44100 Hz; Stéréo", form.ToolStripStatusLabel1.Text)
                Dim languages As List(Of String) = form.ToolStripSplitButton2.DropDownItems.OfType(Of ToolStripMenuItem)().Select(Function(i) i.Text).ToList()
                Assert.Contains("English", languages)
                Assert.Contains("French", languages)
                Assert.Equal("True", ini.LireINI("LAUNCH", "VALUE"))
                Assert.True(Pump(3, Function() File.Exists(Opened)), "the registration page was not opened")
                CloseMain()
                Started()
                Pump(1)
                Assert.Equal({"http://www.vendor.example/SetupSoft.php?soft=FreeScreenVideo&dealio=False"}, File.ReadAllLines(Opened))
            End Sub)
    End Sub
End Class
