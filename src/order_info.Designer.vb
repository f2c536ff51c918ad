<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class order_info
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(order_info))
        Label1 = New Label()
        Label2 = New Label()
        TextBox1 = New TextBox()
        TextBox2 = New TextBox()
        Label3 = New Label()
        Button1 = New Button()
        Button2 = New Button()
        Button3 = New Button()
        GroupBox1 = New GroupBox()
        GroupBox2 = New GroupBox()
        Label5 = New Label()
        Label6 = New Label()
        TextBox4 = New TextBox()
        GroupBox1.SuspendLayout()
        GroupBox2.SuspendLayout()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        Label1.ForeColor = Drawing.Color.Black
        Label1.Location = New Point(7, 36)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(370, 25)
        Label1.TabIndex = 0
        Label1.Text = "Please enter your order information below"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        Label2.ForeColor = Drawing.Color.Black
        Label2.Location = New Point(7, 77)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(92, 25)
        Label2.TabIndex = 1
        Label2.Text = "Order ID:"
        ' 
        ' TextBox1
        ' 
        TextBox1.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        TextBox1.Location = New Point(124, 72)
        TextBox1.Margin = New Padding(4, 5, 4, 5)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(183, 30)
        TextBox1.TabIndex = 2
        ' 
        ' TextBox2
        ' 
        TextBox2.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        TextBox2.Location = New Point(124, 112)
        TextBox2.Margin = New Padding(4, 5, 4, 5)
        TextBox2.Name = "TextBox2"
        TextBox2.Size = New Size(183, 30)
        TextBox2.TabIndex = 4
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        Label3.ForeColor = Drawing.Color.Black
        Label3.Location = New Point(7, 117)
        Label3.Margin = New Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(142, 25)
        Label3.TabIndex = 3
        Label3.Text = "Security Code:"
        ' 
        ' Button1
        ' 
        Button1.BackColor = Color.FromArgb(CByte(92), CByte(115), CByte(109))
        Button1.FlatAppearance.BorderColor = Color.FromArgb(CByte(92), CByte(115), CByte(109))
        Button1.FlatStyle = FlatStyle.Flat
        Button1.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CByte(0))
        Button1.ForeColor = Drawing.Color.Black
        Button1.Location = New Point(63, 157)
        Button1.Margin = New Padding(4, 5, 4, 5)
        Button1.Name = "Button1"
        Button1.Size = New Size(188, 38)
        Button1.TabIndex = 5
        Button1.Text = "Submit"
        Button1.UseVisualStyleBackColor = False
        ' 
        ' Button2
        ' 
        Button2.BackColor = Color.FromArgb(CByte(92), CByte(115), CByte(109))
        Button2.FlatAppearance.BorderColor = Color.FromArgb(CByte(92), CByte(115), CByte(109))
        Button2.FlatStyle = FlatStyle.Flat
        Button2.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CByte(0))
        Button2.ForeColor = Drawing.Color.Black
        Button2.Location = New Point(51, 117)
        Button2.Margin = New Padding(4, 5, 4, 5)
        Button2.Name = "Button2"
        Button2.Size = New Size(188, 38)
        Button2.TabIndex = 6
        Button2.Text = "Start Trial"
        Button2.UseVisualStyleBackColor = False
        ' 
        ' Button3
        ' 
        Button3.BackColor = Color.FromArgb(CByte(92), CByte(115), CByte(109))
        Button3.FlatAppearance.BorderColor = Color.FromArgb(CByte(92), CByte(115), CByte(109))
        Button3.FlatStyle = FlatStyle.Flat
        Button3.ForeColor = Drawing.Color.Black
        Button3.Location = New Point(247, 249)
        Button3.Margin = New Padding(4, 5, 4, 5)
        Button3.Name = "Button3"
        Button3.Size = New Size(188, 38)
        Button3.TabIndex = 8
        Button3.Text = "Exit Quick Anchor"
        Button3.UseVisualStyleBackColor = False
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(Label1)
        GroupBox1.Controls.Add(TextBox2)
        GroupBox1.Controls.Add(Label2)
        GroupBox1.Controls.Add(TextBox1)
        GroupBox1.Controls.Add(Label3)
        GroupBox1.Controls.Add(Button1)
        GroupBox1.Font = New Drawing.Font("Microsoft Sans Serif", 14.25F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CByte(0))
        GroupBox1.ForeColor = Color.FromArgb(CByte(124), CByte(86), CByte(53))
        GroupBox1.Location = New Point(10, 22)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(342, 211)
        GroupBox1.TabIndex = 10
        GroupBox1.TabStop = False
        GroupBox1.Text = "Register Your License"
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Controls.Add(Label5)
        GroupBox2.Controls.Add(Label6)
        GroupBox2.Controls.Add(TextBox4)
        GroupBox2.Controls.Add(Button2)
        GroupBox2.Font = New Drawing.Font("Microsoft Sans Serif", 14.25F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CByte(0))
        GroupBox2.ForeColor = Color.FromArgb(CByte(124), CByte(86), CByte(53))
        GroupBox2.Location = New Point(363, 22)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New Size(305, 211)
        GroupBox2.TabIndex = 11
        GroupBox2.TabStop = False
        GroupBox2.Text = "Try Quick Anchor for 14 Days"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        Label5.ForeColor = Drawing.Color.Black
        Label5.Location = New Point(7, 36)
        Label5.Margin = New Padding(4, 0, 4, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(346, 25)
        Label5.TabIndex = 0
        Label5.Text = "Please enter your email address below"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        Label6.ForeColor = Drawing.Color.Black
        Label6.Location = New Point(7, 77)
        Label6.Margin = New Padding(4, 0, 4, 0)
        Label6.Name = "Label6"
        Label6.Size = New Size(66, 25)
        Label6.TabIndex = 1
        Label6.Text = "Email:"
        ' 
        ' TextBox4
        ' 
        TextBox4.Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        TextBox4.Location = New Point(65, 74)
        TextBox4.Margin = New Padding(4, 5, 4, 5)
        TextBox4.Name = "TextBox4"
        TextBox4.Size = New Size(183, 30)
        TextBox4.TabIndex = 2
        ' 
        ' order_info
        ' 
        AutoScaleDimensions = New SizeF(12F, 25F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(178), CByte(178), CByte(178))
        ClientSize = New Size(678, 293)
        Controls.Add(GroupBox2)
        Controls.Add(GroupBox1)
        Controls.Add(Button3)
        Font = New Drawing.Font("Microsoft Sans Serif", 12F, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CByte(0))
        Icon = CType(resources.GetObject("$this.Icon"), Drawing.Icon)
        Margin = New Padding(4, 5, 4, 5)
        MaximumSize = New Size(700, 340)
        MinimumSize = New Size(385, 340)
        Name = "order_info"
        ShowInTaskbar = False
        SizeGripStyle = SizeGripStyle.Hide
        StartPosition = FormStartPosition.CenterScreen
        Text = "Quick Anchor Order Information"
        TopMost = True
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox4 As TextBox
End Class
