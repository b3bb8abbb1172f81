Imports System.Linq
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

''' <summary>
''' Tests the app's two forms by driving their controls, checking the picture box size mode, Text1's
''' caption, the shared Module1.wahl choice and the code text Form2 shows. Each test gets a new
''' Form1, built the way the My application builds its start form and shown by the constructor.
''' Dispose leaves every open Form2 through LeaveCode before closing Form1. Application.DoEvents
''' follows each click, focus change or show, so queued messages and focus events run before the
''' asserts read state.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Kept in the same order as Options, so Modes(i) is the size mode expected after clicking
    ''' option i+1; index 2 pairs option3 with CenterImage.
    ''' </summary>
    Private ReadOnly Modes() As PictureBoxSizeMode = {PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.AutoSize,
        PictureBoxSizeMode.CenterImage, PictureBoxSizeMode.Normal, PictureBoxSizeMode.Zoom}
    Private ReadOnly Main As Form1 = StartForm()

    ' The form that the My application's start opens.
    Private Shared Function StartForm() As Form1
        Dim app As New Global.My.MyApplication()
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' These My application members are non-public and so are reached by reflection;
        ' OnCreateMainForm must run first, since it sets the MainForm value read on the next line.
        GetType(Global.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Return CType(GetType(Global.My.MyApplication).GetProperty("MainForm", flags).GetValue(app), Form1)
    End Function

    Public Sub New()
        Main.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the list first, because LeaveCode closes forms and so changes
        ' Application.OpenForms during the loop.
        For Each code As Form2 In Application.OpenForms.OfType(Of Form2)().ToList()
            LeaveCode(code)
        Next
        Main.Close()
        Application.DoEvents()
    End Sub

    ' Form2 closes itself when RichTextBox2 loses focus, as on a click back in Form1.
    Private Sub LeaveCode(code As Form2)
        ' Focus has to reach RichTextBox2 before it moves to Text1; only then does RichTextBox2
        ' lose focus.
        code.RichTextBox2.Focus()
        Application.DoEvents()
        Main.Text1.Focus()
        Application.DoEvents()
    End Sub

    Private Function Options() As RadioButton()
        Return {Main.option1, Main.option2, Main.option3, Main.option4, Main.option5}
    End Function

    Private Function OpenCode() As Form2
        Main.CodeErscheinung.PerformClick()
        Application.DoEvents()
        ' Single fails the test if the click opened no Form2 or more than one.
        Return Application.OpenForms.OfType(Of Form2)().Single()
    End Function

    <Fact>
    Public Sub StartShowsPictureAtTopLeft()
        Assert.Equal(New Drawing.Point(0, 0), Main.Location)
        Assert.Equal(New Drawing.Size(100, 80), Main.PictureBox1.Image.Size)
        Assert.Equal(0, CInt(Module1.wahl))
    End Sub

    <Fact>
    Public Sub EachOptionSetsItsSizeMode()
        For i As Integer = 0 To 4
            Options()(i).PerformClick()
            Application.DoEvents()
            Assert.Equal(Modes(i), Main.PictureBox1.SizeMode)
            ' Text1 is expected to hold the option's text with "Stretch" written as "Strech".
            Assert.Equal(Options()(i).Text.Replace("Stretch", "Strech"), Main.Text1.Text)
            ' wahl counts options from 1, so option3 gives 3.
            Assert.Equal(i + 1, CInt(Module1.wahl))
        Next
    End Sub

    <Fact>
    Public Sub CodeShowsWholeFileWithNoModeChosen()
        Dim code As Form2 = OpenCode()
        Assert.Equal("Code", code.Text)
        ' With no option clicked, wahl is 0 and the whole file's text is expected.
        Assert.Equal(IO.File.ReadAllText(curdir & "/picturbox.rtf"), code.RichTextBox2.Text)
    End Sub

    <Fact>
    Public Sub EachModeExcerptHoldsOnlyItsOwnHandler()
        For i As Integer = 0 To 4
            Options()(i).PerformClick()
            Dim text As String = OpenCode().RichTextBox2.Text
            For j As Integer = 0 To 4
                ' For i = 1, only the AutoSize line and "wahl = 2" may appear.
                Assert.Equal(i = j, text.Contains("PictureBoxSizeMode." & Modes(j).ToString() & vbLf))
                Assert.Equal(i = j, text.Contains("wahl = " & (j + 1)))
            Next
            Assert.Contains("Private Sub Form1_Load", text)
            Assert.Contains("End Namespace", text)
            LeaveCode(Application.OpenForms.OfType(Of Form2)().Single())
        Next
    End Sub

    <Fact>
    Public Sub LeavingCodeClosesItAndResetsChoice()
        Main.option5.PerformClick()
        Dim code As Form2 = OpenCode()
        LeaveCode(code)
        Assert.True(code.IsDisposed)
        ' Leaving resets the choice from 5 to 0.
        Assert.Equal(0, CInt(Module1.wahl))

        ' Closed as by its close button, while RichTextBox2 has the focus.
        code = OpenCode()
        code.RichTextBox2.Focus()
        Application.DoEvents()
        code.Close()
        Assert.True(code.IsDisposed)
    End Sub
End Class
