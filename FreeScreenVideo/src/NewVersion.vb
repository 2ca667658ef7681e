''' <summary>
''' Offers a newer setup download: OK tries to open the installer link in the default program,
''' ignoring any failure, then exits the whole application, while Cancel only closes the dialog;
''' captions come from the localized text table on load.
''' </summary>
Public Class NewVersion

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Try
            OpenWithDefaultProgram("http://www.vendor-downloads.example/appli/Setup_FreeScreenVideo.exe")
        Catch ex As Exception

        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Shuts down the whole application, not just this dialog, whether or not the link opened.
        Windows.Forms.Application.Exit()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub newVersion_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Cancel_Button.Text = Language.Langue(50)
        OK_Button.Text = Language.Langue(71)
        Me.Text = "Free Screen To Video - " & Language.Langue(70)

    End Sub
End Class
