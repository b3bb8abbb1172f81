Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.option1 = New System.Windows.Forms.RadioButton()
        Me.option2 = New System.Windows.Forms.RadioButton()
        Me.option3 = New System.Windows.Forms.RadioButton()
        Me.CodeErscheinung = New System.Windows.Forms.Button()
        Me.option4 = New System.Windows.Forms.RadioButton()
        Me.option5 = New System.Windows.Forms.RadioButton()
        Me.Button = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog2"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(148, 131)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'option1
        '
        Me.option1.AutoSize = True
        Me.option1.Location = New System.Drawing.Point(594, 18)
        Me.option1.Name = "option1"
        Me.option1.Size = New System.Drawing.Size(88, 17)
        Me.option1.TabIndex = 49
        Me.option1.TabStop = True
        Me.option1.Text = "StretchImage"
        Me.option1.UseVisualStyleBackColor = True
        '
        'option2
        '
        Me.option2.AutoSize = True
        Me.option2.Location = New System.Drawing.Point(594, 41)
        Me.option2.Name = "option2"
        Me.option2.Size = New System.Drawing.Size(67, 17)
        Me.option2.TabIndex = 50
        Me.option2.TabStop = True
        Me.option2.Text = "AutoSize"
        Me.option2.UseVisualStyleBackColor = True
        '
        'option3
        '
        Me.option3.AutoSize = True
        Me.option3.Location = New System.Drawing.Point(594, 64)
        Me.option3.Name = "option3"
        Me.option3.Size = New System.Drawing.Size(85, 17)
        Me.option3.TabIndex = 51
        Me.option3.TabStop = True
        Me.option3.Text = "CenterImage"
        Me.option3.UseVisualStyleBackColor = True
        '
        'CodeErscheinung
        '
        Me.CodeErscheinung.Location = New System.Drawing.Point(679, 279)
        Me.CodeErscheinung.Name = "CodeErscheinung"
        Me.CodeErscheinung.Size = New System.Drawing.Size(45, 28)
        Me.CodeErscheinung.TabIndex = 52
        Me.CodeErscheinung.Text = "Code"
        Me.CodeErscheinung.UseVisualStyleBackColor = True
        '
        'option4
        '
        Me.option4.AutoSize = True
        Me.option4.Location = New System.Drawing.Point(594, 87)
        Me.option4.Name = "option4"
        Me.option4.Size = New System.Drawing.Size(58, 17)
        Me.option4.TabIndex = 53
        Me.option4.TabStop = True
        Me.option4.Text = "Normal"
        Me.option4.UseVisualStyleBackColor = True
        '
        'option5
        '
        Me.option5.AutoSize = True
        Me.option5.Location = New System.Drawing.Point(594, 110)
        Me.option5.Name = "option5"
        Me.option5.Size = New System.Drawing.Size(52, 17)
        Me.option5.TabIndex = 54
        Me.option5.TabStop = True
        Me.option5.Text = "Zoom"
        Me.option5.UseVisualStyleBackColor = True
        '
        'Button
        '
        Me.Button.Location = New System.Drawing.Point(594, 329)
        Me.Button.Name = "Button"
        Me.Button.Size = New System.Drawing.Size(130, 28)
        Me.Button.TabIndex = 55
        Me.Button.Text = "Ende"
        Me.Button.UseVisualStyleBackColor = True
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(573, 203)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(151, 20)
        Me.Text1.TabIndex = 0
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(748, 369)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Button)
        Me.Controls.Add(Me.option5)
        Me.Controls.Add(Me.option4)
        Me.Controls.Add(Me.CodeErscheinung)
        Me.Controls.Add(Me.option3)
        Me.Controls.Add(Me.option2)
        Me.Controls.Add(Me.option1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents Text As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents option1 As System.Windows.Forms.RadioButton
    Friend WithEvents option2 As System.Windows.Forms.RadioButton
    Friend WithEvents option3 As System.Windows.Forms.RadioButton
    Friend WithEvents CodeErscheinung As System.Windows.Forms.Button
    Friend WithEvents option4 As System.Windows.Forms.RadioButton
    Friend WithEvents option5 As System.Windows.Forms.RadioButton
    Friend WithEvents Button As System.Windows.Forms.Button
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
End Class
End Namespace
