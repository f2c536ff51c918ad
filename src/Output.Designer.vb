Imports System
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class Output
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Output))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.simp_LastIconButton = New System.Windows.Forms.Button()
        Me.simp_NextIconButton = New System.Windows.Forms.Button()
        Me.simp_PreviousIconButton = New System.Windows.Forms.Button()
        Me.simp_FirstIconButton = New System.Windows.Forms.Button()
        Me.LastIconButton = New System.Windows.Forms.Button()
        Me.NextIconButton = New System.Windows.Forms.Button()
        Me.PreviousIconButton = New System.Windows.Forms.Button()
        Me.FirstIconButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.PreviousButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.LastButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.simp_PrintButton = New System.Windows.Forms.Button()
        Me.SimpleOutputButton = New System.Windows.Forms.Button()
        Me.DetailedOutputButton = New System.Windows.Forms.Button()
        Me.simp_LastButton = New System.Windows.Forms.Button()
        Me.simp_NextButton = New System.Windows.Forms.Button()
        Me.simp_PreviousButton = New System.Windows.Forms.Button()
        Me.simp_FirstButton = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.simp_LastIconButton)
        Me.Panel1.Controls.Add(Me.simp_NextIconButton)
        Me.Panel1.Controls.Add(Me.simp_PreviousIconButton)
        Me.Panel1.Controls.Add(Me.simp_FirstIconButton)
        Me.Panel1.Controls.Add(Me.LastIconButton)
        Me.Panel1.Controls.Add(Me.NextIconButton)
        Me.Panel1.Controls.Add(Me.PreviousIconButton)
        Me.Panel1.Controls.Add(Me.FirstIconButton)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(16, 119)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1133, 668)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(939, 1264)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "9"
        '
        'simp_LastIconButton
        '
        Me.simp_LastIconButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_LastIconButton.Location = New System.Drawing.Point(907, 1322)
        Me.simp_LastIconButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_LastIconButton.Name = "simp_LastIconButton"
        Me.simp_LastIconButton.Size = New System.Drawing.Size(53, 31)
        Me.simp_LastIconButton.TabIndex = 13
        Me.simp_LastIconButton.Text = ">>"
        Me.simp_LastIconButton.UseVisualStyleBackColor = True
        '
        'simp_NextIconButton
        '
        Me.simp_NextIconButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_NextIconButton.Location = New System.Drawing.Point(845, 1322)
        Me.simp_NextIconButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_NextIconButton.Name = "simp_NextIconButton"
        Me.simp_NextIconButton.Size = New System.Drawing.Size(53, 31)
        Me.simp_NextIconButton.TabIndex = 12
        Me.simp_NextIconButton.Text = ">"
        Me.simp_NextIconButton.UseVisualStyleBackColor = True
        '
        'simp_PreviousIconButton
        '
        Me.simp_PreviousIconButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_PreviousIconButton.Location = New System.Drawing.Point(784, 1322)
        Me.simp_PreviousIconButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_PreviousIconButton.Name = "simp_PreviousIconButton"
        Me.simp_PreviousIconButton.Size = New System.Drawing.Size(53, 31)
        Me.simp_PreviousIconButton.TabIndex = 11
        Me.simp_PreviousIconButton.Text = "<"
        Me.simp_PreviousIconButton.UseVisualStyleBackColor = True
        '
        'simp_FirstIconButton
        '
        Me.simp_FirstIconButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_FirstIconButton.Location = New System.Drawing.Point(723, 1322)
        Me.simp_FirstIconButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_FirstIconButton.Name = "simp_FirstIconButton"
        Me.simp_FirstIconButton.Size = New System.Drawing.Size(53, 31)
        Me.simp_FirstIconButton.TabIndex = 10
        Me.simp_FirstIconButton.Text = "<<"
        Me.simp_FirstIconButton.UseVisualStyleBackColor = True
        '
        'LastIconButton
        '
        Me.LastIconButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastIconButton.Location = New System.Drawing.Point(907, 1322)
        Me.LastIconButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LastIconButton.Name = "LastIconButton"
        Me.LastIconButton.Size = New System.Drawing.Size(53, 31)
        Me.LastIconButton.TabIndex = 5
        Me.LastIconButton.Text = ">>"
        Me.LastIconButton.UseVisualStyleBackColor = True
        Me.LastIconButton.Visible = False
        '
        'NextIconButton
        '
        Me.NextIconButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextIconButton.Location = New System.Drawing.Point(845, 1322)
        Me.NextIconButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NextIconButton.Name = "NextIconButton"
        Me.NextIconButton.Size = New System.Drawing.Size(53, 31)
        Me.NextIconButton.TabIndex = 4
        Me.NextIconButton.Text = ">"
        Me.NextIconButton.UseVisualStyleBackColor = True
        Me.NextIconButton.Visible = False
        '
        'PreviousIconButton
        '
        Me.PreviousIconButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousIconButton.Location = New System.Drawing.Point(784, 1322)
        Me.PreviousIconButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PreviousIconButton.Name = "PreviousIconButton"
        Me.PreviousIconButton.Size = New System.Drawing.Size(53, 31)
        Me.PreviousIconButton.TabIndex = 3
        Me.PreviousIconButton.Text = "<"
        Me.PreviousIconButton.UseVisualStyleBackColor = True
        Me.PreviousIconButton.Visible = False
        '
        'FirstIconButton
        '
        Me.FirstIconButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstIconButton.Location = New System.Drawing.Point(723, 1322)
        Me.FirstIconButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FirstIconButton.Name = "FirstIconButton"
        Me.FirstIconButton.Size = New System.Drawing.Size(53, 31)
        Me.FirstIconButton.TabIndex = 2
        Me.FirstIconButton.Text = "<<"
        Me.FirstIconButton.UseVisualStyleBackColor = True
        Me.FirstIconButton.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(939, 1264)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "9"
        Me.Label1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(11, 10)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1088, 1354)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'FirstButton
        '
        Me.FirstButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstButton.Location = New System.Drawing.Point(577, 76)
        Me.FirstButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(127, 37)
        Me.FirstButton.TabIndex = 1
        Me.FirstButton.Text = "First Page"
        Me.FirstButton.UseVisualStyleBackColor = True
        Me.FirstButton.Visible = False
        '
        'PreviousButton
        '
        Me.PreviousButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousButton.Location = New System.Drawing.Point(712, 76)
        Me.PreviousButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PreviousButton.Name = "PreviousButton"
        Me.PreviousButton.Size = New System.Drawing.Size(127, 37)
        Me.PreviousButton.TabIndex = 2
        Me.PreviousButton.Text = "Previous Page"
        Me.PreviousButton.UseVisualStyleBackColor = True
        Me.PreviousButton.Visible = False
        '
        'NextButton
        '
        Me.NextButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextButton.Location = New System.Drawing.Point(847, 76)
        Me.NextButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(127, 37)
        Me.NextButton.TabIndex = 3
        Me.NextButton.Text = "Next Page"
        Me.NextButton.UseVisualStyleBackColor = True
        Me.NextButton.Visible = False
        '
        'LastButton
        '
        Me.LastButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastButton.Location = New System.Drawing.Point(981, 76)
        Me.LastButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LastButton.Name = "LastButton"
        Me.LastButton.Size = New System.Drawing.Size(127, 37)
        Me.LastButton.TabIndex = 4
        Me.LastButton.Text = "Last Page"
        Me.LastButton.UseVisualStyleBackColor = True
        Me.LastButton.Visible = False
        '
        'PrintButton
        '
        Me.PrintButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(27, 76)
        Me.PrintButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(127, 37)
        Me.PrintButton.TabIndex = 5
        Me.PrintButton.Text = "Print"
        Me.PrintButton.UseVisualStyleBackColor = True
        Me.PrintButton.Visible = False
        '
        'simp_PrintButton
        '
        Me.simp_PrintButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_PrintButton.Location = New System.Drawing.Point(27, 76)
        Me.simp_PrintButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_PrintButton.Name = "simp_PrintButton"
        Me.simp_PrintButton.Size = New System.Drawing.Size(127, 37)
        Me.simp_PrintButton.TabIndex = 6
        Me.simp_PrintButton.Text = "Print"
        Me.simp_PrintButton.UseVisualStyleBackColor = True
        '
        'SimpleOutputButton
        '
        Me.SimpleOutputButton.Font = New System.Drawing.Font("Times New Roman", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleOutputButton.Location = New System.Drawing.Point(207, 12)
        Me.SimpleOutputButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SimpleOutputButton.Name = "SimpleOutputButton"
        Me.SimpleOutputButton.Size = New System.Drawing.Size(333, 43)
        Me.SimpleOutputButton.TabIndex = 8
        Me.SimpleOutputButton.Text = "Simple Output"
        Me.SimpleOutputButton.UseVisualStyleBackColor = True
        '
        'DetailedOutputButton
        '
        Me.DetailedOutputButton.Font = New System.Drawing.Font("Times New Roman", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailedOutputButton.Location = New System.Drawing.Point(609, 12)
        Me.DetailedOutputButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DetailedOutputButton.Name = "DetailedOutputButton"
        Me.DetailedOutputButton.Size = New System.Drawing.Size(333, 43)
        Me.DetailedOutputButton.TabIndex = 7
        Me.DetailedOutputButton.Text = "Detailed Output"
        Me.DetailedOutputButton.UseVisualStyleBackColor = True
        '
        'simp_LastButton
        '
        Me.simp_LastButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_LastButton.Location = New System.Drawing.Point(981, 76)
        Me.simp_LastButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_LastButton.Name = "simp_LastButton"
        Me.simp_LastButton.Size = New System.Drawing.Size(127, 37)
        Me.simp_LastButton.TabIndex = 9
        Me.simp_LastButton.Text = "Last Page"
        Me.simp_LastButton.UseVisualStyleBackColor = True
        '
        'simp_NextButton
        '
        Me.simp_NextButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_NextButton.Location = New System.Drawing.Point(847, 76)
        Me.simp_NextButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_NextButton.Name = "simp_NextButton"
        Me.simp_NextButton.Size = New System.Drawing.Size(127, 37)
        Me.simp_NextButton.TabIndex = 8
        Me.simp_NextButton.Text = "Next Page"
        Me.simp_NextButton.UseVisualStyleBackColor = True
        '
        'simp_PreviousButton
        '
        Me.simp_PreviousButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_PreviousButton.Location = New System.Drawing.Point(712, 76)
        Me.simp_PreviousButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_PreviousButton.Name = "simp_PreviousButton"
        Me.simp_PreviousButton.Size = New System.Drawing.Size(127, 37)
        Me.simp_PreviousButton.TabIndex = 7
        Me.simp_PreviousButton.Text = "Previous Page"
        Me.simp_PreviousButton.UseVisualStyleBackColor = True
        '
        'simp_FirstButton
        '
        Me.simp_FirstButton.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.simp_FirstButton.Location = New System.Drawing.Point(577, 76)
        Me.simp_FirstButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.simp_FirstButton.Name = "simp_FirstButton"
        Me.simp_FirstButton.Size = New System.Drawing.Size(127, 37)
        Me.simp_FirstButton.TabIndex = 6
        Me.simp_FirstButton.Text = "First Page"
        Me.simp_FirstButton.UseVisualStyleBackColor = True
        '
        'Output
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1165, 802)
        Me.Controls.Add(Me.SimpleOutputButton)
        Me.Controls.Add(Me.DetailedOutputButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.LastButton)
        Me.Controls.Add(Me.simp_LastButton)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.simp_PrintButton)
        Me.Controls.Add(Me.simp_NextButton)
        Me.Controls.Add(Me.simp_PreviousButton)
        Me.Controls.Add(Me.simp_FirstButton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FirstButton)
        Me.Controls.Add(Me.PreviousButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximumSize = New System.Drawing.Size(1181, 1837)
        Me.Name = "Output"
        Me.Text = "Output"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Shows page 1 of the report the run asked for (simprun_Done: simplified, run_Done: detailed)
    ''' whenever the viewer opens; the request is used up here.
    ''' </summary>
    Private Sub Output_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, MyBase.VisibleChanged
        If Not Visible Or Not (run_Done Or simprun_Done) Then Exit Sub
        ShowReport(simprun_Done)
        run_Done = False
        simprun_Done = False
    End Sub

    ''' <summary>
    ''' Moves the drawing position back to the top-left of a fresh page: the top margin plus 5 less
    ''' dY, and the left margin plus 0.062 inch.
    ''' </summary>
    Public Sub NewPage()
        dispYLOC = dispTopMarg + 5 - dY
        dispXLOC = dispLeftMarg + 0.062 * inch
    End Sub


End Class
