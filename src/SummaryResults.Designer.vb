<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SummaryResults
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.strengthbox = New System.Windows.Forms.PictureBox()
        CType(Me.strengthbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'strengthbox
        '
        Me.strengthbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.strengthbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.strengthbox.Location = New System.Drawing.Point(0, 0)
        Me.strengthbox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.strengthbox.Name = "strengthbox"
        Me.strengthbox.Size = New System.Drawing.Size(464, 718)
        Me.strengthbox.TabIndex = 2
        Me.strengthbox.TabStop = False
        '
        'SummaryResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(464, 718)
        Me.Controls.Add(Me.strengthbox)
        Me.ForeColor = System.Drawing.Color.Silver
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "SummaryResults"
        Me.Text = "Quick Results"
        CType(Me.strengthbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents strengthbox As System.Windows.Forms.PictureBox
End Class
