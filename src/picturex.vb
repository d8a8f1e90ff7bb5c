Public Class picturex

    Private Sub picturex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The attachment of the shown entry, stretched over the whole screen.
        Me.Text = cerun501.datei12(cerun501.dateix)
        PictureBox1.Image = New Bitmap(cerun501.dateix)

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        Me.Close()

    End Sub

End Class
