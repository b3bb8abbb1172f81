' Shows a text file from the application folder either whole or as an excerpt chosen by the shared
' wahl. The form closes itself when its visible box loses focus, and it resets wahl to 0 before
' closing.
Namespace WindowsApplication1
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(1410, 0)
        Me.Text = "Code"


        ' RichTextBox1 stays hidden and only holds the full text, while RichTextBox2 shows the
        ' chosen part.
        RichTextBox1.Visible = False
        RichTextBox1.Text = System.IO.File.ReadAllText(curdir & "/picturbox.rtf", System.Text.Encoding.UTF8)

        Select Case wahl
            Case 0
                RichTextBox2.Text = RichTextBox1.Text
            Case 1
                ' Each mode joins the first 540 characters, a slice of its own and 500 characters
                ' from position 2141. For mode 1 the slice is 310 characters from position 541, so
                ' it follows straight on from the first part. Mid returns an empty string when the
                ' start lies past the end.
                RichTextBox2.Text = Mid(RichTextBox1.Text, 1, 540) + Mid(RichTextBox1.Text, 541, 310) + Mid(RichTextBox1.Text, 2141, 500)
            Case 2
                RichTextBox2.Text = Mid(RichTextBox1.Text, 1, 540) + Mid(RichTextBox1.Text, 851, 324) + Mid(RichTextBox1.Text, 2141, 500)
            Case 3
                RichTextBox2.Text = Mid(RichTextBox1.Text, 1, 540) + Mid(RichTextBox1.Text, 1150, 355) + Mid(RichTextBox1.Text, 2141, 500)
            Case 4
                RichTextBox2.Text = Mid(RichTextBox1.Text, 1, 540) + Mid(RichTextBox1.Text, 1505, 320) + Mid(RichTextBox1.Text, 2141, 500)
            Case 5
                RichTextBox2.Text = Mid(RichTextBox1.Text, 1, 540) + Mid(RichTextBox1.Text, 1825, 316) + Mid(RichTextBox1.Text, 2141, 500)

        End Select

    End Sub

    Private Sub richTextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox2.LostFocus
        ' With wahl back at 0, the next opening shows the full text unless an option is picked
        ' again.
        wahl = 0

        ' Mono may send LostFocus again while Close disposes RichTextBox2, so it is handled once.
        RemoveHandler RichTextBox2.LostFocus, AddressOf richTextBox2_LostFocus
        Close()
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub
End Class
End Namespace
