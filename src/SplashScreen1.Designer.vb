<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Title_Label As System.Windows.Forms.Label
    Friend WithEvents Version_Label As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Title_Label = New System.Windows.Forms.Label()
        Me.Version_Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Title_Label
        '
        Me.Title_Label.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Title_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Title_Label.Name = "Title_Label"
        Me.Title_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Version_Label
        '
        Me.Version_Label.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Version_Label.Name = "Version_Label"
        Me.Version_Label.Size = New System.Drawing.Size(400, 40)
        Me.Version_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplashScreen1
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.ControlBox = False
        Me.Controls.Add(Me.Title_Label)
        Me.Controls.Add(Me.Version_Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "SplashScreen1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

End Class
