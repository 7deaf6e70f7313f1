Public Class SplashForm

    Private Sub SplashForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Shown and painted before Load ends, so it appears while MainForm opens.
        Me.Visible = True

        'Update form so it's visible before code is executed below
        Application.DoEvents()
        My.Forms.MainForm.Show()

    End Sub

End Class
