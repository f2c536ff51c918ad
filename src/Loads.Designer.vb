<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Loads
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
        Me.Load_Label = New System.Windows.Forms.Label()
        Me.Nu_Label = New System.Windows.Forms.Label()
        Me.Nu_Box = New System.Windows.Forms.TextBox()
        Me.Nuseis_Label = New System.Windows.Forms.Label()
        Me.Nuseis_force_Box = New System.Windows.Forms.TextBox()
        Me.Mux_Label = New System.Windows.Forms.Label()
        Me.Mux_Box = New System.Windows.Forms.TextBox()
        Me.Muxseis_Label = New System.Windows.Forms.Label()
        Me.Muxseis_force_Box = New System.Windows.Forms.TextBox()
        Me.Muy_Label = New System.Windows.Forms.Label()
        Me.Muy_Box = New System.Windows.Forms.TextBox()
        Me.Muyseis_Label = New System.Windows.Forms.Label()
        Me.Muyseis_force_Box = New System.Windows.Forms.TextBox()
        Me.Sustain_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Nus_Box = New System.Windows.Forms.TextBox()
        Me.Muxs_Box = New System.Windows.Forms.TextBox()
        Me.Muys_Box = New System.Windows.Forms.TextBox()
        Me.Vux_Label = New System.Windows.Forms.Label()
        Me.Vux_Box = New System.Windows.Forms.TextBox()
        Me.Vuxseis_Label = New System.Windows.Forms.Label()
        Me.Vuxseis_force_Box = New System.Windows.Forms.TextBox()
        Me.Vuy_Label = New System.Windows.Forms.Label()
        Me.Vuy_Box = New System.Windows.Forms.TextBox()
        Me.Vuyseis_Label = New System.Windows.Forms.Label()
        Me.Vuyseis_force_Box = New System.Windows.Forms.TextBox()
        Me.Muz_Label = New System.Windows.Forms.Label()
        Me.Muz_Box = New System.Windows.Forms.TextBox()
        Me.Muzseis_Label = New System.Windows.Forms.Label()
        Me.Muzseis_force_Box = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Sustain_GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Load_Label
        '
        Me.Load_Label.AutoSize = True
        Me.Load_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Load_Label.ForeColor = System.Drawing.Color.Blue
        Me.Load_Label.Location = New System.Drawing.Point(6, 8)
        Me.Load_Label.Name = "Load_Label"
        Me.Load_Label.TabIndex = 0
        Me.Load_Label.Text = "FACTORED LOADS"
        '
        'Nu_Label
        '
        Me.Nu_Label.AutoSize = True
        Me.Nu_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Nu_Label.Location = New System.Drawing.Point(3, 37)
        Me.Nu_Label.Name = "Nu_Label"
        Me.Nu_Label.TabIndex = 1
        Me.Nu_Label.Text = "Factored axial force, Nu (kips)"
        '
        'Nu_Box
        '
        Me.Nu_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nu_Box.Location = New System.Drawing.Point(417, 55)
        Me.Nu_Box.Name = "Nu_Box"
        Me.Nu_Box.Size = New System.Drawing.Size(76, 20)
        Me.Nu_Box.TabIndex = 2
        Me.Nu_Box.Text = "0"
        '
        'Nuseis_Label
        '
        Me.Nuseis_Label.AutoSize = True
        Me.Nuseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nuseis_Label.Location = New System.Drawing.Point(540, 57)
        Me.Nuseis_Label.Name = "Nuseis_Label"
        Me.Nuseis_Label.TabIndex = 3
        Me.Nuseis_Label.Text = "Seismic part (kips)"
        '
        'Nuseis_force_Box
        '
        Me.Nuseis_force_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nuseis_force_Box.Location = New System.Drawing.Point(680, 55)
        Me.Nuseis_force_Box.Name = "Nuseis_force_Box"
        Me.Nuseis_force_Box.Size = New System.Drawing.Size(76, 20)
        Me.Nuseis_force_Box.TabIndex = 4
        Me.Nuseis_force_Box.Text = "0"
        '
        'Mux_Label
        '
        Me.Mux_Label.AutoSize = True
        Me.Mux_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Mux_Label.Location = New System.Drawing.Point(3, 90)
        Me.Mux_Label.Name = "Mux_Label"
        Me.Mux_Label.TabIndex = 5
        Me.Mux_Label.Text = "Factored moment about the x-axis, Mux (kip-in)"
        '
        'Mux_Box
        '
        Me.Mux_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Mux_Box.Location = New System.Drawing.Point(417, 120)
        Me.Mux_Box.Name = "Mux_Box"
        Me.Mux_Box.Size = New System.Drawing.Size(76, 20)
        Me.Mux_Box.TabIndex = 6
        Me.Mux_Box.Text = "0"
        '
        'Muxseis_Label
        '
        Me.Muxseis_Label.AutoSize = True
        Me.Muxseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muxseis_Label.Location = New System.Drawing.Point(540, 122)
        Me.Muxseis_Label.Name = "Muxseis_Label"
        Me.Muxseis_Label.TabIndex = 7
        Me.Muxseis_Label.Text = "Seismic part (kip-in)"
        '
        'Muxseis_force_Box
        '
        Me.Muxseis_force_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muxseis_force_Box.Location = New System.Drawing.Point(680, 120)
        Me.Muxseis_force_Box.Name = "Muxseis_force_Box"
        Me.Muxseis_force_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muxseis_force_Box.TabIndex = 8
        Me.Muxseis_force_Box.Text = "0"
        '
        'Muy_Label
        '
        Me.Muy_Label.AutoSize = True
        Me.Muy_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Muy_Label.Location = New System.Drawing.Point(3, 155)
        Me.Muy_Label.Name = "Muy_Label"
        Me.Muy_Label.TabIndex = 9
        Me.Muy_Label.Text = "Factored moment about the y-axis, Muy (kip-in)"
        '
        'Muy_Box
        '
        Me.Muy_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muy_Box.Location = New System.Drawing.Point(417, 185)
        Me.Muy_Box.Name = "Muy_Box"
        Me.Muy_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muy_Box.TabIndex = 10
        Me.Muy_Box.Text = "0"
        '
        'Muyseis_Label
        '
        Me.Muyseis_Label.AutoSize = True
        Me.Muyseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muyseis_Label.Location = New System.Drawing.Point(540, 187)
        Me.Muyseis_Label.Name = "Muyseis_Label"
        Me.Muyseis_Label.TabIndex = 11
        Me.Muyseis_Label.Text = "Seismic part (kip-in)"
        '
        'Muyseis_force_Box
        '
        Me.Muyseis_force_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muyseis_force_Box.Location = New System.Drawing.Point(680, 185)
        Me.Muyseis_force_Box.Name = "Muyseis_force_Box"
        Me.Muyseis_force_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muyseis_force_Box.TabIndex = 12
        Me.Muyseis_force_Box.Text = "0"
        '
        'Sustain_GroupBox
        '
        Me.Sustain_GroupBox.Enabled = False
        Me.Sustain_GroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Sustain_GroupBox.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Sustain_GroupBox.Location = New System.Drawing.Point(4, 220)
        Me.Sustain_GroupBox.Name = "Sustain_GroupBox"
        Me.Sustain_GroupBox.Size = New System.Drawing.Size(820, 63)
        Me.Sustain_GroupBox.TabIndex = 13
        Me.Sustain_GroupBox.TabStop = False
        Me.Sustain_GroupBox.Text = "Sustained loads. For adhesive anchors only, see D.4.1.2"
        '
        'Nus_Box
        '
        Me.Nus_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nus_Box.Location = New System.Drawing.Point(133, 28)
        Me.Nus_Box.Name = "Nus_Box"
        Me.Nus_Box.Size = New System.Drawing.Size(76, 20)
        Me.Nus_Box.TabIndex = 14
        Me.Nus_Box.Text = "0"
        '
        'Muxs_Box
        '
        Me.Muxs_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muxs_Box.Location = New System.Drawing.Point(413, 28)
        Me.Muxs_Box.Name = "Muxs_Box"
        Me.Muxs_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muxs_Box.TabIndex = 15
        Me.Muxs_Box.Text = "0"
        '
        'Muys_Box
        '
        Me.Muys_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muys_Box.Location = New System.Drawing.Point(676, 28)
        Me.Muys_Box.Name = "Muys_Box"
        Me.Muys_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muys_Box.TabIndex = 16
        Me.Muys_Box.Text = "0"
        '
        'Vux_Label
        '
        Me.Vux_Label.AutoSize = True
        Me.Vux_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Vux_Label.Location = New System.Drawing.Point(3, 308)
        Me.Vux_Label.Name = "Vux_Label"
        Me.Vux_Label.TabIndex = 17
        Me.Vux_Label.Text = "Factored shear force in the x-direction, Vux (kips)"
        '
        'Vux_Box
        '
        Me.Vux_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Vux_Box.Location = New System.Drawing.Point(417, 305)
        Me.Vux_Box.Name = "Vux_Box"
        Me.Vux_Box.Size = New System.Drawing.Size(76, 20)
        Me.Vux_Box.TabIndex = 18
        Me.Vux_Box.Text = "0"
        '
        'Vuxseis_Label
        '
        Me.Vuxseis_Label.AutoSize = True
        Me.Vuxseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Vuxseis_Label.Location = New System.Drawing.Point(540, 307)
        Me.Vuxseis_Label.Name = "Vuxseis_Label"
        Me.Vuxseis_Label.TabIndex = 19
        Me.Vuxseis_Label.Text = "Seismic part (kips)"
        '
        'Vuxseis_force_Box
        '
        Me.Vuxseis_force_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Vuxseis_force_Box.Location = New System.Drawing.Point(680, 305)
        Me.Vuxseis_force_Box.Name = "Vuxseis_force_Box"
        Me.Vuxseis_force_Box.Size = New System.Drawing.Size(76, 20)
        Me.Vuxseis_force_Box.TabIndex = 20
        Me.Vuxseis_force_Box.Text = "0"
        '
        'Vuy_Label
        '
        Me.Vuy_Label.AutoSize = True
        Me.Vuy_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Vuy_Label.Location = New System.Drawing.Point(3, 358)
        Me.Vuy_Label.Name = "Vuy_Label"
        Me.Vuy_Label.TabIndex = 21
        Me.Vuy_Label.Text = "Factored shear force in the y-direction, Vuy (kips)"
        '
        'Vuy_Box
        '
        Me.Vuy_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Vuy_Box.Location = New System.Drawing.Point(417, 355)
        Me.Vuy_Box.Name = "Vuy_Box"
        Me.Vuy_Box.Size = New System.Drawing.Size(76, 20)
        Me.Vuy_Box.TabIndex = 22
        Me.Vuy_Box.Text = "0"
        '
        'Vuyseis_Label
        '
        Me.Vuyseis_Label.AutoSize = True
        Me.Vuyseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Vuyseis_Label.Location = New System.Drawing.Point(540, 357)
        Me.Vuyseis_Label.Name = "Vuyseis_Label"
        Me.Vuyseis_Label.TabIndex = 23
        Me.Vuyseis_Label.Text = "Seismic part (kips)"
        '
        'Vuyseis_force_Box
        '
        Me.Vuyseis_force_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Vuyseis_force_Box.Location = New System.Drawing.Point(680, 355)
        Me.Vuyseis_force_Box.Name = "Vuyseis_force_Box"
        Me.Vuyseis_force_Box.Size = New System.Drawing.Size(76, 20)
        Me.Vuyseis_force_Box.TabIndex = 24
        Me.Vuyseis_force_Box.Text = "0"
        '
        'Muz_Label
        '
        Me.Muz_Label.AutoSize = True
        Me.Muz_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Muz_Label.Location = New System.Drawing.Point(3, 408)
        Me.Muz_Label.Name = "Muz_Label"
        Me.Muz_Label.TabIndex = 25
        Me.Muz_Label.Text = "Factored torsion (moment about the z-axis), Muz (kip-in)"
        '
        'Muz_Box
        '
        Me.Muz_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muz_Box.Location = New System.Drawing.Point(417, 405)
        Me.Muz_Box.Name = "Muz_Box"
        Me.Muz_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muz_Box.TabIndex = 26
        Me.Muz_Box.Text = "0"
        '
        'Muzseis_Label
        '
        Me.Muzseis_Label.AutoSize = True
        Me.Muzseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muzseis_Label.Location = New System.Drawing.Point(540, 407)
        Me.Muzseis_Label.Name = "Muzseis_Label"
        Me.Muzseis_Label.TabIndex = 27
        Me.Muzseis_Label.Text = "Seismic part (kip-in)"
        '
        'Muzseis_force_Box
        '
        Me.Muzseis_force_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Muzseis_force_Box.Location = New System.Drawing.Point(680, 405)
        Me.Muzseis_force_Box.Name = "Muzseis_force_Box"
        Me.Muzseis_force_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muzseis_force_Box.TabIndex = 28
        Me.Muzseis_force_Box.Text = "0"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.cmdOK.Location = New System.Drawing.Point(12, 445)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(806, 42)
        Me.cmdOK.TabIndex = 29
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Loads
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(830, 499)
        Me.Sustain_GroupBox.Controls.Add(Me.Nus_Box)
        Me.Sustain_GroupBox.Controls.Add(Me.Muxs_Box)
        Me.Sustain_GroupBox.Controls.Add(Me.Muys_Box)
        Me.Controls.Add(Me.Load_Label)
        Me.Controls.Add(Me.Nu_Label)
        Me.Controls.Add(Me.Nu_Box)
        Me.Controls.Add(Me.Nuseis_Label)
        Me.Controls.Add(Me.Nuseis_force_Box)
        Me.Controls.Add(Me.Mux_Label)
        Me.Controls.Add(Me.Mux_Box)
        Me.Controls.Add(Me.Muxseis_Label)
        Me.Controls.Add(Me.Muxseis_force_Box)
        Me.Controls.Add(Me.Muy_Label)
        Me.Controls.Add(Me.Muy_Box)
        Me.Controls.Add(Me.Muyseis_Label)
        Me.Controls.Add(Me.Muyseis_force_Box)
        Me.Controls.Add(Me.Sustain_GroupBox)
        Me.Controls.Add(Me.Vux_Label)
        Me.Controls.Add(Me.Vux_Box)
        Me.Controls.Add(Me.Vuxseis_Label)
        Me.Controls.Add(Me.Vuxseis_force_Box)
        Me.Controls.Add(Me.Vuy_Label)
        Me.Controls.Add(Me.Vuy_Box)
        Me.Controls.Add(Me.Vuyseis_Label)
        Me.Controls.Add(Me.Vuyseis_force_Box)
        Me.Controls.Add(Me.Muz_Label)
        Me.Controls.Add(Me.Muz_Box)
        Me.Controls.Add(Me.Muzseis_Label)
        Me.Controls.Add(Me.Muzseis_force_Box)
        Me.Controls.Add(Me.cmdOK)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Loads"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Loads"
        Me.TopMost = True
        Me.Sustain_GroupBox.ResumeLayout(False)
        Me.Sustain_GroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Load_Label As System.Windows.Forms.Label
    Friend WithEvents Nu_Label As System.Windows.Forms.Label
    Friend WithEvents Nu_Box As System.Windows.Forms.TextBox
    Friend WithEvents Nuseis_Label As System.Windows.Forms.Label
    Friend WithEvents Nuseis_force_Box As System.Windows.Forms.TextBox
    Friend WithEvents Mux_Label As System.Windows.Forms.Label
    Friend WithEvents Mux_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muxseis_Label As System.Windows.Forms.Label
    Friend WithEvents Muxseis_force_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muy_Label As System.Windows.Forms.Label
    Friend WithEvents Muy_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muyseis_Label As System.Windows.Forms.Label
    Friend WithEvents Muyseis_force_Box As System.Windows.Forms.TextBox
    Friend WithEvents Sustain_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Nus_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muxs_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muys_Box As System.Windows.Forms.TextBox
    Friend WithEvents Vux_Label As System.Windows.Forms.Label
    Friend WithEvents Vux_Box As System.Windows.Forms.TextBox
    Friend WithEvents Vuxseis_Label As System.Windows.Forms.Label
    Friend WithEvents Vuxseis_force_Box As System.Windows.Forms.TextBox
    Friend WithEvents Vuy_Label As System.Windows.Forms.Label
    Friend WithEvents Vuy_Box As System.Windows.Forms.TextBox
    Friend WithEvents Vuyseis_Label As System.Windows.Forms.Label
    Friend WithEvents Vuyseis_force_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muz_Label As System.Windows.Forms.Label
    Friend WithEvents Muz_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muzseis_Label As System.Windows.Forms.Label
    Friend WithEvents Muzseis_force_Box As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
