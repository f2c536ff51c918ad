Partial Class AnchorProperties
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnchorProperties))
        Me.AnchorsTab_Panel = New System.Windows.Forms.Panel
        Me.CreateButton = New System.Windows.Forms.Button
        Me.Emb_label = New System.Windows.Forms.Label
        Me.EmbBox = New System.Windows.Forms.ComboBox
        Me.OKbutton = New System.Windows.Forms.Button
        Me.Steel_Groupbox = New System.Windows.Forms.GroupBox
        Me.futa_Box = New System.Windows.Forms.TextBox
        Me.fy_Box = New System.Windows.Forms.TextBox
        Me.CS_Label = New System.Windows.Forms.Label
        Me.Ductile_Box = New System.Windows.Forms.ComboBox
        Me.fy_Label = New System.Windows.Forms.Label
        Me.Ductile_Label = New System.Windows.Forms.Label
        Me.futa_Label = New System.Windows.Forms.Label
        Me.SteelType_Combo = New System.Windows.Forms.ComboBox
        Me.Steel_Label = New System.Windows.Forms.Label
        Me.Anchor_Groupbox = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.AnchorList = New System.Windows.Forms.ListBox
        Me.Adhesive_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LongTemp_Box = New System.Windows.Forms.TextBox
        Me.ShortTemp_Box = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SpIn_Label = New System.Windows.Forms.Label
        Me.Cond_Label = New System.Windows.Forms.Label
        Me.Temp_Label = New System.Windows.Forms.Label
        Me.Drill_Label = New System.Windows.Forms.Label
        Me.SpInBox = New System.Windows.Forms.ComboBox
        Me.CondBox = New System.Windows.Forms.ComboBox
        Me.Drillbox = New System.Windows.Forms.ComboBox
        Me.Anchor_Panel = New System.Windows.Forms.Panel
        Me.ScrewCoverPanel = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.CoverPanel = New System.Windows.Forms.Panel
        Me.tfix_Label = New System.Windows.Forms.Label
        Me.tfix_Box = New System.Windows.Forms.TextBox
        Me.Abrg_Box = New System.Windows.Forms.TextBox
        Me.hef_Box = New System.Windows.Forms.TextBox
        Me.Ase_Box = New System.Windows.Forms.TextBox
        Me.da_Box = New System.Windows.Forms.TextBox
        Me.ha_Box = New System.Windows.Forms.TextBox
        Me.AnchorType_Label = New System.Windows.Forms.Label
        Me.Help_Button = New System.Windows.Forms.Button
        Me.Anchor_Label = New System.Windows.Forms.Label
        Me.AnchorType_Combo = New System.Windows.Forms.ComboBox
        Me.Adhesive_Picture = New System.Windows.Forms.PictureBox
        Me.Undercut_Picture = New System.Windows.Forms.PictureBox
        Me.JLHook_Picture = New System.Windows.Forms.PictureBox
        Me.HeadedStud_Picture = New System.Windows.Forms.PictureBox
        Me.HeadedBolt_Picture = New System.Windows.Forms.PictureBox
        Me.Expansion_Picture = New System.Windows.Forms.PictureBox
        Me.AnchorsTab_Panel.SuspendLayout()
        Me.Steel_Groupbox.SuspendLayout()
        Me.Anchor_Groupbox.SuspendLayout()
        Me.Adhesive_GroupBox.SuspendLayout()
        Me.Anchor_Panel.SuspendLayout()
        Me.ScrewCoverPanel.SuspendLayout()
        CType(Me.Adhesive_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Undercut_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JLHook_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadedStud_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadedBolt_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Expansion_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AnchorsTab_Panel
        '
        Me.AnchorsTab_Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.AnchorsTab_Panel.Controls.Add(Me.CreateButton)
        Me.AnchorsTab_Panel.Controls.Add(Me.Emb_label)
        Me.AnchorsTab_Panel.Controls.Add(Me.EmbBox)
        Me.AnchorsTab_Panel.Controls.Add(Me.OKbutton)
        Me.AnchorsTab_Panel.Controls.Add(Me.Steel_Groupbox)
        Me.AnchorsTab_Panel.Controls.Add(Me.Anchor_Groupbox)
        Me.AnchorsTab_Panel.Controls.Add(Me.Adhesive_GroupBox)
        Me.AnchorsTab_Panel.Controls.Add(Me.Anchor_Panel)
        Me.AnchorsTab_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AnchorsTab_Panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorsTab_Panel.Location = New System.Drawing.Point(0, 0)
        Me.AnchorsTab_Panel.Name = "AnchorsTab_Panel"
        Me.AnchorsTab_Panel.Size = New System.Drawing.Size(956, 572)
        Me.AnchorsTab_Panel.TabIndex = 1
        '
        'CreateButton
        '
        Me.CreateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CreateButton.FlatAppearance.BorderSize = 0
        Me.CreateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CreateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateButton.ForeColor = System.Drawing.Color.Black
        Me.CreateButton.Location = New System.Drawing.Point(6, 515)
        Me.CreateButton.Name = "CreateButton"
        Me.CreateButton.Size = New System.Drawing.Size(161, 41)
        Me.CreateButton.TabIndex = 1
        Me.CreateButton.Text = "Create your anchor"
        Me.CreateButton.UseVisualStyleBackColor = False
        '
        'Emb_label
        '
        Me.Emb_label.AutoSize = True
        Me.Emb_label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Emb_label.ForeColor = System.Drawing.Color.GhostWhite
        Me.Emb_label.Location = New System.Drawing.Point(941, 30)
        Me.Emb_label.Name = "Emb_label"
        Me.Emb_label.Size = New System.Drawing.Size(123, 17)
        Me.Emb_label.TabIndex = 21
        Me.Emb_label.Text = "Embedment Depth"
        Me.Emb_label.Visible = False
        '
        'EmbBox
        '
        Me.EmbBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EmbBox.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmbBox.FormattingEnabled = True
        Me.EmbBox.Items.AddRange(New Object() {"All", "Normal", "Deep"})
        Me.EmbBox.Location = New System.Drawing.Point(938, 52)
        Me.EmbBox.Name = "EmbBox"
        Me.EmbBox.Size = New System.Drawing.Size(113, 23)
        Me.EmbBox.TabIndex = 20
        Me.EmbBox.Text = "All"
        Me.EmbBox.Visible = False
        '
        'OKbutton
        '
        Me.OKbutton.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.OKbutton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.OKbutton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.OKbutton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.OKbutton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKbutton.ForeColor = System.Drawing.Color.Black
        Me.OKbutton.Location = New System.Drawing.Point(173, 515)
        Me.OKbutton.Name = "OKbutton"
        Me.OKbutton.Size = New System.Drawing.Size(146, 41)
        Me.OKbutton.TabIndex = 16
        Me.OKbutton.Text = "OK"
        Me.OKbutton.UseVisualStyleBackColor = False
        '
        'Steel_Groupbox
        '
        Me.Steel_Groupbox.Controls.Add(Me.futa_Box)
        Me.Steel_Groupbox.Controls.Add(Me.fy_Box)
        Me.Steel_Groupbox.Controls.Add(Me.CS_Label)
        Me.Steel_Groupbox.Controls.Add(Me.Ductile_Box)
        Me.Steel_Groupbox.Controls.Add(Me.fy_Label)
        Me.Steel_Groupbox.Controls.Add(Me.Ductile_Label)
        Me.Steel_Groupbox.Controls.Add(Me.futa_Label)
        Me.Steel_Groupbox.Controls.Add(Me.SteelType_Combo)
        Me.Steel_Groupbox.Controls.Add(Me.Steel_Label)
        Me.Steel_Groupbox.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Bold)
        Me.Steel_Groupbox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Steel_Groupbox.Location = New System.Drawing.Point(6, 406)
        Me.Steel_Groupbox.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Steel_Groupbox.Name = "Steel_Groupbox"
        Me.Steel_Groupbox.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Steel_Groupbox.Size = New System.Drawing.Size(313, 106)
        Me.Steel_Groupbox.TabIndex = 15
        Me.Steel_Groupbox.TabStop = False
        Me.Steel_Groupbox.Text = "Anchor Steel"
        '
        'futa_Box
        '
        Me.futa_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.futa_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.futa_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.futa_Box.Location = New System.Drawing.Point(45, 56)
        Me.futa_Box.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.futa_Box.Name = "futa_Box"
        Me.futa_Box.Size = New System.Drawing.Size(53, 23)
        Me.futa_Box.TabIndex = 128
        Me.futa_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fy_Box
        '
        Me.fy_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.fy_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fy_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fy_Box.Location = New System.Drawing.Point(133, 56)
        Me.fy_Box.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fy_Box.Name = "fy_Box"
        Me.fy_Box.Size = New System.Drawing.Size(58, 23)
        Me.fy_Box.TabIndex = 129
        Me.fy_Box.Text = "58000"
        Me.fy_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CS_Label
        '
        Me.CS_Label.AutoSize = True
        Me.CS_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_Label.ForeColor = System.Drawing.Color.DarkGreen
        Me.CS_Label.Location = New System.Drawing.Point(65, 84)
        Me.CS_Label.Name = "CS_Label"
        Me.CS_Label.Size = New System.Drawing.Size(187, 13)
        Me.CS_Label.TabIndex = 16
        Me.CS_Label.Text = "CS: Carbon Steel, SS: Stainless Steel"
        Me.CS_Label.Visible = False
        '
        'Ductile_Box
        '
        Me.Ductile_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ductile_Box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ductile_Box.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ductile_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ductile_Box.FormattingEnabled = True
        Me.Ductile_Box.Items.AddRange(New Object() {"Yes", "No"})
        Me.Ductile_Box.Location = New System.Drawing.Point(246, 55)
        Me.Ductile_Box.Name = "Ductile_Box"
        Me.Ductile_Box.Size = New System.Drawing.Size(55, 23)
        Me.Ductile_Box.TabIndex = 130
        '
        'fy_Label
        '
        Me.fy_Label.AutoSize = True
        Me.fy_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fy_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.fy_Label.Location = New System.Drawing.Point(101, 56)
        Me.fy_Label.Name = "fy_Label"
        Me.fy_Label.Size = New System.Drawing.Size(29, 17)
        Me.fy_Label.TabIndex = 137
        Me.fy_Label.Text = "Fya"
        Me.fy_Label.Visible = False
        '
        'Ductile_Label
        '
        Me.Ductile_Label.AutoSize = True
        Me.Ductile_Label.BackColor = System.Drawing.Color.Transparent
        Me.Ductile_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ductile_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ductile_Label.Location = New System.Drawing.Point(194, 56)
        Me.Ductile_Label.Name = "Ductile_Label"
        Me.Ductile_Label.Size = New System.Drawing.Size(49, 17)
        Me.Ductile_Label.TabIndex = 136
        Me.Ductile_Label.Text = "Ductile"
        '
        'futa_Label
        '
        Me.futa_Label.AutoSize = True
        Me.futa_Label.BackColor = System.Drawing.Color.Transparent
        Me.futa_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.futa_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.futa_Label.Location = New System.Drawing.Point(7, 56)
        Me.futa_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.futa_Label.Name = "futa_Label"
        Me.futa_Label.Size = New System.Drawing.Size(35, 17)
        Me.futa_Label.TabIndex = 132
        Me.futa_Label.Text = "Futa"
        '
        'SteelType_Combo
        '
        Me.SteelType_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.SteelType_Combo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SteelType_Combo.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SteelType_Combo.FormattingEnabled = True
        Me.SteelType_Combo.Items.AddRange(New Object() {"AWS D1.1 Grade B", "ASTM A 307 Grade A", "ASTM A 307 Grade C", "ASTM A 354 Grade BC", "ASTM A 354 Grade BD", "ASTM A 449 Grade 1", "ASTM F 1554 Grade 36", "ASTM F 1554 Grade 55", "ASTM F 1554 Grade 105", "OTHER"})
        Me.SteelType_Combo.Location = New System.Drawing.Point(49, 21)
        Me.SteelType_Combo.Name = "SteelType_Combo"
        Me.SteelType_Combo.Size = New System.Drawing.Size(253, 23)
        Me.SteelType_Combo.TabIndex = 127
        Me.SteelType_Combo.Text = "AWS D1.1 Grade B"
        '
        'Steel_Label
        '
        Me.Steel_Label.AutoSize = True
        Me.Steel_Label.BackColor = System.Drawing.Color.Transparent
        Me.Steel_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Steel_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Steel_Label.Location = New System.Drawing.Point(4, 18)
        Me.Steel_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Steel_Label.Name = "Steel_Label"
        Me.Steel_Label.Size = New System.Drawing.Size(37, 17)
        Me.Steel_Label.TabIndex = 131
        Me.Steel_Label.Text = "Steel"
        '
        'Anchor_Groupbox
        '
        Me.Anchor_Groupbox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Anchor_Groupbox.Controls.Add(Me.Label4)
        Me.Anchor_Groupbox.Controls.Add(Me.AnchorList)
        Me.Anchor_Groupbox.Enabled = False
        Me.Anchor_Groupbox.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Bold)
        Me.Anchor_Groupbox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Anchor_Groupbox.Location = New System.Drawing.Point(332, 86)
        Me.Anchor_Groupbox.Name = "Anchor_Groupbox"
        Me.Anchor_Groupbox.Size = New System.Drawing.Size(614, 459)
        Me.Anchor_Groupbox.TabIndex = 13
        Me.Anchor_Groupbox.TabStop = False
        Me.Anchor_Groupbox.Text = "Select Anchors"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label4.Location = New System.Drawing.Point(196, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(415, 15)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Select a user defined anchor and press ""delete"" or ""E"" keys to delete/edit "
        '
        'AnchorList
        '
        Me.AnchorList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AnchorList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AnchorList.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorList.FormattingEnabled = True
        Me.AnchorList.HorizontalScrollbar = True
        Me.AnchorList.ItemHeight = 16
        Me.AnchorList.Location = New System.Drawing.Point(3, 22)
        Me.AnchorList.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AnchorList.Name = "AnchorList"
        Me.AnchorList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AnchorList.ScrollAlwaysVisible = True
        Me.AnchorList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.AnchorList.Size = New System.Drawing.Size(608, 434)
        Me.AnchorList.TabIndex = 0
        '
        'Adhesive_GroupBox
        '
        Me.Adhesive_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Adhesive_GroupBox.Controls.Add(Me.Label2)
        Me.Adhesive_GroupBox.Controls.Add(Me.Label3)
        Me.Adhesive_GroupBox.Controls.Add(Me.LongTemp_Box)
        Me.Adhesive_GroupBox.Controls.Add(Me.ShortTemp_Box)
        Me.Adhesive_GroupBox.Controls.Add(Me.Label1)
        Me.Adhesive_GroupBox.Controls.Add(Me.SpIn_Label)
        Me.Adhesive_GroupBox.Controls.Add(Me.Cond_Label)
        Me.Adhesive_GroupBox.Controls.Add(Me.Temp_Label)
        Me.Adhesive_GroupBox.Controls.Add(Me.Drill_Label)
        Me.Adhesive_GroupBox.Controls.Add(Me.SpInBox)
        Me.Adhesive_GroupBox.Controls.Add(Me.CondBox)
        Me.Adhesive_GroupBox.Controls.Add(Me.Drillbox)
        Me.Adhesive_GroupBox.Enabled = False
        Me.Adhesive_GroupBox.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Bold)
        Me.Adhesive_GroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Adhesive_GroupBox.Location = New System.Drawing.Point(332, 5)
        Me.Adhesive_GroupBox.Name = "Adhesive_GroupBox"
        Me.Adhesive_GroupBox.Size = New System.Drawing.Size(614, 79)
        Me.Adhesive_GroupBox.TabIndex = 12
        Me.Adhesive_GroupBox.TabStop = False
        Me.Adhesive_GroupBox.Text = "Adhesive Anchor Installation/Site Condition"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(587, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "F"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(587, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 17)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "F"
        '
        'LongTemp_Box
        '
        Me.LongTemp_Box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LongTemp_Box.Location = New System.Drawing.Point(541, 52)
        Me.LongTemp_Box.Name = "LongTemp_Box"
        Me.LongTemp_Box.Size = New System.Drawing.Size(44, 23)
        Me.LongTemp_Box.TabIndex = 22
        Me.LongTemp_Box.Text = "110"
        Me.LongTemp_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ShortTemp_Box
        '
        Me.ShortTemp_Box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShortTemp_Box.Location = New System.Drawing.Point(541, 24)
        Me.ShortTemp_Box.Name = "ShortTemp_Box"
        Me.ShortTemp_Box.Size = New System.Drawing.Size(44, 23)
        Me.ShortTemp_Box.TabIndex = 21
        Me.ShortTemp_Box.Text = "180"
        Me.ShortTemp_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(371, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 22)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Max. Long Term Temp.="
        '
        'SpIn_Label
        '
        Me.SpIn_Label.AutoSize = True
        Me.SpIn_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpIn_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SpIn_Label.Location = New System.Drawing.Point(246, 25)
        Me.SpIn_Label.Name = "SpIn_Label"
        Me.SpIn_Label.Size = New System.Drawing.Size(120, 17)
        Me.SpIn_Label.TabIndex = 19
        Me.SpIn_Label.Text = "Special  Inspection"
        '
        'Cond_Label
        '
        Me.Cond_Label.AutoSize = True
        Me.Cond_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cond_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Cond_Label.Location = New System.Drawing.Point(127, 25)
        Me.Cond_Label.Name = "Cond_Label"
        Me.Cond_Label.Size = New System.Drawing.Size(93, 17)
        Me.Cond_Label.TabIndex = 18
        Me.Cond_Label.Text = "Site Condition"
        '
        'Temp_Label
        '
        Me.Temp_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temp_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Temp_Label.Location = New System.Drawing.Point(371, 25)
        Me.Temp_Label.Name = "Temp_Label"
        Me.Temp_Label.Size = New System.Drawing.Size(164, 22)
        Me.Temp_Label.TabIndex = 17
        Me.Temp_Label.Text = "Max. Short Term Temp.="
        '
        'Drill_Label
        '
        Me.Drill_Label.AutoSize = True
        Me.Drill_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drill_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Drill_Label.Location = New System.Drawing.Point(4, 25)
        Me.Drill_Label.Name = "Drill_Label"
        Me.Drill_Label.Size = New System.Drawing.Size(102, 17)
        Me.Drill_Label.TabIndex = 16
        Me.Drill_Label.Text = "Drilling Method"
        '
        'SpInBox
        '
        Me.SpInBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpInBox.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpInBox.FormattingEnabled = True
        Me.SpInBox.Items.AddRange(New Object() {"Continuous", "Periodic"})
        Me.SpInBox.Location = New System.Drawing.Point(249, 47)
        Me.SpInBox.Name = "SpInBox"
        Me.SpInBox.Size = New System.Drawing.Size(113, 23)
        Me.SpInBox.TabIndex = 15
        Me.SpInBox.Text = "Continuous"
        '
        'CondBox
        '
        Me.CondBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CondBox.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CondBox.FormattingEnabled = True
        Me.CondBox.Items.AddRange(New Object() {"Dry", "Saturated", "Water-Filled", "Under Water"})
        Me.CondBox.Location = New System.Drawing.Point(130, 47)
        Me.CondBox.Name = "CondBox"
        Me.CondBox.Size = New System.Drawing.Size(113, 23)
        Me.CondBox.TabIndex = 14
        Me.CondBox.Text = "Dry"
        '
        'Drillbox
        '
        Me.Drillbox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Drillbox.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drillbox.FormattingEnabled = True
        Me.Drillbox.Items.AddRange(New Object() {"Hammer Drill", "Core Drill"})
        Me.Drillbox.Location = New System.Drawing.Point(6, 47)
        Me.Drillbox.Name = "Drillbox"
        Me.Drillbox.Size = New System.Drawing.Size(118, 23)
        Me.Drillbox.TabIndex = 12
        Me.Drillbox.Text = "Hammer Drill"
        '
        'Anchor_Panel
        '
        Me.Anchor_Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Anchor_Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Anchor_Panel.Controls.Add(Me.ScrewCoverPanel)
        Me.Anchor_Panel.Controls.Add(Me.CoverPanel)
        Me.Anchor_Panel.Controls.Add(Me.tfix_Label)
        Me.Anchor_Panel.Controls.Add(Me.tfix_Box)
        Me.Anchor_Panel.Controls.Add(Me.Abrg_Box)
        Me.Anchor_Panel.Controls.Add(Me.hef_Box)
        Me.Anchor_Panel.Controls.Add(Me.Ase_Box)
        Me.Anchor_Panel.Controls.Add(Me.da_Box)
        Me.Anchor_Panel.Controls.Add(Me.ha_Box)
        Me.Anchor_Panel.Controls.Add(Me.AnchorType_Label)
        Me.Anchor_Panel.Controls.Add(Me.Help_Button)
        Me.Anchor_Panel.Controls.Add(Me.Anchor_Label)
        Me.Anchor_Panel.Controls.Add(Me.AnchorType_Combo)
        Me.Anchor_Panel.Controls.Add(Me.Adhesive_Picture)
        Me.Anchor_Panel.Controls.Add(Me.Undercut_Picture)
        Me.Anchor_Panel.Controls.Add(Me.JLHook_Picture)
        Me.Anchor_Panel.Controls.Add(Me.HeadedStud_Picture)
        Me.Anchor_Panel.Controls.Add(Me.HeadedBolt_Picture)
        Me.Anchor_Panel.Controls.Add(Me.Expansion_Picture)
        Me.Anchor_Panel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Anchor_Panel.Location = New System.Drawing.Point(6, 10)
        Me.Anchor_Panel.Name = "Anchor_Panel"
        Me.Anchor_Panel.Size = New System.Drawing.Size(313, 396)
        Me.Anchor_Panel.TabIndex = 7
        '
        'ScrewCoverPanel
        '
        Me.ScrewCoverPanel.BackColor = System.Drawing.Color.Black
        Me.ScrewCoverPanel.Controls.Add(Me.Panel2)
        Me.ScrewCoverPanel.ForeColor = System.Drawing.Color.IndianRed
        Me.ScrewCoverPanel.Location = New System.Drawing.Point(123, 176)
        Me.ScrewCoverPanel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ScrewCoverPanel.Name = "ScrewCoverPanel"
        Me.ScrewCoverPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ScrewCoverPanel.Size = New System.Drawing.Size(28, 18)
        Me.ScrewCoverPanel.TabIndex = 23
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.ForeColor = System.Drawing.Color.IndianRed
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(28, 17)
        Me.Panel2.TabIndex = 24
        '
        'CoverPanel
        '
        Me.CoverPanel.BackColor = System.Drawing.Color.White
        Me.CoverPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CoverPanel.Location = New System.Drawing.Point(27, 41)
        Me.CoverPanel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CoverPanel.Name = "CoverPanel"
        Me.CoverPanel.Size = New System.Drawing.Size(272, 135)
        Me.CoverPanel.TabIndex = 122
        Me.CoverPanel.Visible = False
        '
        'tfix_Label
        '
        Me.tfix_Label.AutoSize = True
        Me.tfix_Label.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.tfix_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfix_Label.ForeColor = System.Drawing.Color.Blue
        Me.tfix_Label.Location = New System.Drawing.Point(180, 179)
        Me.tfix_Label.Name = "tfix_Label"
        Me.tfix_Label.Size = New System.Drawing.Size(86, 17)
        Me.tfix_Label.TabIndex = 121
        Me.tfix_Label.Text = "Enter tfix (in)"
        '
        'tfix_Box
        '
        Me.tfix_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tfix_Box.Location = New System.Drawing.Point(174, 201)
        Me.tfix_Box.Name = "tfix_Box"
        Me.tfix_Box.Size = New System.Drawing.Size(100, 22)
        Me.tfix_Box.TabIndex = 120
        Me.tfix_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Abrg_Box
        '
        Me.Abrg_Box.BackColor = System.Drawing.Color.White
        Me.Abrg_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Abrg_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Abrg_Box.Location = New System.Drawing.Point(229, 136)
        Me.Abrg_Box.Name = "Abrg_Box"
        Me.Abrg_Box.Size = New System.Drawing.Size(45, 20)
        Me.Abrg_Box.TabIndex = 25
        Me.Abrg_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'hef_Box
        '
        Me.hef_Box.BackColor = System.Drawing.Color.White
        Me.hef_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.hef_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hef_Box.Location = New System.Drawing.Point(60, 249)
        Me.hef_Box.Name = "hef_Box"
        Me.hef_Box.Size = New System.Drawing.Size(45, 20)
        Me.hef_Box.TabIndex = 26
        Me.hef_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Ase_Box
        '
        Me.Ase_Box.BackColor = System.Drawing.Color.White
        Me.Ase_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ase_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ase_Box.Location = New System.Drawing.Point(84, 136)
        Me.Ase_Box.Name = "Ase_Box"
        Me.Ase_Box.Size = New System.Drawing.Size(45, 20)
        Me.Ase_Box.TabIndex = 24
        Me.Ase_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'da_Box
        '
        Me.da_Box.BackColor = System.Drawing.Color.White
        Me.da_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.da_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da_Box.Location = New System.Drawing.Point(144, 68)
        Me.da_Box.Name = "da_Box"
        Me.da_Box.Size = New System.Drawing.Size(45, 20)
        Me.da_Box.TabIndex = 23
        Me.da_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ha_Box
        '
        Me.ha_Box.BackColor = System.Drawing.Color.White
        Me.ha_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ha_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ha_Box.Location = New System.Drawing.Point(240, 257)
        Me.ha_Box.Name = "ha_Box"
        Me.ha_Box.ReadOnly = True
        Me.ha_Box.Size = New System.Drawing.Size(45, 20)
        Me.ha_Box.TabIndex = 21
        Me.ha_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AnchorType_Label
        '
        Me.AnchorType_Label.AutoSize = True
        Me.AnchorType_Label.BackColor = System.Drawing.Color.Transparent
        Me.AnchorType_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorType_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AnchorType_Label.Location = New System.Drawing.Point(141, 8)
        Me.AnchorType_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AnchorType_Label.Name = "AnchorType_Label"
        Me.AnchorType_Label.Size = New System.Drawing.Size(36, 17)
        Me.AnchorType_Label.TabIndex = 79
        Me.AnchorType_Label.Text = "Type"
        '
        'Help_Button
        '
        Me.Help_Button.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.Help_Button.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.Help_Button.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.Help_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Help_Button.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_Button.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Help_Button.Location = New System.Drawing.Point(219, 63)
        Me.Help_Button.Name = "Help_Button"
        Me.Help_Button.Size = New System.Drawing.Size(65, 29)
        Me.Help_Button.TabIndex = 22
        Me.Help_Button.Text = "HELP"
        Me.Help_Button.UseVisualStyleBackColor = True
        '
        'Anchor_Label
        '
        Me.Anchor_Label.AutoSize = True
        Me.Anchor_Label.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Bold)
        Me.Anchor_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Anchor_Label.Location = New System.Drawing.Point(6, 11)
        Me.Anchor_Label.Name = "Anchor_Label"
        Me.Anchor_Label.Size = New System.Drawing.Size(78, 19)
        Me.Anchor_Label.TabIndex = 114
        Me.Anchor_Label.Text = "ANCHORS"
        '
        'AnchorType_Combo
        '
        Me.AnchorType_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.AnchorType_Combo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AnchorType_Combo.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorType_Combo.FormattingEnabled = True
        Me.AnchorType_Combo.Items.AddRange(New Object() {"Headed Bolt", "Headed Stud", "J or L Hook", "Adhesive", "Undercut", "Expansion", "Screw"})
        Me.AnchorType_Combo.Location = New System.Drawing.Point(183, 6)
        Me.AnchorType_Combo.Name = "AnchorType_Combo"
        Me.AnchorType_Combo.Size = New System.Drawing.Size(119, 25)
        Me.AnchorType_Combo.TabIndex = 4
        Me.AnchorType_Combo.Text = "Expansion"
        '
        'Adhesive_Picture
        '
        Me.Adhesive_Picture.Image = CType(resources.GetObject("Adhesive_Picture.Image"), System.Drawing.Image)
        Me.Adhesive_Picture.InitialImage = Nothing
        Me.Adhesive_Picture.Location = New System.Drawing.Point(10, 37)
        Me.Adhesive_Picture.Name = "Adhesive_Picture"
        Me.Adhesive_Picture.Size = New System.Drawing.Size(293, 349)
        Me.Adhesive_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Adhesive_Picture.TabIndex = 117
        Me.Adhesive_Picture.TabStop = False
        '
        'Undercut_Picture
        '
        Me.Undercut_Picture.Image = CType(resources.GetObject("Undercut_Picture.Image"), System.Drawing.Image)
        Me.Undercut_Picture.InitialImage = Nothing
        Me.Undercut_Picture.Location = New System.Drawing.Point(11, 37)
        Me.Undercut_Picture.Name = "Undercut_Picture"
        Me.Undercut_Picture.Size = New System.Drawing.Size(292, 349)
        Me.Undercut_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Undercut_Picture.TabIndex = 118
        Me.Undercut_Picture.TabStop = False
        '
        'JLHook_Picture
        '
        Me.JLHook_Picture.Image = CType(resources.GetObject("JLHook_Picture.Image"), System.Drawing.Image)
        Me.JLHook_Picture.InitialImage = Nothing
        Me.JLHook_Picture.Location = New System.Drawing.Point(8, 38)
        Me.JLHook_Picture.Name = "JLHook_Picture"
        Me.JLHook_Picture.Size = New System.Drawing.Size(293, 349)
        Me.JLHook_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.JLHook_Picture.TabIndex = 116
        Me.JLHook_Picture.TabStop = False
        '
        'HeadedStud_Picture
        '
        Me.HeadedStud_Picture.Image = CType(resources.GetObject("HeadedStud_Picture.Image"), System.Drawing.Image)
        Me.HeadedStud_Picture.Location = New System.Drawing.Point(9, 38)
        Me.HeadedStud_Picture.Name = "HeadedStud_Picture"
        Me.HeadedStud_Picture.Size = New System.Drawing.Size(292, 349)
        Me.HeadedStud_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HeadedStud_Picture.TabIndex = 115
        Me.HeadedStud_Picture.TabStop = False
        '
        'HeadedBolt_Picture
        '
        Me.HeadedBolt_Picture.Image = CType(resources.GetObject("HeadedBolt_Picture.Image"), System.Drawing.Image)
        Me.HeadedBolt_Picture.Location = New System.Drawing.Point(9, 38)
        Me.HeadedBolt_Picture.Name = "HeadedBolt_Picture"
        Me.HeadedBolt_Picture.Size = New System.Drawing.Size(292, 349)
        Me.HeadedBolt_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HeadedBolt_Picture.TabIndex = 86
        Me.HeadedBolt_Picture.TabStop = False
        '
        'Expansion_Picture
        '
        Me.Expansion_Picture.Image = CType(resources.GetObject("Expansion_Picture.Image"), System.Drawing.Image)
        Me.Expansion_Picture.InitialImage = Nothing
        Me.Expansion_Picture.Location = New System.Drawing.Point(10, 37)
        Me.Expansion_Picture.Name = "Expansion_Picture"
        Me.Expansion_Picture.Size = New System.Drawing.Size(292, 349)
        Me.Expansion_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Expansion_Picture.TabIndex = 119
        Me.Expansion_Picture.TabStop = False
        '
        'AnchorProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(956, 572)
        Me.Controls.Add(Me.AnchorsTab_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AnchorProperties"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Anchor Properties"
        Me.TopMost = True
        Me.AnchorsTab_Panel.ResumeLayout(False)
        Me.AnchorsTab_Panel.PerformLayout()
        Me.Steel_Groupbox.ResumeLayout(False)
        Me.Steel_Groupbox.PerformLayout()
        Me.Anchor_Groupbox.ResumeLayout(False)
        Me.Anchor_Groupbox.PerformLayout()
        Me.Adhesive_GroupBox.ResumeLayout(False)
        Me.Adhesive_GroupBox.PerformLayout()
        Me.Anchor_Panel.ResumeLayout(False)
        Me.Anchor_Panel.PerformLayout()
        Me.ScrewCoverPanel.ResumeLayout(False)
        CType(Me.Adhesive_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Undercut_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JLHook_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadedStud_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadedBolt_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Expansion_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
