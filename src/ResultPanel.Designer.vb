<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultPanel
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
        Me.QresultMain_Panel = New System.Windows.Forms.Panel()
        Me.QresultBot_Panel = New System.Windows.Forms.Panel()
        Me.QresultTop_Panel = New System.Windows.Forms.Panel()
        Me.RTF1 = New System.Windows.Forms.RichTextBox()
        Me.QresultMain_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'QresultMain_Panel
        '
        Me.QresultMain_Panel.AutoScroll = True
        Me.QresultMain_Panel.BackColor = System.Drawing.Color.White
        Me.QresultMain_Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QresultMain_Panel.Controls.Add(Me.QresultBot_Panel)
        Me.QresultMain_Panel.Location = New System.Drawing.Point(43, 32)
        Me.QresultMain_Panel.Name = "QresultMain_Panel"
        Me.QresultMain_Panel.Size = New System.Drawing.Size(818, 551)
        Me.QresultMain_Panel.TabIndex = 5
        '
        'QresultBot_Panel
        '
        Me.QresultBot_Panel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.QresultBot_Panel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.QresultBot_Panel.Location = New System.Drawing.Point(0, 524)
        Me.QresultBot_Panel.Name = "QresultBot_Panel"
        Me.QresultBot_Panel.Size = New System.Drawing.Size(818, 27)
        Me.QresultBot_Panel.TabIndex = 0
        '
        'QresultTop_Panel
        '
        Me.QresultTop_Panel.AutoScroll = True
        Me.QresultTop_Panel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.QresultTop_Panel.Location = New System.Drawing.Point(43, 1)
        Me.QresultTop_Panel.Name = "QresultTop_Panel"
        Me.QresultTop_Panel.Size = New System.Drawing.Size(821, 25)
        Me.QresultTop_Panel.TabIndex = 4
        '
        'RTF1
        '
        Me.RTF1.BackColor = System.Drawing.SystemColors.Window
        Me.RTF1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTF1.Location = New System.Drawing.Point(43, 8)
        Me.RTF1.Name = "RTF1"
        Me.RTF1.Size = New System.Drawing.Size(818, 435)
        Me.RTF1.TabIndex = 3
        Me.RTF1.Text = ""
        Me.RTF1.Visible = False
        '
        'ResultPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(952, 585)
        Me.Controls.Add(Me.QresultMain_Panel)
        Me.Controls.Add(Me.QresultTop_Panel)
        Me.Controls.Add(Me.RTF1)
        Me.Name = "ResultPanel"
        Me.Text = "Results"
        Me.QresultMain_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents QresultMain_Panel As Panel
    Friend WithEvents QresultBot_Panel As Panel
    Friend WithEvents RTF1 As RichTextBox
    Friend WithEvents QresultTop_Panel As Panel
End Class
