''' <summary>
''' Dialog that shows the mouse-drawing options from the shared settings and, when saved, writes
''' them back and updates the capture button on the main window. Load fills the checked list in a
''' fixed order (indexes 0 to 6), and Button2 reads the items back by those same indexes, so the two
''' lists must stay in step. Selecting RadioButton1 means mode "2" with cursor capture off, and it
''' disables the list and the opacity control. Button1 closes without saving.
''' </summary>
Public Class MouseDrawConfig

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Indexes refer to the order in which Load adds the items, so adding or reordering items
        ' there needs the same change here.
        settings.bDrawLeftClick = CheckedListBox1.GetItemChecked(0)
        settings.bDrawLeftDblClick = CheckedListBox1.GetItemChecked(1)
        settings.bDrawRightClick = CheckedListBox1.GetItemChecked(2)
        settings.bDrawRightDblClick = CheckedListBox1.GetItemChecked(3)
        settings.bDrawMiddleClick = CheckedListBox1.GetItemChecked(4)
        settings.bDrawMiddleScrollUp = CheckedListBox1.GetItemChecked(5)
        settings.bDrawMiddleScrollDown = CheckedListBox1.GetItemChecked(6)

        ' The cursor is captured only when RadioButton2 is selected.
        main.AxVideo.CaptureCursor = Not RadioButton1.Checked

        If RadioButton1.Checked = True Then
            settings.MouseMode = "2"
            main.ToolStripDropDownButton1.Text = language.Langue(58)
            main.ToolStripDropDownButton1.Image = main.DontCaptureMouseToolStripMenuItem.Image

        Else
            settings.MouseMode = "1"
            main.ToolStripDropDownButton1.Text = language.Langue(57)
            main.ToolStripDropDownButton1.Image = main.CaptureMouseToolStripMenuItem.Image

        End If

        ' Opacity is saved as text, and Load reads it back with CInt.
        settings.mOpacity = NumericUpDown1.Value.ToString

        Me.Close()
    End Sub

    Private Sub MouseDrawConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any stored value other than "1", including an empty one, selects RadioButton1.
        If settings.MouseMode = "1" Then
            RadioButton1.Checked = False
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
            RadioButton2.Checked = False
        End If

        ' Clearing first stops repeated loads from adding the items twice, which would shift the
        ' indexes that Button2 reads.
        CheckedListBox1.Items.Clear()
        CheckedListBox1.Items.Add(language.Langue(86), settings.bDrawLeftClick)
        CheckedListBox1.Items.Add(language.Langue(87), settings.bDrawLeftDblClick)
        CheckedListBox1.Items.Add(language.Langue(88), settings.bDrawRightClick)
        CheckedListBox1.Items.Add(language.Langue(89), settings.bDrawRightDblClick)
        CheckedListBox1.Items.Add(language.Langue(90), settings.bDrawMiddleClick)
        CheckedListBox1.Items.Add(language.Langue(91), settings.bDrawMiddleScrollUp)
        CheckedListBox1.Items.Add(language.Langue(92), settings.bDrawMiddleScrollDown)

        Label2.Text = language.Langue(93)
        GroupBox1.Text = language.Langue(85)
        ' CInt throws if the stored text is not a number.
        NumericUpDown1.Value = CInt(settings.mOpacity)
        RadioButton1.Text = language.Langue(22)
        RadioButton2.Text = language.Langue(21)
        Button2.Text = language.Langue(30)
        Button1.Text = language.Langue(50)
        Me.Text = language.Langue(85)

    End Sub

    ''' <summary>
    ''' This also runs when Load sets the radio buttons, so the enabled state is right as soon as
    ''' the dialog opens.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        CheckedListBox1.Enabled = Not RadioButton1.Checked
        NumericUpDown1.Enabled = Not RadioButton1.Checked
    End Sub
End Class
