''' <summary>
''' Sets its two button captions from language.Langue entries 30 and 50 on load; Ok tries to open
''' the "lang" folder beside the executable, and both buttons close the form.
''' </summary>
Public Class translate

    Private Sub translate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ok.Text = language.Langue(30)
        Button1.Text = language.Langue(50)
    End Sub

    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel1.Paint

    End Sub

    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click

        ' A failure to open the folder is swallowed, so the form still closes.
        Try
            OpenWithDefaultProgram(IO.Path.Combine(Application.StartupPath, "lang"))
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
