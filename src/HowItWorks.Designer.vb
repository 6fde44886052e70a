<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HowItWorks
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
        Me.TextBox1.Text = "1. Press Edit My Personal Data and Edit My Article once, fill in your details and your article, and save." & vbCrLf & _
            "2. Choose a website from the list, or type its address in the box at the top and press Go." & vbCrLf & _
            "3. When the page has loaded, ART fills in its fields from your data and your article." & vbCrLf & _
            "4. Check the fields. If the page changed them, press Refill My Personal Data or Refill My Article." & vbCrLf & _
            "5. Submit the form on the page itself." & vbCrLf & _
            "Add / Delete website keeps the list of websites."
        '
        'HowItWorks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 300)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "HowItWorks"
        Me.Text = "How it works ?"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
