<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Splitting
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
        Me.Split_Label = New System.Windows.Forms.Label()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option6 = New System.Windows.Forms.RadioButton()
        Me.Result_Label = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Split_Label
        '
        Me.Split_Label.AutoSize = True
        Me.Split_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Split_Label.ForeColor = System.Drawing.Color.Blue
        Me.Split_Label.Location = New System.Drawing.Point(9, 9)
        Me.Split_Label.Name = "Split_Label"
        Me.Split_Label.TabIndex = 0
        Me.Split_Label.Text = "INSTALLATION CASE OF THE ANCHORS"
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.Checked = True
        Me.Option1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Option1.Location = New System.Drawing.Point(21, 36)
        Me.Option1.Name = "Option1"
        Me.Option1.TabIndex = 1
        Me.Option1.Text = "Cast-in anchor, not torqued"
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Option2.Location = New System.Drawing.Point(21, 60)
        Me.Option2.Name = "Option2"
        Me.Option2.TabIndex = 2
        Me.Option2.Text = "Cast-in anchor, torqued"
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Option3.Location = New System.Drawing.Point(21, 84)
        Me.Option3.Name = "Option3"
        Me.Option3.TabIndex = 3
        Me.Option3.Text = "Post-installed undercut or screw anchor"
        '
        'Option4
        '
        Me.Option4.AutoSize = True
        Me.Option4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Option4.Location = New System.Drawing.Point(21, 108)
        Me.Option4.Name = "Option4"
        Me.Option4.TabIndex = 4
        Me.Option4.Text = "Post-installed torque-controlled expansion anchor"
        '
        'Option5
        '
        Me.Option5.AutoSize = True
        Me.Option5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Option5.Location = New System.Drawing.Point(21, 132)
        Me.Option5.Name = "Option5"
        Me.Option5.TabIndex = 5
        Me.Option5.Text = "Post-installed displacement-controlled expansion anchor"
        '
        'Option6
        '
        Me.Option6.AutoSize = True
        Me.Option6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Option6.Location = New System.Drawing.Point(21, 156)
        Me.Option6.Name = "Option6"
        Me.Option6.TabIndex = 6
        Me.Option6.Text = "Post-installed adhesive anchor"
        '
        'Result_Label
        '
        Me.Result_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Result_Label.Location = New System.Drawing.Point(21, 190)
        Me.Result_Label.Name = "Result_Label"
        Me.Result_Label.Size = New System.Drawing.Size(470, 20)
        Me.Result_Label.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(12, 220)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(230, 42)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Check"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.cmdOK.Location = New System.Drawing.Point(250, 220)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(258, 42)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Splitting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(520, 274)
        Me.Controls.Add(Me.Split_Label)
        Me.Controls.Add(Me.Option1)
        Me.Controls.Add(Me.Option2)
        Me.Controls.Add(Me.Option3)
        Me.Controls.Add(Me.Option4)
        Me.Controls.Add(Me.Option5)
        Me.Controls.Add(Me.Option6)
        Me.Controls.Add(Me.Result_Label)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdOK)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Splitting"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Splitting"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Split_Label As System.Windows.Forms.Label
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents Option5 As System.Windows.Forms.RadioButton
    Friend WithEvents Option6 As System.Windows.Forms.RadioButton
    Friend WithEvents Result_Label As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
