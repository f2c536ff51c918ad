<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CodePreferences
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CodePreferences))
        Me.Sh_Load_Label = New System.Windows.Forms.Label()
        Me.Stmin_Label = New System.Windows.Forms.Label()
        Me.Weld_Label = New System.Windows.Forms.Label()
        Me.Stmin_Checkbox = New System.Windows.Forms.CheckBox()
        Me.Weld_Checkbox = New System.Windows.Forms.CheckBox()
        Me.CodePref_Label = New System.Windows.Forms.Label()
        Me.SDC_Combo = New System.Windows.Forms.ComboBox()
        Me.SDC_Label = New System.Windows.Forms.Label()
        Me.Code_Combo = New System.Windows.Forms.ComboBox()
        Me.Code_Label = New System.Windows.Forms.Label()
        Me.LC_Combo = New System.Windows.Forms.ComboBox()
        Me.LC_Label = New System.Windows.Forms.Label()
        Me.Brittle_Label = New System.Windows.Forms.Label()
        Me.Brittle_Groupbox = New System.Windows.Forms.GroupBox()
        Me.kips3_Label = New System.Windows.Forms.Label()
        Me.kips2_Label = New System.Windows.Forms.Label()
        Me.kips1_Label = New System.Windows.Forms.Label()
        Me.D335_05_Label = New System.Windows.Forms.Label()
        Me.D335_08_Label = New System.Windows.Forms.Label()
        Me.ShearY_Label = New System.Windows.Forms.Label()
        Me.ShearY_Box = New System.Windows.Forms.TextBox()
        Me.Tension_Box = New System.Windows.Forms.TextBox()
        Me.ShearX_Label = New System.Windows.Forms.Label()
        Me.ShearX_Box = New System.Windows.Forms.TextBox()
        Me.Tension_Label = New System.Windows.Forms.Label()
        Me.D3343_Label = New System.Windows.Forms.Label()
        Me.Overstrength_Groupbox = New System.Windows.Forms.GroupBox()
        Me.IBC1908_Label = New System.Windows.Forms.Label()
        Me.D336_Label = New System.Windows.Forms.Label()
        Me.D3334_Label = New System.Windows.Forms.Label()
        Me.Overstrength_Label = New System.Windows.Forms.Label()
        Me.Overstrength_Box = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Brittle_Groupbox.SuspendLayout()
        Me.Overstrength_Groupbox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sh_Load_Label
        '
        Me.Sh_Load_Label.AutoSize = True
        Me.Sh_Load_Label.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Bold)
        Me.Sh_Load_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Sh_Load_Label.Location = New System.Drawing.Point(9, 123)
        Me.Sh_Load_Label.Name = "Sh_Load_Label"
        Me.Sh_Load_Label.Size = New System.Drawing.Size(121, 19)
        Me.Sh_Load_Label.TabIndex = 127
        Me.Sh_Load_Label.Text = "SHEAR LOADING"
        '
        'Stmin_Label
        '
        Me.Stmin_Label.BackColor = System.Drawing.Color.Transparent
        Me.Stmin_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stmin_Label.ForeColor = System.Drawing.Color.Black
        Me.Stmin_Label.Location = New System.Drawing.Point(42, 173)
        Me.Stmin_Label.Name = "Stmin_Label"
        Me.Stmin_Label.Size = New System.Drawing.Size(623, 57)
        Me.Stmin_Label.TabIndex = 134
        Me.Stmin_Label.Text = "The minimum thickness of steel attachments is greater of 3/8 in. and half the anch" & _
    "or diameter AND reinforcement is provided at the corners" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(for applying D.6.2.3)"
        '
        'Weld_Label
        '
        Me.Weld_Label.AutoSize = True
        Me.Weld_Label.BackColor = System.Drawing.Color.Transparent
        Me.Weld_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Weld_Label.ForeColor = System.Drawing.Color.Black
        Me.Weld_Label.Location = New System.Drawing.Point(42, 150)
        Me.Weld_Label.Name = "Weld_Label"
        Me.Weld_Label.Size = New System.Drawing.Size(321, 17)
        Me.Weld_Label.TabIndex = 133
        Me.Weld_Label.Text = "Anchors are continuously welded to steel attachments"
        '
        'Stmin_Checkbox
        '
        Me.Stmin_Checkbox.AutoSize = True
        Me.Stmin_Checkbox.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Stmin_Checkbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Stmin_Checkbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stmin_Checkbox.ForeColor = System.Drawing.Color.Black
        Me.Stmin_Checkbox.Location = New System.Drawing.Point(21, 173)
        Me.Stmin_Checkbox.Name = "Stmin_Checkbox"
        Me.Stmin_Checkbox.Size = New System.Drawing.Size(23, 19)
        Me.Stmin_Checkbox.TabIndex = 132
        Me.Stmin_Checkbox.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Stmin_Checkbox.UseVisualStyleBackColor = True
        '
        'Weld_Checkbox
        '
        Me.Weld_Checkbox.AutoSize = True
        Me.Weld_Checkbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Weld_Checkbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Weld_Checkbox.ForeColor = System.Drawing.Color.Black
        Me.Weld_Checkbox.Location = New System.Drawing.Point(21, 153)
        Me.Weld_Checkbox.Name = "Weld_Checkbox"
        Me.Weld_Checkbox.Size = New System.Drawing.Size(12, 11)
        Me.Weld_Checkbox.TabIndex = 131
        Me.Weld_Checkbox.UseVisualStyleBackColor = True
        '
        'CodePref_Label
        '
        Me.CodePref_Label.AutoSize = True
        Me.CodePref_Label.BackColor = System.Drawing.Color.Transparent
        Me.CodePref_Label.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Bold)
        Me.CodePref_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.CodePref_Label.Location = New System.Drawing.Point(9, 9)
        Me.CodePref_Label.Name = "CodePref_Label"
        Me.CodePref_Label.Size = New System.Drawing.Size(140, 19)
        Me.CodePref_Label.TabIndex = 135
        Me.CodePref_Label.Text = "CODE PREFERENCES"
        '
        'SDC_Combo
        '
        Me.SDC_Combo.BackColor = System.Drawing.Color.White
        Me.SDC_Combo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SDC_Combo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDC_Combo.ForeColor = System.Drawing.Color.Black
        Me.SDC_Combo.FormattingEnabled = True
        Me.SDC_Combo.Items.AddRange(New Object() {"C or higher", "B"})
        Me.SDC_Combo.Location = New System.Drawing.Point(195, 27)
        Me.SDC_Combo.Name = "SDC_Combo"
        Me.SDC_Combo.Size = New System.Drawing.Size(99, 25)
        Me.SDC_Combo.TabIndex = 136
        Me.SDC_Combo.Text = "C or higher"
        '
        'SDC_Label
        '
        Me.SDC_Label.AutoSize = True
        Me.SDC_Label.BackColor = System.Drawing.Color.Transparent
        Me.SDC_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDC_Label.ForeColor = System.Drawing.Color.Black
        Me.SDC_Label.Location = New System.Drawing.Point(24, 30)
        Me.SDC_Label.Name = "SDC_Label"
        Me.SDC_Label.Size = New System.Drawing.Size(152, 17)
        Me.SDC_Label.TabIndex = 137
        Me.SDC_Label.Text = "Seismic Design Category"
        '
        'Code_Combo
        '
        Me.Code_Combo.BackColor = System.Drawing.Color.White
        Me.Code_Combo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Code_Combo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code_Combo.ForeColor = System.Drawing.Color.Black
        Me.Code_Combo.FormattingEnabled = True
        Me.Code_Combo.Items.AddRange(New Object() {"ACI 318-05", "ACI 318-08", "ACI 318-11", "ACI 318-14", "ACI 318-19"})
        Me.Code_Combo.Location = New System.Drawing.Point(197, 58)
        Me.Code_Combo.Name = "Code_Combo"
        Me.Code_Combo.Size = New System.Drawing.Size(99, 25)
        Me.Code_Combo.TabIndex = 138
        Me.Code_Combo.Text = "ACI 318-19"
        '
        'Code_Label
        '
        Me.Code_Label.AutoSize = True
        Me.Code_Label.BackColor = System.Drawing.Color.Transparent
        Me.Code_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code_Label.ForeColor = System.Drawing.Color.Black
        Me.Code_Label.Location = New System.Drawing.Point(24, 61)
        Me.Code_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Code_Label.Name = "Code_Label"
        Me.Code_Label.Size = New System.Drawing.Size(71, 17)
        Me.Code_Label.TabIndex = 139
        Me.Code_Label.Text = "Code used"
        '
        'LC_Combo
        '
        Me.LC_Combo.BackColor = System.Drawing.Color.White
        Me.LC_Combo.DisplayMember = "(none)"
        Me.LC_Combo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LC_Combo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LC_Combo.ForeColor = System.Drawing.Color.Black
        Me.LC_Combo.FormattingEnabled = True
        Me.LC_Combo.Items.AddRange(New Object() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
        Me.LC_Combo.Location = New System.Drawing.Point(197, 89)
        Me.LC_Combo.Name = "LC_Combo"
        Me.LC_Combo.Size = New System.Drawing.Size(160, 25)
        Me.LC_Combo.TabIndex = 140
        Me.LC_Combo.Text = "ACI 318 Section 5.3"
        '
        'LC_Label
        '
        Me.LC_Label.AutoSize = True
        Me.LC_Label.BackColor = System.Drawing.Color.Transparent
        Me.LC_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LC_Label.ForeColor = System.Drawing.Color.Black
        Me.LC_Label.Location = New System.Drawing.Point(24, 92)
        Me.LC_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LC_Label.Name = "LC_Label"
        Me.LC_Label.Size = New System.Drawing.Size(147, 17)
        Me.LC_Label.TabIndex = 141
        Me.LC_Label.Text = "Load Combination from"
        '
        'Brittle_Label
        '
        Me.Brittle_Label.AutoSize = True
        Me.Brittle_Label.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Bold)
        Me.Brittle_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Brittle_Label.Location = New System.Drawing.Point(9, 244)
        Me.Brittle_Label.Name = "Brittle_Label"
        Me.Brittle_Label.Size = New System.Drawing.Size(198, 19)
        Me.Brittle_Label.TabIndex = 142
        Me.Brittle_Label.Text = "CHECK FOR BRITTLE FAILURE"
        '
        'Brittle_Groupbox
        '
        Me.Brittle_Groupbox.Controls.Add(Me.kips3_Label)
        Me.Brittle_Groupbox.Controls.Add(Me.kips2_Label)
        Me.Brittle_Groupbox.Controls.Add(Me.kips1_Label)
        Me.Brittle_Groupbox.Controls.Add(Me.D335_05_Label)
        Me.Brittle_Groupbox.Controls.Add(Me.D335_08_Label)
        Me.Brittle_Groupbox.Controls.Add(Me.ShearY_Label)
        Me.Brittle_Groupbox.Controls.Add(Me.ShearY_Box)
        Me.Brittle_Groupbox.Controls.Add(Me.Tension_Box)
        Me.Brittle_Groupbox.Controls.Add(Me.ShearX_Label)
        Me.Brittle_Groupbox.Controls.Add(Me.ShearX_Box)
        Me.Brittle_Groupbox.Controls.Add(Me.Tension_Label)
        Me.Brittle_Groupbox.Controls.Add(Me.D3343_Label)
        Me.Brittle_Groupbox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brittle_Groupbox.ForeColor = System.Drawing.Color.Black
        Me.Brittle_Groupbox.Location = New System.Drawing.Point(12, 265)
        Me.Brittle_Groupbox.Name = "Brittle_Groupbox"
        Me.Brittle_Groupbox.Size = New System.Drawing.Size(675, 161)
        Me.Brittle_Groupbox.TabIndex = 143
        Me.Brittle_Groupbox.TabStop = False
        Me.Brittle_Groupbox.Text = "Maximum load that can be transmitted to the anchors by the attachment (kips)"
        '
        'kips3_Label
        '
        Me.kips3_Label.AutoSize = True
        Me.kips3_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kips3_Label.ForeColor = System.Drawing.Color.Black
        Me.kips3_Label.Location = New System.Drawing.Point(259, 131)
        Me.kips3_Label.Name = "kips3_Label"
        Me.kips3_Label.Size = New System.Drawing.Size(31, 17)
        Me.kips3_Label.TabIndex = 144
        Me.kips3_Label.Text = "kips"
        '
        'kips2_Label
        '
        Me.kips2_Label.AutoSize = True
        Me.kips2_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kips2_Label.ForeColor = System.Drawing.Color.Black
        Me.kips2_Label.Location = New System.Drawing.Point(259, 100)
        Me.kips2_Label.Name = "kips2_Label"
        Me.kips2_Label.Size = New System.Drawing.Size(31, 17)
        Me.kips2_Label.TabIndex = 143
        Me.kips2_Label.Text = "kips"
        '
        'kips1_Label
        '
        Me.kips1_Label.AutoSize = True
        Me.kips1_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kips1_Label.ForeColor = System.Drawing.Color.Black
        Me.kips1_Label.Location = New System.Drawing.Point(259, 69)
        Me.kips1_Label.Name = "kips1_Label"
        Me.kips1_Label.Size = New System.Drawing.Size(31, 17)
        Me.kips1_Label.TabIndex = 142
        Me.kips1_Label.Text = "kips"
        '
        'D335_05_Label
        '
        Me.D335_05_Label.AutoSize = True
        Me.D335_05_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D335_05_Label.ForeColor = System.Drawing.Color.Black
        Me.D335_05_Label.Location = New System.Drawing.Point(6, 27)
        Me.D335_05_Label.Name = "D335_05_Label"
        Me.D335_05_Label.Size = New System.Drawing.Size(325, 17)
        Me.D335_05_Label.TabIndex = 141
        Me.D335_05_Label.Text = " - Per ACI 318-05 Section D.3.3.5 for tension and shear"
        '
        'D335_08_Label
        '
        Me.D335_08_Label.AutoSize = True
        Me.D335_08_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D335_08_Label.ForeColor = System.Drawing.Color.Black
        Me.D335_08_Label.Location = New System.Drawing.Point(6, 27)
        Me.D335_08_Label.Name = "D335_08_Label"
        Me.D335_08_Label.Size = New System.Drawing.Size(322, 13)
        Me.D335_08_Label.TabIndex = 140
        Me.D335_08_Label.Text = " - Per ACI 318-08 Section D.3.3.5 for tension and shear"
        '
        'ShearY_Label
        '
        Me.ShearY_Label.AutoSize = True
        Me.ShearY_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShearY_Label.ForeColor = System.Drawing.Color.Black
        Me.ShearY_Label.Location = New System.Drawing.Point(35, 131)
        Me.ShearY_Label.Name = "ShearY_Label"
        Me.ShearY_Label.Size = New System.Drawing.Size(135, 17)
        Me.ShearY_Label.TabIndex = 139
        Me.ShearY_Label.Text = "Shear in Y-direction ="
        '
        'ShearY_Box
        '
        Me.ShearY_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShearY_Box.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShearY_Box.ForeColor = System.Drawing.Color.Black
        Me.ShearY_Box.Location = New System.Drawing.Point(177, 128)
        Me.ShearY_Box.Name = "ShearY_Box"
        Me.ShearY_Box.Size = New System.Drawing.Size(76, 25)
        Me.ShearY_Box.TabIndex = 138
        Me.ShearY_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tension_Box
        '
        Me.Tension_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tension_Box.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tension_Box.ForeColor = System.Drawing.Color.Black
        Me.Tension_Box.Location = New System.Drawing.Point(177, 66)
        Me.Tension_Box.Name = "Tension_Box"
        Me.Tension_Box.Size = New System.Drawing.Size(76, 25)
        Me.Tension_Box.TabIndex = 137
        Me.Tension_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ShearX_Label
        '
        Me.ShearX_Label.AutoSize = True
        Me.ShearX_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShearX_Label.ForeColor = System.Drawing.Color.Black
        Me.ShearX_Label.Location = New System.Drawing.Point(35, 100)
        Me.ShearX_Label.Name = "ShearX_Label"
        Me.ShearX_Label.Size = New System.Drawing.Size(136, 17)
        Me.ShearX_Label.TabIndex = 136
        Me.ShearX_Label.Text = "Shear in X-direction ="
        '
        'ShearX_Box
        '
        Me.ShearX_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShearX_Box.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShearX_Box.ForeColor = System.Drawing.Color.Black
        Me.ShearX_Box.Location = New System.Drawing.Point(177, 97)
        Me.ShearX_Box.Name = "ShearX_Box"
        Me.ShearX_Box.Size = New System.Drawing.Size(76, 25)
        Me.ShearX_Box.TabIndex = 135
        Me.ShearX_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tension_Label
        '
        Me.Tension_Label.AutoSize = True
        Me.Tension_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tension_Label.ForeColor = System.Drawing.Color.Black
        Me.Tension_Label.Location = New System.Drawing.Point(105, 69)
        Me.Tension_Label.Name = "Tension_Label"
        Me.Tension_Label.Size = New System.Drawing.Size(65, 17)
        Me.Tension_Label.TabIndex = 134
        Me.Tension_Label.Text = "Tension ="
        '
        'D3343_Label
        '
        Me.D3343_Label.AutoSize = True
        Me.D3343_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D3343_Label.ForeColor = System.Drawing.Color.Black
        Me.D3343_Label.Location = New System.Drawing.Point(6, 27)
        Me.D3343_Label.Name = "D3343_Label"
        Me.D3343_Label.Size = New System.Drawing.Size(0, 17)
        Me.D3343_Label.TabIndex = 127
        '
        'Overstrength_Groupbox
        '
        Me.Overstrength_Groupbox.Controls.Add(Me.IBC1908_Label)
        Me.Overstrength_Groupbox.Controls.Add(Me.D336_Label)
        Me.Overstrength_Groupbox.Controls.Add(Me.D3334_Label)
        Me.Overstrength_Groupbox.Controls.Add(Me.Overstrength_Label)
        Me.Overstrength_Groupbox.Controls.Add(Me.Overstrength_Box)
        Me.Overstrength_Groupbox.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Bold)
        Me.Overstrength_Groupbox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Overstrength_Groupbox.Location = New System.Drawing.Point(12, 432)
        Me.Overstrength_Groupbox.Name = "Overstrength_Groupbox"
        Me.Overstrength_Groupbox.Size = New System.Drawing.Size(675, 89)
        Me.Overstrength_Groupbox.TabIndex = 144
        Me.Overstrength_Groupbox.TabStop = False
        Me.Overstrength_Groupbox.Text = "Overstrength factor"
        '
        'IBC1908_Label
        '
        Me.IBC1908_Label.AutoSize = True
        Me.IBC1908_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IBC1908_Label.ForeColor = System.Drawing.Color.Black
        Me.IBC1908_Label.Location = New System.Drawing.Point(6, 31)
        Me.IBC1908_Label.Name = "IBC1908_Label"
        Me.IBC1908_Label.Size = New System.Drawing.Size(328, 17)
        Me.IBC1908_Label.TabIndex = 138
        Me.IBC1908_Label.Text = " - Per 2006 IBC Section 1908.1.16 for tension and shear"
        '
        'D336_Label
        '
        Me.D336_Label.AutoSize = True
        Me.D336_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D336_Label.ForeColor = System.Drawing.Color.Black
        Me.D336_Label.Location = New System.Drawing.Point(6, 31)
        Me.D336_Label.Name = "D336_Label"
        Me.D336_Label.Size = New System.Drawing.Size(0, 13)
        Me.D336_Label.TabIndex = 137
        '
        'D3334_Label
        '
        Me.D3334_Label.AutoSize = True
        Me.D3334_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D3334_Label.ForeColor = System.Drawing.Color.Black
        Me.D3334_Label.Location = New System.Drawing.Point(6, 31)
        Me.D3334_Label.Name = "D3334_Label"
        Me.D3334_Label.Size = New System.Drawing.Size(0, 17)
        Me.D3334_Label.TabIndex = 128
        '
        'Overstrength_Label
        '
        Me.Overstrength_Label.AutoSize = True
        Me.Overstrength_Label.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Overstrength_Label.ForeColor = System.Drawing.Color.Black
        Me.Overstrength_Label.Location = New System.Drawing.Point(53, 60)
        Me.Overstrength_Label.Name = "Overstrength_Label"
        Me.Overstrength_Label.Size = New System.Drawing.Size(200, 17)
        Me.Overstrength_Label.TabIndex = 136
        Me.Overstrength_Label.Text = "Structural Overstrength Factor = "
        '
        'Overstrength_Box
        '
        Me.Overstrength_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Overstrength_Box.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Overstrength_Box.ForeColor = System.Drawing.Color.Black
        Me.Overstrength_Box.Location = New System.Drawing.Point(262, 57)
        Me.Overstrength_Box.Name = "Overstrength_Box"
        Me.Overstrength_Box.Size = New System.Drawing.Size(37, 25)
        Me.Overstrength_Box.TabIndex = 135
        Me.Overstrength_Box.Text = "2.5"
        Me.Overstrength_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.Black
        Me.cmdOK.Location = New System.Drawing.Point(12, 527)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(675, 42)
        Me.cmdOK.TabIndex = 145
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'CodePreferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(699, 581)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Overstrength_Groupbox)
        Me.Controls.Add(Me.Brittle_Groupbox)
        Me.Controls.Add(Me.Brittle_Label)
        Me.Controls.Add(Me.LC_Combo)
        Me.Controls.Add(Me.LC_Label)
        Me.Controls.Add(Me.Code_Combo)
        Me.Controls.Add(Me.Code_Label)
        Me.Controls.Add(Me.SDC_Combo)
        Me.Controls.Add(Me.SDC_Label)
        Me.Controls.Add(Me.CodePref_Label)
        Me.Controls.Add(Me.Stmin_Label)
        Me.Controls.Add(Me.Weld_Label)
        Me.Controls.Add(Me.Stmin_Checkbox)
        Me.Controls.Add(Me.Weld_Checkbox)
        Me.Controls.Add(Me.Sh_Load_Label)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CodePreferences"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Code Preferences"
        Me.TopMost = True
        Me.Brittle_Groupbox.ResumeLayout(False)
        Me.Brittle_Groupbox.PerformLayout()
        Me.Overstrength_Groupbox.ResumeLayout(False)
        Me.Overstrength_Groupbox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Sh_Load_Label As System.Windows.Forms.Label
    Friend WithEvents Stmin_Label As System.Windows.Forms.Label
    Friend WithEvents Weld_Label As System.Windows.Forms.Label
    Friend WithEvents Stmin_Checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents Weld_Checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents CodePref_Label As System.Windows.Forms.Label
    Friend WithEvents SDC_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents SDC_Label As System.Windows.Forms.Label
    Friend WithEvents Code_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Code_Label As System.Windows.Forms.Label
    Friend WithEvents LC_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents LC_Label As System.Windows.Forms.Label
    Friend WithEvents Brittle_Label As System.Windows.Forms.Label
    Friend WithEvents Brittle_Groupbox As System.Windows.Forms.GroupBox
    Friend WithEvents kips3_Label As System.Windows.Forms.Label
    Friend WithEvents kips2_Label As System.Windows.Forms.Label
    Friend WithEvents kips1_Label As System.Windows.Forms.Label
    Friend WithEvents D335_05_Label As System.Windows.Forms.Label
    Friend WithEvents D335_08_Label As System.Windows.Forms.Label
    Friend WithEvents ShearY_Label As System.Windows.Forms.Label
    Public WithEvents ShearY_Box As System.Windows.Forms.TextBox
    Public WithEvents Tension_Box As System.Windows.Forms.TextBox
    Friend WithEvents ShearX_Label As System.Windows.Forms.Label
    Public WithEvents ShearX_Box As System.Windows.Forms.TextBox
    Friend WithEvents Tension_Label As System.Windows.Forms.Label
    Friend WithEvents D3343_Label As System.Windows.Forms.Label
    Friend WithEvents Overstrength_Groupbox As System.Windows.Forms.GroupBox
    Friend WithEvents IBC1908_Label As System.Windows.Forms.Label
    Friend WithEvents D336_Label As System.Windows.Forms.Label
    Friend WithEvents D3334_Label As System.Windows.Forms.Label
    Friend WithEvents Overstrength_Label As System.Windows.Forms.Label
    Public WithEvents Overstrength_Box As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
