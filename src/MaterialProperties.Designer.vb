<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaterialProperties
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
        Me.Con_Label = New System.Windows.Forms.Label()
        Me.fc_Label = New System.Windows.Forms.Label()
        Me.fc_Box = New System.Windows.Forms.TextBox()
        Me.psi_Label = New System.Windows.Forms.Label()
        Me.epsilon0_Label = New System.Windows.Forms.Label()
        Me.epsilon0_Box = New System.Windows.Forms.TextBox()
        Me.epsilonu_Label = New System.Windows.Forms.Label()
        Me.epsilonu_Box = New System.Windows.Forms.TextBox()
        Me.ConType_Label = New System.Windows.Forms.Label()
        Me.ConType_Combo = New System.Windows.Forms.ComboBox()
        Me.Con_Crack_Label = New System.Windows.Forms.Label()
        Me.ConCrack_Combo = New System.Windows.Forms.ComboBox()
        Me.Grout_Label = New System.Windows.Forms.Label()
        Me.Grout_Combo = New System.Windows.Forms.ComboBox()
        Me.Supp_Reinf_Label = New System.Windows.Forms.Label()
        Me.TensionSupp_Label = New System.Windows.Forms.Label()
        Me.Tension_Combo = New System.Windows.Forms.ComboBox()
        Me.ShearSupp_Label = New System.Windows.Forms.Label()
        Me.Shear_Combo = New System.Windows.Forms.ComboBox()
        Me.Edge_Label = New System.Windows.Forms.Label()
        Me.EdgeOption1 = New System.Windows.Forms.RadioButton()
        Me.EdgeOption2 = New System.Windows.Forms.RadioButton()
        Me.EdgeOption3 = New System.Windows.Forms.RadioButton()
        Me.Anchor_Reinf_Label = New System.Windows.Forms.Label()
        Me.D529_Label = New System.Windows.Forms.Label()
        Me.D529_Box = New System.Windows.Forms.TextBox()
        Me.kips4_Label = New System.Windows.Forms.Label()
        Me.D629_Label = New System.Windows.Forms.Label()
        Me.Reinf_Xdirection_Label = New System.Windows.Forms.Label()
        Me.D629x_Box = New System.Windows.Forms.TextBox()
        Me.kips5_Label = New System.Windows.Forms.Label()
        Me.Reinf_Ydirection_Label = New System.Windows.Forms.Label()
        Me.D629y_Box = New System.Windows.Forms.TextBox()
        Me.kips6_Label = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Con_Label
        '
        Me.Con_Label.AutoSize = True
        Me.Con_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Con_Label.ForeColor = System.Drawing.Color.Blue
        Me.Con_Label.Location = New System.Drawing.Point(6, 8)
        Me.Con_Label.Name = "Con_Label"
        Me.Con_Label.TabIndex = 0
        Me.Con_Label.Text = "CONCRETE"
        '
        'fc_Label
        '
        Me.fc_Label.AutoSize = True
        Me.fc_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fc_Label.Location = New System.Drawing.Point(9, 33)
        Me.fc_Label.Name = "fc_Label"
        Me.fc_Label.TabIndex = 1
        Me.fc_Label.Text = "f'c ="
        '
        'fc_Box
        '
        Me.fc_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.fc_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fc_Box.Location = New System.Drawing.Point(60, 30)
        Me.fc_Box.Name = "fc_Box"
        Me.fc_Box.Size = New System.Drawing.Size(53, 20)
        Me.fc_Box.TabIndex = 2
        Me.fc_Box.Text = "4000"
        Me.fc_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'psi_Label
        '
        Me.psi_Label.AutoSize = True
        Me.psi_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.psi_Label.Location = New System.Drawing.Point(116, 33)
        Me.psi_Label.Name = "psi_Label"
        Me.psi_Label.TabIndex = 3
        Me.psi_Label.Text = "psi"
        '
        'epsilon0_Label
        '
        Me.epsilon0_Label.AutoSize = True
        Me.epsilon0_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.epsilon0_Label.Location = New System.Drawing.Point(9, 63)
        Me.epsilon0_Label.Name = "epsilon0_Label"
        Me.epsilon0_Label.TabIndex = 4
        Me.epsilon0_Label.Text = Global.Microsoft.VisualBasic.ChrW(949) & "o ="
        '
        'epsilon0_Box
        '
        Me.epsilon0_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.epsilon0_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.epsilon0_Box.Location = New System.Drawing.Point(60, 60)
        Me.epsilon0_Box.Name = "epsilon0_Box"
        Me.epsilon0_Box.Size = New System.Drawing.Size(53, 20)
        Me.epsilon0_Box.TabIndex = 5
        Me.epsilon0_Box.Text = "0.002"
        Me.epsilon0_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'epsilonu_Label
        '
        Me.epsilonu_Label.AutoSize = True
        Me.epsilonu_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.epsilonu_Label.Location = New System.Drawing.Point(9, 93)
        Me.epsilonu_Label.Name = "epsilonu_Label"
        Me.epsilonu_Label.TabIndex = 6
        Me.epsilonu_Label.Text = Global.Microsoft.VisualBasic.ChrW(949) & "u ="
        '
        'epsilonu_Box
        '
        Me.epsilonu_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.epsilonu_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.epsilonu_Box.Location = New System.Drawing.Point(60, 90)
        Me.epsilonu_Box.Name = "epsilonu_Box"
        Me.epsilonu_Box.Size = New System.Drawing.Size(53, 20)
        Me.epsilonu_Box.TabIndex = 7
        Me.epsilonu_Box.Text = "0.003"
        Me.epsilonu_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ConType_Label
        '
        Me.ConType_Label.AutoSize = True
        Me.ConType_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConType_Label.Location = New System.Drawing.Point(160, 33)
        Me.ConType_Label.Name = "ConType_Label"
        Me.ConType_Label.TabIndex = 8
        Me.ConType_Label.Text = "Concrete weight"
        '
        'ConType_Combo
        '
        Me.ConType_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ConType_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConType_Combo.FormattingEnabled = True
        Me.ConType_Combo.Items.AddRange(New Object() {"Normal Wt", "Sand-Light-Wt", "All-Light-Wt"})
        Me.ConType_Combo.Location = New System.Drawing.Point(338, 30)
        Me.ConType_Combo.Name = "ConType_Combo"
        Me.ConType_Combo.Size = New System.Drawing.Size(115, 21)
        Me.ConType_Combo.TabIndex = 9
        Me.ConType_Combo.Text = "Normal Wt"
        '
        'Con_Crack_Label
        '
        Me.Con_Crack_Label.AutoSize = True
        Me.Con_Crack_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Con_Crack_Label.Location = New System.Drawing.Point(160, 63)
        Me.Con_Crack_Label.Name = "Con_Crack_Label"
        Me.Con_Crack_Label.TabIndex = 10
        Me.Con_Crack_Label.Text = "Cracked under service load?"
        '
        'ConCrack_Combo
        '
        Me.ConCrack_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ConCrack_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConCrack_Combo.FormattingEnabled = True
        Me.ConCrack_Combo.Items.AddRange(New Object() {"Yes", "No"})
        Me.ConCrack_Combo.Location = New System.Drawing.Point(338, 61)
        Me.ConCrack_Combo.Name = "ConCrack_Combo"
        Me.ConCrack_Combo.Size = New System.Drawing.Size(57, 21)
        Me.ConCrack_Combo.TabIndex = 11
        Me.ConCrack_Combo.Text = "Yes"
        '
        'Grout_Label
        '
        Me.Grout_Label.AutoSize = True
        Me.Grout_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Grout_Label.Location = New System.Drawing.Point(160, 95)
        Me.Grout_Label.Name = "Grout_Label"
        Me.Grout_Label.TabIndex = 12
        Me.Grout_Label.Text = "Grout pad?"
        '
        'Grout_Combo
        '
        Me.Grout_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Grout_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Grout_Combo.FormattingEnabled = True
        Me.Grout_Combo.Items.AddRange(New Object() {"No", "Yes"})
        Me.Grout_Combo.Location = New System.Drawing.Point(338, 92)
        Me.Grout_Combo.Name = "Grout_Combo"
        Me.Grout_Combo.Size = New System.Drawing.Size(57, 21)
        Me.Grout_Combo.TabIndex = 13
        Me.Grout_Combo.Text = "No"
        '
        'Supp_Reinf_Label
        '
        Me.Supp_Reinf_Label.AutoSize = True
        Me.Supp_Reinf_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Supp_Reinf_Label.ForeColor = System.Drawing.Color.Blue
        Me.Supp_Reinf_Label.Location = New System.Drawing.Point(6, 140)
        Me.Supp_Reinf_Label.Name = "Supp_Reinf_Label"
        Me.Supp_Reinf_Label.TabIndex = 14
        Me.Supp_Reinf_Label.Text = "SUPPLEMENTARY REINFORCEMENT"
        '
        'TensionSupp_Label
        '
        Me.TensionSupp_Label.AutoSize = True
        Me.TensionSupp_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TensionSupp_Label.Location = New System.Drawing.Point(340, 140)
        Me.TensionSupp_Label.Name = "TensionSupp_Label"
        Me.TensionSupp_Label.TabIndex = 15
        Me.TensionSupp_Label.Text = "Tension"
        '
        'Tension_Combo
        '
        Me.Tension_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tension_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Tension_Combo.FormattingEnabled = True
        Me.Tension_Combo.Items.AddRange(New Object() {"No", "Yes"})
        Me.Tension_Combo.Location = New System.Drawing.Point(397, 137)
        Me.Tension_Combo.Name = "Tension_Combo"
        Me.Tension_Combo.Size = New System.Drawing.Size(57, 23)
        Me.Tension_Combo.TabIndex = 16
        Me.Tension_Combo.Text = "No"
        '
        'ShearSupp_Label
        '
        Me.ShearSupp_Label.AutoSize = True
        Me.ShearSupp_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ShearSupp_Label.Location = New System.Drawing.Point(595, 140)
        Me.ShearSupp_Label.Name = "ShearSupp_Label"
        Me.ShearSupp_Label.TabIndex = 17
        Me.ShearSupp_Label.Text = "Shear"
        '
        'Shear_Combo
        '
        Me.Shear_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Shear_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Shear_Combo.FormattingEnabled = True
        Me.Shear_Combo.Items.AddRange(New Object() {"No", "Yes"})
        Me.Shear_Combo.Location = New System.Drawing.Point(639, 137)
        Me.Shear_Combo.Name = "Shear_Combo"
        Me.Shear_Combo.Size = New System.Drawing.Size(88, 23)
        Me.Shear_Combo.TabIndex = 18
        Me.Shear_Combo.Text = "No"
        '
        'Edge_Label
        '
        Me.Edge_Label.AutoSize = True
        Me.Edge_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Edge_Label.Location = New System.Drawing.Point(21, 170)
        Me.Edge_Label.Name = "Edge_Label"
        Me.Edge_Label.TabIndex = 19
        Me.Edge_Label.Text = "Edge reinforcement for shear in cracked concrete:"
        '
        'EdgeOption1
        '
        Me.EdgeOption1.AutoSize = True
        Me.EdgeOption1.Checked = True
        Me.EdgeOption1.Enabled = False
        Me.EdgeOption1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.EdgeOption1.Location = New System.Drawing.Point(30, 192)
        Me.EdgeOption1.Name = "EdgeOption1"
        Me.EdgeOption1.TabIndex = 20
        Me.EdgeOption1.TabStop = True
        Me.EdgeOption1.Text = "No edge reinforcement, or edge reinforcement smaller than a No. 4 bar"
        '
        'EdgeOption2
        '
        Me.EdgeOption2.AutoSize = True
        Me.EdgeOption2.Enabled = False
        Me.EdgeOption2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.EdgeOption2.Location = New System.Drawing.Point(30, 214)
        Me.EdgeOption2.Name = "EdgeOption2"
        Me.EdgeOption2.TabIndex = 21
        Me.EdgeOption2.Text = "Edge reinforcement of a No. 4 bar or greater between the anchor and the edge"
        '
        'EdgeOption3
        '
        Me.EdgeOption3.AutoSize = True
        Me.EdgeOption3.Enabled = False
        Me.EdgeOption3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.EdgeOption3.Location = New System.Drawing.Point(30, 236)
        Me.EdgeOption3.Name = "EdgeOption3"
        Me.EdgeOption3.TabIndex = 22
        Me.EdgeOption3.Text = "Edge reinforcement of a No. 4 bar or greater enclosed within stirrups spaced at n" & _
    "ot more than 4 in."
        '
        'Anchor_Reinf_Label
        '
        Me.Anchor_Reinf_Label.AutoSize = True
        Me.Anchor_Reinf_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Anchor_Reinf_Label.ForeColor = System.Drawing.Color.Blue
        Me.Anchor_Reinf_Label.Location = New System.Drawing.Point(6, 275)
        Me.Anchor_Reinf_Label.Name = "Anchor_Reinf_Label"
        Me.Anchor_Reinf_Label.TabIndex = 23
        Me.Anchor_Reinf_Label.Text = "ANCHOR REINFORCEMENT"
        '
        'D529_Label
        '
        Me.D529_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.D529_Label.Location = New System.Drawing.Point(21, 303)
        Me.D529_Label.Name = "D529_Label"
        Me.D529_Label.Size = New System.Drawing.Size(560, 36)
        Me.D529_Label.TabIndex = 24
        Me.D529_Label.Text = "If anchor reinforcement for tension is provided in accordance with ACI 318 [D.5.2" & _
    ".9] and Fig [RD.5.2.9], enter the design strength of anchor reinforcement (0.75 " & _
    "As fy)"
        '
        'D529_Box
        '
        Me.D529_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.D529_Box.Location = New System.Drawing.Point(667, 308)
        Me.D529_Box.Name = "D529_Box"
        Me.D529_Box.Size = New System.Drawing.Size(63, 21)
        Me.D529_Box.TabIndex = 25
        Me.D529_Box.Text = "0.0"
        '
        'kips4_Label
        '
        Me.kips4_Label.AutoSize = True
        Me.kips4_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.kips4_Label.Location = New System.Drawing.Point(731, 311)
        Me.kips4_Label.Name = "kips4_Label"
        Me.kips4_Label.TabIndex = 26
        Me.kips4_Label.Text = "kips"
        '
        'D629_Label
        '
        Me.D629_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.D629_Label.Location = New System.Drawing.Point(21, 355)
        Me.D629_Label.Name = "D629_Label"
        Me.D629_Label.Size = New System.Drawing.Size(560, 36)
        Me.D629_Label.TabIndex = 27
        Me.D629_Label.Text = "If anchor reinforcement for shear is provided in accordance with ACI 318 [D.6.2.9" & _
    "] " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Fig [RD.6.2.9], enter the design strength of anchor reinforcement (0.75 As fy)"
        '
        'Reinf_Xdirection_Label
        '
        Me.Reinf_Xdirection_Label.AutoSize = True
        Me.Reinf_Xdirection_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Reinf_Xdirection_Label.Location = New System.Drawing.Point(584, 353)
        Me.Reinf_Xdirection_Label.Name = "Reinf_Xdirection_Label"
        Me.Reinf_Xdirection_Label.TabIndex = 28
        Me.Reinf_Xdirection_Label.Text = "X-direction"
        '
        'D629x_Box
        '
        Me.D629x_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.D629x_Box.Location = New System.Drawing.Point(667, 350)
        Me.D629x_Box.Name = "D629x_Box"
        Me.D629x_Box.Size = New System.Drawing.Size(63, 21)
        Me.D629x_Box.TabIndex = 29
        Me.D629x_Box.Text = "0.0"
        '
        'kips5_Label
        '
        Me.kips5_Label.AutoSize = True
        Me.kips5_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.kips5_Label.Location = New System.Drawing.Point(731, 353)
        Me.kips5_Label.Name = "kips5_Label"
        Me.kips5_Label.TabIndex = 30
        Me.kips5_Label.Text = "kips"
        '
        'Reinf_Ydirection_Label
        '
        Me.Reinf_Ydirection_Label.AutoSize = True
        Me.Reinf_Ydirection_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Reinf_Ydirection_Label.Location = New System.Drawing.Point(585, 385)
        Me.Reinf_Ydirection_Label.Name = "Reinf_Ydirection_Label"
        Me.Reinf_Ydirection_Label.TabIndex = 31
        Me.Reinf_Ydirection_Label.Text = "Y-direction"
        '
        'D629y_Box
        '
        Me.D629y_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.D629y_Box.Location = New System.Drawing.Point(667, 382)
        Me.D629y_Box.Name = "D629y_Box"
        Me.D629y_Box.Size = New System.Drawing.Size(63, 21)
        Me.D629y_Box.TabIndex = 32
        Me.D629y_Box.Text = "0.0"
        '
        'kips6_Label
        '
        Me.kips6_Label.AutoSize = True
        Me.kips6_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.kips6_Label.Location = New System.Drawing.Point(731, 385)
        Me.kips6_Label.Name = "kips6_Label"
        Me.kips6_Label.TabIndex = 33
        Me.kips6_Label.Text = "kips"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold)
        Me.cmdOK.Location = New System.Drawing.Point(12, 420)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(756, 42)
        Me.cmdOK.TabIndex = 34
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'MaterialProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(780, 474)
        Me.Controls.Add(Me.Con_Label)
        Me.Controls.Add(Me.fc_Label)
        Me.Controls.Add(Me.fc_Box)
        Me.Controls.Add(Me.psi_Label)
        Me.Controls.Add(Me.epsilon0_Label)
        Me.Controls.Add(Me.epsilon0_Box)
        Me.Controls.Add(Me.epsilonu_Label)
        Me.Controls.Add(Me.epsilonu_Box)
        Me.Controls.Add(Me.ConType_Label)
        Me.Controls.Add(Me.ConType_Combo)
        Me.Controls.Add(Me.Con_Crack_Label)
        Me.Controls.Add(Me.ConCrack_Combo)
        Me.Controls.Add(Me.Grout_Label)
        Me.Controls.Add(Me.Grout_Combo)
        Me.Controls.Add(Me.Supp_Reinf_Label)
        Me.Controls.Add(Me.TensionSupp_Label)
        Me.Controls.Add(Me.Tension_Combo)
        Me.Controls.Add(Me.ShearSupp_Label)
        Me.Controls.Add(Me.Shear_Combo)
        Me.Controls.Add(Me.Edge_Label)
        Me.Controls.Add(Me.EdgeOption1)
        Me.Controls.Add(Me.EdgeOption2)
        Me.Controls.Add(Me.EdgeOption3)
        Me.Controls.Add(Me.Anchor_Reinf_Label)
        Me.Controls.Add(Me.D529_Label)
        Me.Controls.Add(Me.D529_Box)
        Me.Controls.Add(Me.kips4_Label)
        Me.Controls.Add(Me.D629_Label)
        Me.Controls.Add(Me.Reinf_Xdirection_Label)
        Me.Controls.Add(Me.D629x_Box)
        Me.Controls.Add(Me.kips5_Label)
        Me.Controls.Add(Me.Reinf_Ydirection_Label)
        Me.Controls.Add(Me.D629y_Box)
        Me.Controls.Add(Me.kips6_Label)
        Me.Controls.Add(Me.cmdOK)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MaterialProperties"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Material Properties"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Con_Label As System.Windows.Forms.Label
    Friend WithEvents fc_Label As System.Windows.Forms.Label
    Friend WithEvents fc_Box As System.Windows.Forms.TextBox
    Friend WithEvents psi_Label As System.Windows.Forms.Label
    Friend WithEvents epsilon0_Label As System.Windows.Forms.Label
    Friend WithEvents epsilon0_Box As System.Windows.Forms.TextBox
    Friend WithEvents epsilonu_Label As System.Windows.Forms.Label
    Friend WithEvents epsilonu_Box As System.Windows.Forms.TextBox
    Friend WithEvents ConType_Label As System.Windows.Forms.Label
    Friend WithEvents ConType_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Con_Crack_Label As System.Windows.Forms.Label
    Friend WithEvents ConCrack_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Grout_Label As System.Windows.Forms.Label
    Friend WithEvents Grout_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Supp_Reinf_Label As System.Windows.Forms.Label
    Friend WithEvents TensionSupp_Label As System.Windows.Forms.Label
    Friend WithEvents Tension_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents ShearSupp_Label As System.Windows.Forms.Label
    Friend WithEvents Shear_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Edge_Label As System.Windows.Forms.Label
    Friend WithEvents EdgeOption1 As System.Windows.Forms.RadioButton
    Friend WithEvents EdgeOption2 As System.Windows.Forms.RadioButton
    Friend WithEvents EdgeOption3 As System.Windows.Forms.RadioButton
    Friend WithEvents Anchor_Reinf_Label As System.Windows.Forms.Label
    Friend WithEvents D529_Label As System.Windows.Forms.Label
    Friend WithEvents D529_Box As System.Windows.Forms.TextBox
    Friend WithEvents kips4_Label As System.Windows.Forms.Label
    Friend WithEvents D629_Label As System.Windows.Forms.Label
    Friend WithEvents Reinf_Xdirection_Label As System.Windows.Forms.Label
    Friend WithEvents D629x_Box As System.Windows.Forms.TextBox
    Friend WithEvents kips5_Label As System.Windows.Forms.Label
    Friend WithEvents Reinf_Ydirection_Label As System.Windows.Forms.Label
    Friend WithEvents D629y_Box As System.Windows.Forms.TextBox
    Friend WithEvents kips6_Label As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
