<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectInformation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectInformation))
        Me.ProjectTitle_Box = New System.Windows.Forms.TextBox()
        Me.ProjectTitle_Label = New System.Windows.Forms.Label()
        Me.Company_Box = New System.Windows.Forms.TextBox()
        Me.Company_Label = New System.Windows.Forms.Label()
        Me.Prepared_Box = New System.Windows.Forms.TextBox()
        Me.Prepared_Label = New System.Windows.Forms.Label()
        Me.Phone_Box = New System.Windows.Forms.TextBox()
        Me.Phone_Label = New System.Windows.Forms.Label()
        Me.Email_Box = New System.Windows.Forms.TextBox()
        Me.Email_Label = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ProjectTitle_Box
        '
        Me.ProjectTitle_Box.BackColor = System.Drawing.Color.White
        Me.ProjectTitle_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectTitle_Box.Location = New System.Drawing.Point(90, 20)
        Me.ProjectTitle_Box.MaxLength = 200
        Me.ProjectTitle_Box.Name = "ProjectTitle_Box"
        Me.ProjectTitle_Box.Size = New System.Drawing.Size(325, 21)
        Me.ProjectTitle_Box.TabIndex = 22
        Me.ProjectTitle_Box.Text = " "
        '
        'ProjectTitle_Label
        '
        Me.ProjectTitle_Label.AutoSize = True
        Me.ProjectTitle_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectTitle_Label.ForeColor = System.Drawing.Color.Black
        Me.ProjectTitle_Label.Location = New System.Drawing.Point(12, 23)
        Me.ProjectTitle_Label.Name = "ProjectTitle_Label"
        Me.ProjectTitle_Label.Size = New System.Drawing.Size(76, 17)
        Me.ProjectTitle_Label.TabIndex = 23
        Me.ProjectTitle_Label.Text = "Project Title"
        '
        'Company_Box
        '
        Me.Company_Box.BackColor = System.Drawing.Color.White
        Me.Company_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Company_Box.Location = New System.Drawing.Point(90, 47)
        Me.Company_Box.MaxLength = 200
        Me.Company_Box.Name = "Company_Box"
        Me.Company_Box.Size = New System.Drawing.Size(325, 21)
        Me.Company_Box.TabIndex = 24
        Me.Company_Box.Text = " "
        '
        'Company_Label
        '
        Me.Company_Label.AutoSize = True
        Me.Company_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Company_Label.ForeColor = System.Drawing.Color.Black
        Me.Company_Label.Location = New System.Drawing.Point(12, 50)
        Me.Company_Label.Name = "Company_Label"
        Me.Company_Label.Size = New System.Drawing.Size(63, 17)
        Me.Company_Label.TabIndex = 25
        Me.Company_Label.Text = "Company"
        '
        'Prepared_Box
        '
        Me.Prepared_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prepared_Box.Location = New System.Drawing.Point(90, 74)
        Me.Prepared_Box.MaxLength = 100
        Me.Prepared_Box.Name = "Prepared_Box"
        Me.Prepared_Box.Size = New System.Drawing.Size(325, 21)
        Me.Prepared_Box.TabIndex = 27
        Me.Prepared_Box.Text = " "
        '
        'Prepared_Label
        '
        Me.Prepared_Label.AutoSize = True
        Me.Prepared_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prepared_Label.ForeColor = System.Drawing.Color.Black
        Me.Prepared_Label.Location = New System.Drawing.Point(12, 77)
        Me.Prepared_Label.Name = "Prepared_Label"
        Me.Prepared_Label.Size = New System.Drawing.Size(80, 17)
        Me.Prepared_Label.TabIndex = 26
        Me.Prepared_Label.Text = "Prepared by"
        '
        'Phone_Box
        '
        Me.Phone_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Phone_Box.Location = New System.Drawing.Point(90, 101)
        Me.Phone_Box.MaxLength = 20
        Me.Phone_Box.Name = "Phone_Box"
        Me.Phone_Box.Size = New System.Drawing.Size(325, 21)
        Me.Phone_Box.TabIndex = 29
        Me.Phone_Box.Text = " "
        '
        'Phone_Label
        '
        Me.Phone_Label.AutoSize = True
        Me.Phone_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Phone_Label.ForeColor = System.Drawing.Color.Black
        Me.Phone_Label.Location = New System.Drawing.Point(12, 104)
        Me.Phone_Label.Name = "Phone_Label"
        Me.Phone_Label.Size = New System.Drawing.Size(44, 17)
        Me.Phone_Label.TabIndex = 28
        Me.Phone_Label.Text = "Phone"
        '
        'Email_Box
        '
        Me.Email_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Email_Box.Location = New System.Drawing.Point(90, 128)
        Me.Email_Box.MaxLength = 60
        Me.Email_Box.Name = "Email_Box"
        Me.Email_Box.Size = New System.Drawing.Size(325, 21)
        Me.Email_Box.TabIndex = 30
        Me.Email_Box.Text = " "
        '
        'Email_Label
        '
        Me.Email_Label.AutoSize = True
        Me.Email_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Email_Label.ForeColor = System.Drawing.Color.Black
        Me.Email_Label.Location = New System.Drawing.Point(12, 131)
        Me.Email_Label.Name = "Email_Label"
        Me.Email_Label.Size = New System.Drawing.Size(39, 17)
        Me.Email_Label.TabIndex = 31
        Me.Email_Label.Text = "Email"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Coral
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.Black
        Me.cmdOK.Location = New System.Drawing.Point(15, 167)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(400, 44)
        Me.cmdOK.TabIndex = 32
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'ProjectInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(435, 223)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Email_Box)
        Me.Controls.Add(Me.Email_Label)
        Me.Controls.Add(Me.Phone_Box)
        Me.Controls.Add(Me.Phone_Label)
        Me.Controls.Add(Me.Prepared_Box)
        Me.Controls.Add(Me.Prepared_Label)
        Me.Controls.Add(Me.Company_Box)
        Me.Controls.Add(Me.Company_Label)
        Me.Controls.Add(Me.ProjectTitle_Box)
        Me.Controls.Add(Me.ProjectTitle_Label)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProjectInformation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Project Information"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProjectTitle_Box As Windows.Forms.TextBox
    Friend WithEvents ProjectTitle_Label As Windows.Forms.Label
    Friend WithEvents Company_Box As Windows.Forms.TextBox
    Friend WithEvents Company_Label As Windows.Forms.Label
    Friend WithEvents Prepared_Box As Windows.Forms.TextBox
    Friend WithEvents Prepared_Label As Windows.Forms.Label
    Friend WithEvents Phone_Box As Windows.Forms.TextBox
    Friend WithEvents Phone_Label As Windows.Forms.Label
    Friend WithEvents Email_Box As Windows.Forms.TextBox
    Friend WithEvents Email_Label As Windows.Forms.Label
    Friend WithEvents cmdOK As Windows.Forms.Button
End Class
