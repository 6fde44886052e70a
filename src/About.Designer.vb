<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Text = "Write a clear title that says what the reader gains, and a short summary that makes people want to read on." & vbCrLf & _
            "Choose a few keywords that people really search for, and use them in the title and the text." & vbCrLf & _
            "Give useful, original content: directories and readers both pass over thin articles." & vbCrLf & _
            "End with a short bio that says who you are and links back to your website: that link brings the visitors." & vbCrLf & _
            "Submit the same article to several directories, and write new articles regularly."
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 300)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "About"
        Me.Text = "How to drive traffic from articles"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
