' Shows the image b60.jpg from the application folder in a picture box and lets five options
' switch its size mode. Each option handler replaces the image, names the mode in Text1 and stores
' a mode number from 1 to 5 in the shared wahl. Form2 reads wahl when it loads, so an option
' should be picked before the code button opens it.
Namespace WindowsApplication1
Public Class Form1
    Dim dateiauswahl, modus As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim OpenFileDialog1 As New OpenFileDialog
        ' curdir has to be set before any file is loaded, because both forms build their file
        ' paths from it.
        curdir = My.Application.Info.DirectoryPath
        Me.Location = New Point(0, 0)
        PictureBox1.Image = Image.FromFile(curdir & "/b60.jpg")

        ' A value of 0 makes Form2 show the whole text rather than an excerpt.
        wahl = 0
    End Sub

    Private Sub option1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles option1.CheckedChanged
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        ' Disposing the old image releases its hold on b60.jpg before the same file is loaded
        ' again; the other four handlers repeat this step.
        PictureBox1.Image.Dispose()
        PictureBox1.Image = Image.FromFile(curdir & "/b60.jpg")
        Text1.Text = "StrechImage"
        ' Whichever option's handler ran last decides the value that Form2 reads.
        wahl = 1
    End Sub

    Private Sub option2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles option2.CheckedChanged

        PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox1.Image.Dispose()
        PictureBox1.Image = Image.FromFile(curdir & "/b60.jpg")
        Text1.Text = "AutoSize"
        Refresh()

        wahl = 2
    End Sub

    Private Sub option3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles option3.CheckedChanged
        PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
        PictureBox1.Image.Dispose()
        PictureBox1.Image = Image.FromFile(curdir & "/b60.jpg")
        Text1.Text = "CenterImage"
        Refresh()

        wahl = 3
    End Sub

    Private Sub option4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles option4.CheckedChanged
        PictureBox1.SizeMode = PictureBoxSizeMode.Normal
        PictureBox1.Image.Dispose()
        PictureBox1.Image = Image.FromFile(curdir & "/b60.jpg")
        Text1.Text = "Normal"
        Refresh()

        wahl = 4

    End Sub


    Private Sub option5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles option5.CheckedChanged
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox1.Image.Dispose()
        PictureBox1.Image = Image.FromFile(curdir & "/b60.jpg")
        Text1.Text = "Zoom"
        Refresh()

        wahl = 5
    End Sub

    Private Sub CodeErscheinung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodeErscheinung.Click
        Form2.Show()


    End Sub



    ''' <summary>
    ''' End stops the whole program at once, so Form2 is closed as well.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button.Click

        End

    End Sub
End Class
End Namespace
