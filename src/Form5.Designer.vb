<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Question_Label = New System.Windows.Forms.Label()
        Me.Yes_Button = New System.Windows.Forms.Button()
        Me.No_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Question_Label.AutoSize = True
        Me.Question_Label.Location = New System.Drawing.Point(12, 20)
        Me.Question_Label.Name = "Question_Label"
        Me.Question_Label.Text = "Do you want to save the changes to this project?"
        Me.Yes_Button.Location = New System.Drawing.Point(70, 60)
        Me.Yes_Button.Name = "Yes_Button"
        Me.Yes_Button.Size = New System.Drawing.Size(75, 25)
        Me.Yes_Button.Text = "Yes"
        Me.No_Button.Location = New System.Drawing.Point(151, 60)
        Me.No_Button.Name = "No_Button"
        Me.No_Button.Size = New System.Drawing.Size(75, 25)
        Me.No_Button.Text = "No"
        Me.Cancel_Button.Location = New System.Drawing.Point(232, 60)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 25)
        Me.Cancel_Button.Text = "Cancel"
        Me.Controls.Add(Me.Cancel_Button)
        Me.AcceptButton = Me.Yes_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(320, 100)
        Me.Controls.Add(Me.Question_Label)
        Me.Controls.Add(Me.Yes_Button)
        Me.Controls.Add(Me.No_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form5"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save Changes"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Question_Label As System.Windows.Forms.Label
    Friend WithEvents Yes_Button As System.Windows.Forms.Button
    Friend WithEvents No_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
