''' <summary>
''' On load, shows the CM image resource in PictureBox1, sizing the box to the image's full width
''' and height.
''' </summary>
Public Class frmImage

    Private Sub frmImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox1.Image = My.Resources.Resource1.CM
        PictureBox1.Height = PictureBox1.Image.Height
        PictureBox1.Width = PictureBox1.Image.Width

    End Sub
End Class
