<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditArtData
    Inherits ART.EditMyData

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'EditArtData
        '
        Me.ClientSize = New System.Drawing.Size(560, 620)
        Me.Name = "EditArtData"
        Me.Text = "Edit My Article"
        Me.ResumeLayout(False)

    End Sub

End Class
