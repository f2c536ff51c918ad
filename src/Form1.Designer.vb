Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label100 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Units_Label = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Grid_Combo = New System.Windows.Forms.ComboBox()
        Me.Column_Box = New System.Windows.Forms.TextBox()
        Me.Row_Box = New System.Windows.Forms.TextBox()
        Me.AnchorNo_Box = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CB_Box = New System.Windows.Forms.TextBox()
        Me.Sy_Box = New System.Windows.Forms.TextBox()
        Me.CT_Box = New System.Windows.Forms.TextBox()
        Me.CR_Box = New System.Windows.Forms.TextBox()
        Me.Sx_Box = New System.Windows.Forms.TextBox()
        Me.CL_Box = New System.Windows.Forms.TextBox()
        Me.CpT_Box = New System.Windows.Forms.TextBox()
        Me.CpL_Box = New System.Windows.Forms.TextBox()
        Me.Lpy_Box = New System.Windows.Forms.TextBox()
        Me.Lpx_Box = New System.Windows.Forms.TextBox()
        Me.ey_Box = New System.Windows.Forms.TextBox()
        Me.ex_Box = New System.Windows.Forms.TextBox()
        Me.Nu_Box = New System.Windows.Forms.TextBox()
        Me.Nuseis_Box = New System.Windows.Forms.TextBox()
        Me.Mux_Box = New System.Windows.Forms.TextBox()
        Me.Muxseis_Box = New System.Windows.Forms.TextBox()
        Me.Muy_Box = New System.Windows.Forms.TextBox()
        Me.Muyseis_Box = New System.Windows.Forms.TextBox()
        Me.Vux_Box = New System.Windows.Forms.TextBox()
        Me.Vuxseis_Box = New System.Windows.Forms.TextBox()
        Me.Vuy_Box = New System.Windows.Forms.TextBox()
        Me.Vuyseis_Box = New System.Windows.Forms.TextBox()
        Me.Muz_Box = New System.Windows.Forms.TextBox()
        Me.Muzseis_Box = New System.Windows.Forms.TextBox()
        Me.Muys_Box = New System.Windows.Forms.TextBox()
        Me.Muxs_Box = New System.Windows.Forms.TextBox()
        Me.Nus_Box = New System.Windows.Forms.TextBox()
        Me.fc_Box = New System.Windows.Forms.TextBox()
        Me.ConCrack_Combo = New System.Windows.Forms.ComboBox()
        Me.Grout_Combo = New System.Windows.Forms.ComboBox()
        Me.ConType_Combo = New System.Windows.Forms.ComboBox()
        Me.epsilon0_Box = New System.Windows.Forms.TextBox()
        Me.Tension_Combo = New System.Windows.Forms.ComboBox()
        Me.Shear_Combo = New System.Windows.Forms.ComboBox()
        Me.D529_Box = New System.Windows.Forms.TextBox()
        Me.D629x_Box = New System.Windows.Forms.TextBox()
        Me.D629y_Box = New System.Windows.Forms.TextBox()
        Me.AnchorType_Combo = New System.Windows.Forms.ComboBox()
        Me.ha_Box = New System.Windows.Forms.TextBox()
        Me.da_Box = New System.Windows.Forms.TextBox()
        Me.Ase_Box = New System.Windows.Forms.TextBox()
        Me.hef_Box = New System.Windows.Forms.TextBox()
        Me.SteelType_Combo = New System.Windows.Forms.ComboBox()
        Me.Ductile_Box = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TakeSnap = New System.Windows.Forms.Button()
        Me.ReportFont = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Abrg_Box = New System.Windows.Forms.TextBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MinimizeWindow = New System.Windows.Forms.Button()
        Me.RestoreWindow = New System.Windows.Forms.Button()
        Me.CloseWindow = New System.Windows.Forms.Button()
        Me.Title1 = New System.Windows.Forms.Label()
        Me.ArrangeType_Label = New System.Windows.Forms.Label()
        Me.Column_Label = New System.Windows.Forms.Label()
        Me.Row_Label = New System.Windows.Forms.Label()
        Me.AnchorNo_Label = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.AnchorLocation_Panel = New System.Windows.Forms.Panel()
        Me.AnchorLocation_Label = New System.Windows.Forms.Label()
        Me.BasePlate_Panel = New System.Windows.Forms.Panel()
        Me.BasePlate_GroupBox = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BasePlate_CheckBox = New System.Windows.Forms.CheckBox()
        Me.BasePlate_Label = New System.Windows.Forms.Label()
        Me.Eccentricities_Panel = New System.Windows.Forms.Panel()
        Me.Eccentricities_Label2 = New System.Windows.Forms.Label()
        Me.Eccentricities_Label1 = New System.Windows.Forms.Label()
        Me.FrontPanel = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Arrange_Picture = New System.Windows.Forms.PictureBox()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.ArrangementPanel = New System.Windows.Forms.Panel()
        Me.Hc_Box = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BackPanel = New System.Windows.Forms.Panel()
        Me.BackPanel2 = New System.Windows.Forms.Panel()
        Me.MenuBarTable = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.PreferencesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SplittingFailureToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveAsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DefaultToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.EditToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.AddAnchorsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MaterialPropertiesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.AddLoadsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.AnalysisToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ResultModeToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.AboutUsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.TitleBar = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Load_Label = New System.Windows.Forms.Label()
        Me.Nu_Label = New System.Windows.Forms.Label()
        Me.Vux_Label = New System.Windows.Forms.Label()
        Me.Nuseis_Label = New System.Windows.Forms.Label()
        Me.Mux_Label = New System.Windows.Forms.Label()
        Me.Muxseis_Label = New System.Windows.Forms.Label()
        Me.Muy_Label = New System.Windows.Forms.Label()
        Me.Muyseis_Label = New System.Windows.Forms.Label()
        Me.Vuxseis_Label = New System.Windows.Forms.Label()
        Me.Vuy_Label = New System.Windows.Forms.Label()
        Me.Vuyseis_Label = New System.Windows.Forms.Label()
        Me.Muz_Label = New System.Windows.Forms.Label()
        Me.Muzseis_Label = New System.Windows.Forms.Label()
        Me.Sustain_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Con_Crack_Label = New System.Windows.Forms.Label()
        Me.Grout_Label = New System.Windows.Forms.Label()
        Me.Con_Label = New System.Windows.Forms.Label()
        Me.ConType_Label = New System.Windows.Forms.Label()
        Me.Sh_Load_Label = New System.Windows.Forms.Label()
        Me.Weld_Checkbox = New System.Windows.Forms.CheckBox()
        Me.Stmin_Checkbox = New System.Windows.Forms.CheckBox()
        Me.Weld_Label = New System.Windows.Forms.Label()
        Me.Stmin_Label = New System.Windows.Forms.Label()
        Me.Supp_Reinf_Label = New System.Windows.Forms.Label()
        Me.TensionSupp_Label = New System.Windows.Forms.Label()
        Me.ShearSupp_Label = New System.Windows.Forms.Label()
        Me.Anchor_Reinf_Label = New System.Windows.Forms.Label()
        Me.D529_Label = New System.Windows.Forms.Label()
        Me.kips4_Label = New System.Windows.Forms.Label()
        Me.D629_Label = New System.Windows.Forms.Label()
        Me.kips5_Label = New System.Windows.Forms.Label()
        Me.Reinf_Xdirection_Label = New System.Windows.Forms.Label()
        Me.kips6_Label = New System.Windows.Forms.Label()
        Me.Reinf_Ydirection_Label = New System.Windows.Forms.Label()
        Me.Anchor_Panel = New System.Windows.Forms.Panel()
        Me.Anchor_Label = New System.Windows.Forms.Label()
        Me.Help_Button = New System.Windows.Forms.Button()
        Me.AnchorType_Label = New System.Windows.Forms.Label()
        Me.tfix_Box = New System.Windows.Forms.TextBox()
        Me.tfix_Label = New System.Windows.Forms.Label()
        Me.Adhesive_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Drillbox = New System.Windows.Forms.ComboBox()
        Me.TempBox = New System.Windows.Forms.ComboBox()
        Me.CondBox = New System.Windows.Forms.ComboBox()
        Me.SpInBox = New System.Windows.Forms.ComboBox()
        Me.Drill_Label = New System.Windows.Forms.Label()
        Me.Temp_Label = New System.Windows.Forms.Label()
        Me.Cond_Label = New System.Windows.Forms.Label()
        Me.SpIn_Label = New System.Windows.Forms.Label()
        Me.Steel_Label = New System.Windows.Forms.Label()
        Me.futa_Label = New System.Windows.Forms.Label()
        Me.Ductile_Label = New System.Windows.Forms.Label()
        Me.fy_Label = New System.Windows.Forms.Label()
        Me.SteelText_Box = New System.Windows.Forms.TextBox()
        Me.CS_Label = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.StressStrain_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Undercut_Picture = New System.Windows.Forms.PictureBox()
        Me.Expansion_Picture = New System.Windows.Forms.PictureBox()
        Me.Adhesive_Picture = New System.Windows.Forms.PictureBox()
        Me.JLHook_Picture = New System.Windows.Forms.PictureBox()
        Me.HeadedStud_Picture = New System.Windows.Forms.PictureBox()
        Me.HeadedBolt_Picture = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.AnchorLocation_Panel.SuspendLayout()
        Me.BasePlate_Panel.SuspendLayout()
        Me.BasePlate_GroupBox.SuspendLayout()
        Me.Eccentricities_Panel.SuspendLayout()
        Me.FrontPanel.SuspendLayout()
        CType(Me.Arrange_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LeftPanel.SuspendLayout()
        Me.ArrangementPanel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackPanel.SuspendLayout()
        Me.BackPanel2.SuspendLayout()
        Me.MenuBarTable.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.TitleBar.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StressStrain_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Undercut_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Expansion_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Adhesive_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JLHook_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadedStud_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeadedBolt_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(490, 0)
        Me.Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(0, 16)
        Me.Label100.TabIndex = 2
        '
        'Units_Label
        '
        Me.Units_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Units_Label.AutoSize = True
        Me.Units_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Units_Label.Font = New System.Drawing.Font("Bahnschrift", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Units_Label.ForeColor = System.Drawing.Color.Black
        Me.Units_Label.Location = New System.Drawing.Point(794, 5)
        Me.Units_Label.Name = "Units_Label"
        Me.Units_Label.Size = New System.Drawing.Size(108, 13)
        Me.Units_Label.TabIndex = 65
        Me.Units_Label.Text = "UNITS: INCH and PSI"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.BackColor = System.Drawing.Color.White
        Me.ToolTip1.ForeColor = System.Drawing.Color.Black
        Me.ToolTip1.InitialDelay = 1000
        Me.ToolTip1.ReshowDelay = 20
        '
        'Grid_Combo
        '
        Me.Grid_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Grid_Combo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Grid_Combo.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid_Combo.FormattingEnabled = True
        Me.Grid_Combo.Items.AddRange(New Object() {"Grid", "Perimeter"})
        Me.Grid_Combo.Location = New System.Drawing.Point(176, 15)
        Me.Grid_Combo.Name = "Grid_Combo"
        Me.Grid_Combo.Size = New System.Drawing.Size(81, 25)
        Me.Grid_Combo.TabIndex = 155
        Me.Grid_Combo.Text = "Grid"
        Me.ToolTip1.SetToolTip(Me.Grid_Combo, "Select type of anchors arrangement: grid or perimeter")
        Me.ToolTip1.SetToolTip(Me.Grid_Combo, "Select type of anchors arrangement: grid or perimeter")
        '
        'Column_Box
        '
        Me.Column_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Column_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Column_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column_Box.ForeColor = System.Drawing.Color.Black
        Me.Column_Box.Location = New System.Drawing.Point(175, 105)
        Me.Column_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.Column_Box.Name = "Column_Box"
        Me.Column_Box.ReadOnly = True
        Me.Column_Box.Size = New System.Drawing.Size(82, 25)
        Me.Column_Box.TabIndex = 3
        Me.Column_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Column_Box, "Number of columns in the group")
        Me.ToolTip1.SetToolTip(Me.Column_Box, "Number of columns in the group")
        '
        'Row_Box
        '
        Me.Row_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Row_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Row_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Row_Box.ForeColor = System.Drawing.Color.Black
        Me.Row_Box.Location = New System.Drawing.Point(175, 75)
        Me.Row_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.Row_Box.Name = "Row_Box"
        Me.Row_Box.ReadOnly = True
        Me.Row_Box.Size = New System.Drawing.Size(82, 25)
        Me.Row_Box.TabIndex = 2
        Me.Row_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Row_Box, "Number of rows in the group")
        Me.ToolTip1.SetToolTip(Me.Row_Box, "Number of rows in the group")
        '
        'AnchorNo_Box
        '
        Me.AnchorNo_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.AnchorNo_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnchorNo_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorNo_Box.ForeColor = System.Drawing.Color.Black
        Me.AnchorNo_Box.Location = New System.Drawing.Point(175, 45)
        Me.AnchorNo_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.AnchorNo_Box.Name = "AnchorNo_Box"
        Me.AnchorNo_Box.Size = New System.Drawing.Size(82, 25)
        Me.AnchorNo_Box.TabIndex = 1
        Me.AnchorNo_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.AnchorNo_Box, "Total number of anchors in the group")
        Me.ToolTip1.SetToolTip(Me.AnchorNo_Box, "Total number of anchors in the group")
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe MDL2 Assets", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(956, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 161
        Me.Button1.Text = Global.Microsoft.VisualBasic.ChrW(&HE92C)
        Me.ToolTip1.SetToolTip(Me.Button1, "Zoom Extents")
        Me.ToolTip1.SetToolTip(Me.Button1, "Zoom Extents")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CB_Box
        '
        Me.CB_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CB_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CB_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Box.Location = New System.Drawing.Point(266, 54)
        Me.CB_Box.Name = "CB_Box"
        Me.CB_Box.Size = New System.Drawing.Size(32, 25)
        Me.CB_Box.TabIndex = 18
        Me.CB_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CB_Box, "Bottom edge distance")
        Me.ToolTip1.SetToolTip(Me.CB_Box, "Bottom edge distance")
        '
        'Sy_Box
        '
        Me.Sy_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Sy_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sy_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sy_Box.Location = New System.Drawing.Point(193, 54)
        Me.Sy_Box.Name = "Sy_Box"
        Me.Sy_Box.Size = New System.Drawing.Size(32, 25)
        Me.Sy_Box.TabIndex = 20
        Me.Sy_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Sy_Box, "Anchor row spacing")
        Me.ToolTip1.SetToolTip(Me.Sy_Box, "Anchor row spacing")
        '
        'CT_Box
        '
        Me.CT_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CT_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CT_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CT_Box.Location = New System.Drawing.Point(117, 54)
        Me.CT_Box.Name = "CT_Box"
        Me.CT_Box.Size = New System.Drawing.Size(32, 25)
        Me.CT_Box.TabIndex = 17
        Me.CT_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CT_Box, "Top edge distance")
        Me.ToolTip1.SetToolTip(Me.CT_Box, "Top edge distance")
        '
        'CR_Box
        '
        Me.CR_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CR_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CR_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CR_Box.Location = New System.Drawing.Point(266, 24)
        Me.CR_Box.Name = "CR_Box"
        Me.CR_Box.Size = New System.Drawing.Size(32, 25)
        Me.CR_Box.TabIndex = 16
        Me.CR_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CR_Box, "Right edge distance")
        Me.ToolTip1.SetToolTip(Me.CR_Box, "Right edge distance")
        '
        'Sx_Box
        '
        Me.Sx_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Sx_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sx_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sx_Box.Location = New System.Drawing.Point(193, 24)
        Me.Sx_Box.Name = "Sx_Box"
        Me.Sx_Box.Size = New System.Drawing.Size(32, 25)
        Me.Sx_Box.TabIndex = 19
        Me.Sx_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Sx_Box, "Anchor column spacing")
        Me.ToolTip1.SetToolTip(Me.Sx_Box, "Anchor column spacing")
        '
        'CL_Box
        '
        Me.CL_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CL_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CL_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CL_Box.Location = New System.Drawing.Point(117, 24)
        Me.CL_Box.Name = "CL_Box"
        Me.CL_Box.Size = New System.Drawing.Size(32, 25)
        Me.CL_Box.TabIndex = 15
        Me.CL_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CL_Box, "Left edge distance")
        Me.ToolTip1.SetToolTip(Me.CL_Box, "Left edge distance")
        '
        'CpT_Box
        '
        Me.CpT_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CpT_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CpT_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CpT_Box.ForeColor = System.Drawing.Color.Black
        Me.CpT_Box.Location = New System.Drawing.Point(260, 25)
        Me.CpT_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.CpT_Box.Name = "CpT_Box"
        Me.CpT_Box.Size = New System.Drawing.Size(36, 25)
        Me.CpT_Box.TabIndex = 162
        Me.CpT_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CpT_Box, "Base plate's top edge distance")
        Me.ToolTip1.SetToolTip(Me.CpT_Box, "Base plate's top edge distance")
        '
        'CpL_Box
        '
        Me.CpL_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CpL_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CpL_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CpL_Box.ForeColor = System.Drawing.Color.Black
        Me.CpL_Box.Location = New System.Drawing.Point(187, 25)
        Me.CpL_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.CpL_Box.Name = "CpL_Box"
        Me.CpL_Box.Size = New System.Drawing.Size(36, 25)
        Me.CpL_Box.TabIndex = 156
        Me.CpL_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.CpL_Box, "Base plate's left edge distance")
        Me.ToolTip1.SetToolTip(Me.CpL_Box, "Base plate's left edge distance")
        '
        'Lpy_Box
        '
        Me.Lpy_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Lpy_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lpy_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lpy_Box.ForeColor = System.Drawing.Color.Black
        Me.Lpy_Box.Location = New System.Drawing.Point(111, 25)
        Me.Lpy_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.Lpy_Box.Name = "Lpy_Box"
        Me.Lpy_Box.Size = New System.Drawing.Size(36, 25)
        Me.Lpy_Box.TabIndex = 150
        Me.Lpy_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Lpy_Box, "Base plate's dimension along y-axis")
        Me.ToolTip1.SetToolTip(Me.Lpy_Box, "Base plate's dimension along y-axis")
        '
        'Lpx_Box
        '
        Me.Lpx_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Lpx_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lpx_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lpx_Box.ForeColor = System.Drawing.Color.Black
        Me.Lpx_Box.Location = New System.Drawing.Point(36, 25)
        Me.Lpx_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.Lpx_Box.Name = "Lpx_Box"
        Me.Lpx_Box.Size = New System.Drawing.Size(36, 25)
        Me.Lpx_Box.TabIndex = 149
        Me.Lpx_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Lpx_Box, "Base plate's dimension along x-axis")
        Me.ToolTip1.SetToolTip(Me.Lpx_Box, "Base plate's dimension along x-axis")
        '
        'ey_Box
        '
        Me.ey_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ey_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ey_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ey_Box.ForeColor = System.Drawing.Color.Black
        Me.ey_Box.Location = New System.Drawing.Point(260, 50)
        Me.ey_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.ey_Box.Name = "ey_Box"
        Me.ey_Box.Size = New System.Drawing.Size(36, 25)
        Me.ey_Box.TabIndex = 128
        Me.ey_Box.Text = "0.0"
        Me.ey_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ey_Box, "Loading point y-eccentricity")
        Me.ToolTip1.SetToolTip(Me.ey_Box, "Loading point y-eccentricity")
        '
        'ex_Box
        '
        Me.ex_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ex_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ex_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ex_Box.ForeColor = System.Drawing.Color.Black
        Me.ex_Box.Location = New System.Drawing.Point(150, 50)
        Me.ex_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.ex_Box.Name = "ex_Box"
        Me.ex_Box.Size = New System.Drawing.Size(36, 25)
        Me.ex_Box.TabIndex = 127
        Me.ex_Box.Text = "0.0"
        Me.ex_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ex_Box, "Loading point x-eccentricity")
        Me.ToolTip1.SetToolTip(Me.ex_Box, "Loading point x-eccentricity")
        '
        'Nu_Box
        '
        Me.Nu_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nu_Box.Location = New System.Drawing.Point(417, 55)
        Me.Nu_Box.Name = "Nu_Box"
        Me.Nu_Box.Size = New System.Drawing.Size(76, 20)
        Me.Nu_Box.TabIndex = 162
        Me.ToolTip1.SetToolTip(Me.Nu_Box, "Factored axial force")
        Me.ToolTip1.SetToolTip(Me.Nu_Box, "Factored axial force")
        '
        'Nuseis_Box
        '
        Me.Nuseis_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nuseis_Box.Location = New System.Drawing.Point(680, 55)
        Me.Nuseis_Box.Name = "Nuseis_Box"
        Me.Nuseis_Box.Size = New System.Drawing.Size(76, 20)
        Me.Nuseis_Box.TabIndex = 164
        Me.ToolTip1.SetToolTip(Me.Nuseis_Box, "Seismic portion of the factored axial force (%)")
        Me.ToolTip1.SetToolTip(Me.Nuseis_Box, "Seismic portion of the factored axial force (%)")
        '
        'Mux_Box
        '
        Me.Mux_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mux_Box.Location = New System.Drawing.Point(417, 120)
        Me.Mux_Box.Name = "Mux_Box"
        Me.Mux_Box.Size = New System.Drawing.Size(76, 20)
        Me.Mux_Box.TabIndex = 167
        Me.ToolTip1.SetToolTip(Me.Mux_Box, "Factored momenty about x-axis")
        Me.ToolTip1.SetToolTip(Me.Mux_Box, "Factored momenty about x-axis")
        '
        'Muxseis_Box
        '
        Me.Muxseis_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muxseis_Box.Location = New System.Drawing.Point(680, 120)
        Me.Muxseis_Box.Name = "Muxseis_Box"
        Me.Muxseis_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muxseis_Box.TabIndex = 169
        Me.ToolTip1.SetToolTip(Me.Muxseis_Box, "Seismic portion of the factored moment about x-axis (%)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ToolTip1.SetToolTip(Me.Muxseis_Box, "Seismic portion of the factored moment about x-axis (%)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Muy_Box
        '
        Me.Muy_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muy_Box.Location = New System.Drawing.Point(417, 185)
        Me.Muy_Box.Name = "Muy_Box"
        Me.Muy_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muy_Box.TabIndex = 172
        Me.ToolTip1.SetToolTip(Me.Muy_Box, "Factored momenty about y-axis")
        Me.ToolTip1.SetToolTip(Me.Muy_Box, "Factored momenty about y-axis")
        '
        'Muyseis_Box
        '
        Me.Muyseis_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muyseis_Box.Location = New System.Drawing.Point(680, 185)
        Me.Muyseis_Box.Name = "Muyseis_Box"
        Me.Muyseis_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muyseis_Box.TabIndex = 174
        Me.ToolTip1.SetToolTip(Me.Muyseis_Box, "Seismic portion of the factored moment about y-axis (%)")
        Me.ToolTip1.SetToolTip(Me.Muyseis_Box, "Seismic portion of the factored moment about y-axis (%)")
        '
        'Vux_Box
        '
        Me.Vux_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vux_Box.Location = New System.Drawing.Point(417, 305)
        Me.Vux_Box.Name = "Vux_Box"
        Me.Vux_Box.Size = New System.Drawing.Size(76, 20)
        Me.Vux_Box.TabIndex = 182
        Me.ToolTip1.SetToolTip(Me.Vux_Box, "Factored shear force in x-direction")
        Me.ToolTip1.SetToolTip(Me.Vux_Box, "Factored shear force in x-direction")
        '
        'Vuxseis_Box
        '
        Me.Vuxseis_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vuxseis_Box.Location = New System.Drawing.Point(680, 305)
        Me.Vuxseis_Box.Name = "Vuxseis_Box"
        Me.Vuxseis_Box.Size = New System.Drawing.Size(76, 20)
        Me.Vuxseis_Box.TabIndex = 184
        Me.ToolTip1.SetToolTip(Me.Vuxseis_Box, "Seismic portion of the factored shear force in x-direction (%)")
        Me.ToolTip1.SetToolTip(Me.Vuxseis_Box, "Seismic portion of the factored shear force in x-direction (%)")
        '
        'Vuy_Box
        '
        Me.Vuy_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vuy_Box.Location = New System.Drawing.Point(417, 355)
        Me.Vuy_Box.Name = "Vuy_Box"
        Me.Vuy_Box.Size = New System.Drawing.Size(76, 20)
        Me.Vuy_Box.TabIndex = 187
        Me.ToolTip1.SetToolTip(Me.Vuy_Box, "Factored shear force in y-direction")
        Me.ToolTip1.SetToolTip(Me.Vuy_Box, "Factored shear force in y-direction")
        '
        'Vuyseis_Box
        '
        Me.Vuyseis_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vuyseis_Box.Location = New System.Drawing.Point(680, 355)
        Me.Vuyseis_Box.Name = "Vuyseis_Box"
        Me.Vuyseis_Box.Size = New System.Drawing.Size(76, 20)
        Me.Vuyseis_Box.TabIndex = 189
        Me.ToolTip1.SetToolTip(Me.Vuyseis_Box, "Seismic portion of the factored shear force in y-direction (%)")
        Me.ToolTip1.SetToolTip(Me.Vuyseis_Box, "Seismic portion of the factored shear force in y-direction (%)")
        '
        'Muz_Box
        '
        Me.Muz_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muz_Box.Location = New System.Drawing.Point(417, 405)
        Me.Muz_Box.Name = "Muz_Box"
        Me.Muz_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muz_Box.TabIndex = 192
        Me.ToolTip1.SetToolTip(Me.Muz_Box, "Factored torsion (momenty about z-axis)")
        Me.ToolTip1.SetToolTip(Me.Muz_Box, "Factored torsion (momenty about z-axis)")
        '
        'Muzseis_Box
        '
        Me.Muzseis_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muzseis_Box.Location = New System.Drawing.Point(680, 405)
        Me.Muzseis_Box.Name = "Muzseis_Box"
        Me.Muzseis_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muzseis_Box.TabIndex = 194
        Me.ToolTip1.SetToolTip(Me.Muzseis_Box, "Seismic portion of the factored torsion (%)")
        Me.ToolTip1.SetToolTip(Me.Muzseis_Box, "Seismic portion of the factored torsion (%)")
        '
        'Muys_Box
        '
        Me.Muys_Box.Enabled = False
        Me.Muys_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muys_Box.Location = New System.Drawing.Point(676, 28)
        Me.Muys_Box.Name = "Muys_Box"
        Me.Muys_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muys_Box.TabIndex = 180
        Me.ToolTip1.SetToolTip(Me.Muys_Box, "Sustained moment about y-axis")
        Me.ToolTip1.SetToolTip(Me.Muys_Box, "Sustained moment about y-axis")
        '
        'Muxs_Box
        '
        Me.Muxs_Box.Enabled = False
        Me.Muxs_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muxs_Box.Location = New System.Drawing.Point(413, 28)
        Me.Muxs_Box.Name = "Muxs_Box"
        Me.Muxs_Box.Size = New System.Drawing.Size(76, 20)
        Me.Muxs_Box.TabIndex = 178
        Me.ToolTip1.SetToolTip(Me.Muxs_Box, "Sustained moment about x-axis")
        Me.ToolTip1.SetToolTip(Me.Muxs_Box, "Sustained moment about x-axis")
        '
        'Nus_Box
        '
        Me.Nus_Box.Enabled = False
        Me.Nus_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nus_Box.Location = New System.Drawing.Point(133, 28)
        Me.Nus_Box.Name = "Nus_Box"
        Me.Nus_Box.Size = New System.Drawing.Size(76, 20)
        Me.Nus_Box.TabIndex = 176
        Me.ToolTip1.SetToolTip(Me.Nus_Box, "Sustained axial force")
        Me.ToolTip1.SetToolTip(Me.Nus_Box, "Sustained axial force")
        '
        'fc_Box
        '
        Me.fc_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.fc_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fc_Box.ForeColor = System.Drawing.Color.Black
        Me.fc_Box.Location = New System.Drawing.Point(60, 30)
        Me.fc_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.fc_Box.Name = "fc_Box"
        Me.fc_Box.Size = New System.Drawing.Size(53, 20)
        Me.fc_Box.TabIndex = 9
        Me.fc_Box.Tag = ""
        Me.fc_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.fc_Box, "Specified compressive strength of concrete")
        Me.ToolTip1.SetToolTip(Me.fc_Box, "Specified compressive strength of concrete")
        '
        'ConCrack_Combo
        '
        Me.ConCrack_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ConCrack_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConCrack_Combo.ForeColor = System.Drawing.Color.Black
        Me.ConCrack_Combo.FormattingEnabled = True
        Me.ConCrack_Combo.Items.AddRange(New Object() {"Yes", "No"})
        Me.ConCrack_Combo.Location = New System.Drawing.Point(338, 61)
        Me.ConCrack_Combo.Name = "ConCrack_Combo"
        Me.ConCrack_Combo.Size = New System.Drawing.Size(57, 21)
        Me.ConCrack_Combo.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.ConCrack_Combo, "Is the concrete cracked under service load?")
        Me.ToolTip1.SetToolTip(Me.ConCrack_Combo, "Is the concrete cracked under service load?")
        '
        'Grout_Combo
        '
        Me.Grout_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Grout_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grout_Combo.ForeColor = System.Drawing.Color.Black
        Me.Grout_Combo.FormattingEnabled = True
        Me.Grout_Combo.Items.AddRange(New Object() {"No", "Yes"})
        Me.Grout_Combo.Location = New System.Drawing.Point(338, 92)
        Me.Grout_Combo.Name = "Grout_Combo"
        Me.Grout_Combo.Size = New System.Drawing.Size(57, 21)
        Me.Grout_Combo.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.Grout_Combo, "Is the Grout pad present?")
        Me.ToolTip1.SetToolTip(Me.Grout_Combo, "Is the Grout pad present?")
        '
        'ConType_Combo
        '
        Me.ConType_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ConType_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConType_Combo.ForeColor = System.Drawing.Color.Black
        Me.ConType_Combo.FormattingEnabled = True
        Me.ConType_Combo.Items.AddRange(New Object() {"Normal Wt", "Sand-Light-Wt", "All-Light-Wt"})
        Me.ConType_Combo.Location = New System.Drawing.Point(338, 30)
        Me.ConType_Combo.Name = "ConType_Combo"
        Me.ConType_Combo.Size = New System.Drawing.Size(115, 21)
        Me.ConType_Combo.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.ConType_Combo, resources.GetString("ConType_Combo.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.ConType_Combo, resources.GetString("ConType_Combo.ToolTip1"))
        '
        'epsilon0_Box
        '
        Me.epsilon0_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.epsilon0_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.epsilon0_Box.ForeColor = System.Drawing.Color.Black
        Me.epsilon0_Box.Location = New System.Drawing.Point(60, 60)
        Me.epsilon0_Box.Margin = New System.Windows.Forms.Padding(4)
        Me.epsilon0_Box.Name = "epsilon0_Box"
        Me.epsilon0_Box.Size = New System.Drawing.Size(53, 20)
        Me.epsilon0_Box.TabIndex = 127
        Me.epsilon0_Box.Tag = ""
        Me.epsilon0_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.epsilon0_Box, "Concrete starin at maximum strength")
        Me.ToolTip1.SetToolTip(Me.epsilon0_Box, "Concrete starin at maximum strength")
        '
        'Tension_Combo
        '
        Me.Tension_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tension_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tension_Combo.ForeColor = System.Drawing.Color.Black
        Me.Tension_Combo.FormattingEnabled = True
        Me.Tension_Combo.Items.AddRange(New Object() {"No", "Yes"})
        Me.Tension_Combo.Location = New System.Drawing.Point(397, 12)
        Me.Tension_Combo.Name = "Tension_Combo"
        Me.Tension_Combo.Size = New System.Drawing.Size(57, 23)
        Me.Tension_Combo.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Tension_Combo, "TENSILE reinforcement that acts to restrain the potential concrete breakout")
        Me.ToolTip1.SetToolTip(Me.Tension_Combo, "TENSILE reinforcement that acts to restrain the potential concrete breakout")
        '
        'Shear_Combo
        '
        Me.Shear_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Shear_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shear_Combo.ForeColor = System.Drawing.Color.Black
        Me.Shear_Combo.FormattingEnabled = True
        Me.Shear_Combo.Items.AddRange(New Object() {"Option 1", "Option 2", "Option 3"})
        Me.Shear_Combo.Location = New System.Drawing.Point(639, 12)
        Me.Shear_Combo.Name = "Shear_Combo"
        Me.Shear_Combo.Size = New System.Drawing.Size(88, 23)
        Me.Shear_Combo.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.Shear_Combo, resources.GetString("Shear_Combo.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.Shear_Combo, resources.GetString("Shear_Combo.ToolTip1"))
        '
        'D529_Box
        '
        Me.D529_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D529_Box.Location = New System.Drawing.Point(667, 43)
        Me.D529_Box.Name = "D529_Box"
        Me.D529_Box.Size = New System.Drawing.Size(63, 21)
        Me.D529_Box.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.D529_Box, "Design strength of anchor reinforcement for tension")
        Me.ToolTip1.SetToolTip(Me.D529_Box, "Design strength of anchor reinforcement for tension")
        '
        'D629x_Box
        '
        Me.D629x_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D629x_Box.Location = New System.Drawing.Point(667, 85)
        Me.D629x_Box.Name = "D629x_Box"
        Me.D629x_Box.Size = New System.Drawing.Size(63, 21)
        Me.D629x_Box.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.D629x_Box, "Design strength of anchor reinforcement for shear in x-direction")
        Me.ToolTip1.SetToolTip(Me.D629x_Box, "Design strength of anchor reinforcement for shear in x-direction")
        '
        'D629y_Box
        '
        Me.D629y_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D629y_Box.Location = New System.Drawing.Point(667, 117)
        Me.D629y_Box.Name = "D629y_Box"
        Me.D629y_Box.Size = New System.Drawing.Size(63, 21)
        Me.D629y_Box.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.D629y_Box, "Design strength of anchor reinforcement for shear in y-direction")
        Me.ToolTip1.SetToolTip(Me.D629y_Box, "Design strength of anchor reinforcement for shear in y-direction")
        '
        'AnchorType_Combo
        '
        Me.AnchorType_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.AnchorType_Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorType_Combo.FormattingEnabled = True
        Me.AnchorType_Combo.Items.AddRange(New Object() {"Headed Bolt", "Headed Stud", "J or L Hook", "Adhesive", "Undercut", "Expansion"})
        Me.AnchorType_Combo.Location = New System.Drawing.Point(52, 30)
        Me.AnchorType_Combo.Name = "AnchorType_Combo"
        Me.AnchorType_Combo.Size = New System.Drawing.Size(119, 21)
        Me.AnchorType_Combo.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.AnchorType_Combo, "Select from the list of Cast-in-place and Post-installed anchors")
        Me.ToolTip1.SetToolTip(Me.AnchorType_Combo, "Select from the list of Cast-in-place and Post-installed anchors")
        '
        'ha_Box
        '
        Me.ha_Box.BackColor = System.Drawing.Color.White
        Me.ha_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ha_Box.Location = New System.Drawing.Point(240, 283)
        Me.ha_Box.Name = "ha_Box"
        Me.ha_Box.ReadOnly = True
        Me.ha_Box.Size = New System.Drawing.Size(45, 20)
        Me.ha_Box.TabIndex = 21
        Me.ha_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ha_Box, "Thickness of member in which an anchor is located, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "measured parallel to anchor axis")
        Me.ToolTip1.SetToolTip(Me.ha_Box, "Thickness of member in which an anchor is located, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "measured parallel to anchor axis")
        '
        'da_Box
        '
        Me.da_Box.BackColor = System.Drawing.Color.White
        Me.da_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.da_Box.Location = New System.Drawing.Point(144, 96)
        Me.da_Box.Name = "da_Box"
        Me.da_Box.Size = New System.Drawing.Size(45, 20)
        Me.da_Box.TabIndex = 23
        Me.da_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.da_Box, "Outside diameter of anchor or shaft diameter of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "headed stud, headed bolt, or hooked bolt")
        Me.ToolTip1.SetToolTip(Me.da_Box, "Outside diameter of anchor or shaft diameter of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "headed stud, headed bolt, or hooked bolt")
        '
        'Ase_Box
        '
        Me.Ase_Box.BackColor = System.Drawing.Color.White
        Me.Ase_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ase_Box.Location = New System.Drawing.Point(84, 164)
        Me.Ase_Box.Name = "Ase_Box"
        Me.Ase_Box.Size = New System.Drawing.Size(45, 20)
        Me.Ase_Box.TabIndex = 24
        Me.Ase_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Ase_Box, "Effective cross-sectional area of anchor")
        Me.ToolTip1.SetToolTip(Me.Ase_Box, "Effective cross-sectional area of anchor")
        '
        'hef_Box
        '
        Me.hef_Box.BackColor = System.Drawing.Color.White
        Me.hef_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hef_Box.Location = New System.Drawing.Point(60, 275)
        Me.hef_Box.Name = "hef_Box"
        Me.hef_Box.Size = New System.Drawing.Size(45, 20)
        Me.hef_Box.TabIndex = 26
        Me.hef_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.hef_Box, "Effective embedment depth of anchor")
        Me.ToolTip1.SetToolTip(Me.hef_Box, "Effective embedment depth of anchor")
        '
        'SteelType_Combo
        '
        Me.SteelType_Combo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.SteelType_Combo.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SteelType_Combo.FormattingEnabled = True
        Me.SteelType_Combo.Items.AddRange(New Object() {"AWS D1.1 Grade B", "ASTM A 307 Grade A", "ASTM A 307 Grade C", "ASTM A 354 Grade BC", "ASTM A 354 Grade BD", "ASTM A 449 Grade 1", "ASTM F 1554 Grade 36", "ASTM F 1554 Grade 55", "ASTM F 1554 Grade 105", "OTHER"})
        Me.SteelType_Combo.Location = New System.Drawing.Point(8, 43)
        Me.SteelType_Combo.Name = "SteelType_Combo"
        Me.SteelType_Combo.Size = New System.Drawing.Size(169, 23)
        Me.SteelType_Combo.TabIndex = 127
        Me.ToolTip1.SetToolTip(Me.SteelType_Combo, "Select the anchor material or click ""OTHER""")
        Me.ToolTip1.SetToolTip(Me.SteelType_Combo, "Select the anchor material or click ""OTHER""")
        '
        'Ductile_Box
        '
        Me.Ductile_Box.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ductile_Box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ductile_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ductile_Box.FormattingEnabled = True
        Me.Ductile_Box.Items.AddRange(New Object() {"Yes", "No"})
        Me.Ductile_Box.Location = New System.Drawing.Point(316, 43)
        Me.Ductile_Box.Name = "Ductile_Box"
        Me.Ductile_Box.Size = New System.Drawing.Size(55, 23)
        Me.Ductile_Box.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.Ductile_Box, "Is the anchor material ductile?")
        Me.ToolTip1.SetToolTip(Me.Ductile_Box, "Is the anchor material ductile?")
        Me.Ductile_Box.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AccessibleDescription = ""
        Me.CheckBox1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBox1.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CheckBox1.FlatAppearance.BorderSize = 0
        Me.CheckBox1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.CheckBox1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Font = New System.Drawing.Font("Segoe MDL2 Assets", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(974, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(20, 23)
        Me.CheckBox1.TabIndex = 163
        Me.CheckBox1.Tag = ""
        Me.CheckBox1.Text = Global.Microsoft.VisualBasic.ChrW(&HE71E)
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Precision Zoom")
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Precision Zoom")
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TakeSnap
        '
        Me.TakeSnap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TakeSnap.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.TakeSnap.FlatAppearance.BorderSize = 0
        Me.TakeSnap.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.TakeSnap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.TakeSnap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TakeSnap.Font = New System.Drawing.Font("Segoe MDL2 Assets", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TakeSnap.ForeColor = System.Drawing.Color.Black
        Me.TakeSnap.Location = New System.Drawing.Point(936, 3)
        Me.TakeSnap.Name = "TakeSnap"
        Me.TakeSnap.Size = New System.Drawing.Size(20, 20)
        Me.TakeSnap.TabIndex = 164
        Me.TakeSnap.Text = Global.Microsoft.VisualBasic.ChrW(&HE156)
        Me.ToolTip1.SetToolTip(Me.TakeSnap, "Take a Snap")
        Me.ToolTip1.SetToolTip(Me.TakeSnap, "Take a Snap")
        Me.TakeSnap.UseVisualStyleBackColor = True
        '
        'ReportFont
        '
        Me.ReportFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportFont.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ReportFont.FlatAppearance.BorderSize = 0
        Me.ReportFont.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Coral
        Me.ReportFont.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.ReportFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReportFont.Font = New System.Drawing.Font("Segoe MDL2 Assets", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportFont.ForeColor = System.Drawing.Color.Black
        Me.ReportFont.Location = New System.Drawing.Point(915, 3)
        Me.ReportFont.Name = "ReportFont"
        Me.ReportFont.Size = New System.Drawing.Size(20, 20)
        Me.ReportFont.TabIndex = 165
        Me.ReportFont.Text = Global.Microsoft.VisualBasic.ChrW(&HE16E)
        Me.ToolTip1.SetToolTip(Me.ReportFont, "Change Report Font")
        Me.ToolTip1.SetToolTip(Me.ReportFont, "Change Report Font")
        Me.ReportFont.UseVisualStyleBackColor = True
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 100
        Me.ToolTip2.AutoPopDelay = 10000
        Me.ToolTip2.BackColor = System.Drawing.Color.White
        Me.ToolTip2.ForeColor = System.Drawing.Color.Black
        Me.ToolTip2.InitialDelay = 20
        Me.ToolTip2.ReshowDelay = 20
        '
        'Abrg_Box
        '
        Me.Abrg_Box.BackColor = System.Drawing.Color.White
        Me.Abrg_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Abrg_Box.Location = New System.Drawing.Point(229, 164)
        Me.Abrg_Box.Name = "Abrg_Box"
        Me.Abrg_Box.Size = New System.Drawing.Size(45, 20)
        Me.Abrg_Box.TabIndex = 25
        Me.Abrg_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip2.SetToolTip(Me.Abrg_Box, "Net bearing area of the headed stud or headed bolt")
        Me.ToolTip2.SetToolTip(Me.Abrg_Box, "Net bearing area of the headed stud or headed bolt")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowSomePages = True
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Quick Anchor"
        '
        'ToolTip3
        '
        Me.ToolTip3.AutomaticDelay = 100
        Me.ToolTip3.AutoPopDelay = 10000
        Me.ToolTip3.BackColor = System.Drawing.Color.White
        Me.ToolTip3.ForeColor = System.Drawing.Color.Black
        Me.ToolTip3.InitialDelay = 20
        Me.ToolTip3.ReshowDelay = 20
        '
        'MinimizeWindow
        '
        Me.MinimizeWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(114, Byte), Integer))
        Me.MinimizeWindow.Dock = System.Windows.Forms.DockStyle.Right
        Me.MinimizeWindow.FlatAppearance.BorderSize = 0
        Me.MinimizeWindow.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.MinimizeWindow.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.HotTrack
        Me.MinimizeWindow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MinimizeWindow.Font = New System.Drawing.Font("Marlett", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MinimizeWindow.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.MinimizeWindow.Location = New System.Drawing.Point(1240, 0)
        Me.MinimizeWindow.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimizeWindow.Name = "MinimizeWindow"
        Me.MinimizeWindow.Size = New System.Drawing.Size(41, 30)
        Me.MinimizeWindow.TabIndex = 69
        Me.MinimizeWindow.Tag = "Minimize"
        Me.MinimizeWindow.Text = "0"
        Me.MinimizeWindow.UseVisualStyleBackColor = False
        '
        'RestoreWindow
        '
        Me.RestoreWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(114, Byte), Integer))
        Me.RestoreWindow.Dock = System.Windows.Forms.DockStyle.Right
        Me.RestoreWindow.FlatAppearance.BorderSize = 0
        Me.RestoreWindow.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.RestoreWindow.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.HotTrack
        Me.RestoreWindow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RestoreWindow.Font = New System.Drawing.Font("Marlett", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RestoreWindow.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.RestoreWindow.Location = New System.Drawing.Point(1281, 0)
        Me.RestoreWindow.Margin = New System.Windows.Forms.Padding(0)
        Me.RestoreWindow.Name = "RestoreWindow"
        Me.RestoreWindow.Size = New System.Drawing.Size(41, 30)
        Me.RestoreWindow.TabIndex = 68
        Me.RestoreWindow.Tag = "Maximize/Restore"
        Me.RestoreWindow.Text = "1"
        Me.RestoreWindow.UseVisualStyleBackColor = False
        '
        'CloseWindow
        '
        Me.CloseWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(114, Byte), Integer))
        Me.CloseWindow.Dock = System.Windows.Forms.DockStyle.Right
        Me.CloseWindow.FlatAppearance.BorderSize = 0
        Me.CloseWindow.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CloseWindow.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.CloseWindow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseWindow.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.CloseWindow.Location = New System.Drawing.Point(1322, 0)
        Me.CloseWindow.Margin = New System.Windows.Forms.Padding(0)
        Me.CloseWindow.Name = "CloseWindow"
        Me.CloseWindow.Size = New System.Drawing.Size(38, 30)
        Me.CloseWindow.TabIndex = 67
        Me.CloseWindow.Tag = "Close"
        Me.CloseWindow.Text = "✖"
        Me.CloseWindow.UseVisualStyleBackColor = False
        '
        'Title1
        '
        Me.Title1.AutoSize = True
        Me.Title1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(114, Byte), Integer))
        Me.Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Title1.Location = New System.Drawing.Point(31, 5)
        Me.Title1.Name = "Title1"
        Me.Title1.Size = New System.Drawing.Size(98, 18)
        Me.Title1.TabIndex = 70
        Me.Title1.Text = "Quick Anchor"
        '
        'ArrangeType_Label
        '
        Me.ArrangeType_Label.AutoSize = True
        Me.ArrangeType_Label.BackColor = System.Drawing.Color.Transparent
        Me.ArrangeType_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ArrangeType_Label.ForeColor = System.Drawing.Color.Black
        Me.ArrangeType_Label.Location = New System.Drawing.Point(22, 18)
        Me.ArrangeType_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ArrangeType_Label.Name = "ArrangeType_Label"
        Me.ArrangeType_Label.Size = New System.Drawing.Size(119, 16)
        Me.ArrangeType_Label.TabIndex = 156
        Me.ArrangeType_Label.Text = "Arrangement Type"
        '
        'Column_Label
        '
        Me.Column_Label.AutoSize = True
        Me.Column_Label.BackColor = System.Drawing.Color.Transparent
        Me.Column_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column_Label.ForeColor = System.Drawing.Color.Black
        Me.Column_Label.Location = New System.Drawing.Point(22, 107)
        Me.Column_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Column_Label.Name = "Column_Label"
        Me.Column_Label.Size = New System.Drawing.Size(62, 16)
        Me.Column_Label.TabIndex = 80
        Me.Column_Label.Text = "Columns "
        '
        'Row_Label
        '
        Me.Row_Label.AutoSize = True
        Me.Row_Label.BackColor = System.Drawing.Color.Transparent
        Me.Row_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Row_Label.ForeColor = System.Drawing.Color.Black
        Me.Row_Label.Location = New System.Drawing.Point(22, 77)
        Me.Row_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Row_Label.Name = "Row_Label"
        Me.Row_Label.Size = New System.Drawing.Size(41, 16)
        Me.Row_Label.TabIndex = 78
        Me.Row_Label.Text = "Rows"
        '
        'AnchorNo_Label
        '
        Me.AnchorNo_Label.AutoSize = True
        Me.AnchorNo_Label.BackColor = System.Drawing.Color.Transparent
        Me.AnchorNo_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorNo_Label.ForeColor = System.Drawing.Color.Black
        Me.AnchorNo_Label.Location = New System.Drawing.Point(22, 47)
        Me.AnchorNo_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AnchorNo_Label.Name = "AnchorNo_Label"
        Me.AnchorNo_Label.Size = New System.Drawing.Size(93, 16)
        Me.AnchorNo_Label.TabIndex = 74
        Me.AnchorNo_Label.Text = "No. of anchors"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ReportFont)
        Me.Panel1.Controls.Add(Me.TakeSnap)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Units_Label)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 600)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(994, 23)
        Me.Panel1.TabIndex = 164
        '
        'AnchorLocation_Panel
        '
        Me.AnchorLocation_Panel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnchorLocation_Panel.Controls.Add(Me.AnchorLocation_Label)
        Me.AnchorLocation_Panel.Controls.Add(Me.CB_Box)
        Me.AnchorLocation_Panel.Controls.Add(Me.Sy_Box)
        Me.AnchorLocation_Panel.Controls.Add(Me.CT_Box)
        Me.AnchorLocation_Panel.Controls.Add(Me.CR_Box)
        Me.AnchorLocation_Panel.Controls.Add(Me.Sx_Box)
        Me.AnchorLocation_Panel.Controls.Add(Me.CL_Box)
        Me.AnchorLocation_Panel.Location = New System.Drawing.Point(23, 318)
        Me.AnchorLocation_Panel.Name = "AnchorLocation_Panel"
        Me.AnchorLocation_Panel.Size = New System.Drawing.Size(313, 86)
        Me.AnchorLocation_Panel.TabIndex = 167
        '
        'AnchorLocation_Label
        '
        Me.AnchorLocation_Label.AutoSize = True
        Me.AnchorLocation_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorLocation_Label.ForeColor = System.Drawing.Color.Black
        Me.AnchorLocation_Label.Location = New System.Drawing.Point(3, 2)
        Me.AnchorLocation_Label.Name = "AnchorLocation_Label"
        Me.AnchorLocation_Label.Size = New System.Drawing.Size(120, 15)
        Me.AnchorLocation_Label.TabIndex = 127
        Me.AnchorLocation_Label.Text = "ANCHOR LOCATION"
        '
        'BasePlate_Panel
        '
        Me.BasePlate_Panel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BasePlate_Panel.BackColor = System.Drawing.Color.Transparent
        Me.BasePlate_Panel.Controls.Add(Me.BasePlate_GroupBox)
        Me.BasePlate_Panel.Controls.Add(Me.BasePlate_CheckBox)
        Me.BasePlate_Panel.Controls.Add(Me.BasePlate_Label)
        Me.BasePlate_Panel.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.BasePlate_Panel.Location = New System.Drawing.Point(23, 420)
        Me.BasePlate_Panel.Name = "BasePlate_Panel"
        Me.BasePlate_Panel.Size = New System.Drawing.Size(313, 91)
        Me.BasePlate_Panel.TabIndex = 168
        '
        'BasePlate_GroupBox
        '
        Me.BasePlate_GroupBox.BackColor = System.Drawing.Color.Transparent
        Me.BasePlate_GroupBox.Controls.Add(Me.TextBox1)
        Me.BasePlate_GroupBox.Controls.Add(Me.CpT_Box)
        Me.BasePlate_GroupBox.Controls.Add(Me.CpL_Box)
        Me.BasePlate_GroupBox.Controls.Add(Me.Lpy_Box)
        Me.BasePlate_GroupBox.Controls.Add(Me.Lpx_Box)
        Me.BasePlate_GroupBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BasePlate_GroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasePlate_GroupBox.ForeColor = System.Drawing.Color.Black
        Me.BasePlate_GroupBox.Location = New System.Drawing.Point(3, 28)
        Me.BasePlate_GroupBox.Name = "BasePlate_GroupBox"
        Me.BasePlate_GroupBox.Size = New System.Drawing.Size(301, 60)
        Me.BasePlate_GroupBox.TabIndex = 169
        Me.BasePlate_GroupBox.TabStop = False
        Me.BasePlate_GroupBox.Text = "Base plate's dimensions:"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(250, -217)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 25)
        Me.TextBox1.TabIndex = 159
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BasePlate_CheckBox
        '
        Me.BasePlate_CheckBox.AutoSize = True
        Me.BasePlate_CheckBox.Checked = True
        Me.BasePlate_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BasePlate_CheckBox.Location = New System.Drawing.Point(5, 4)
        Me.BasePlate_CheckBox.Name = "BasePlate_CheckBox"
        Me.BasePlate_CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.BasePlate_CheckBox.TabIndex = 168
        Me.BasePlate_CheckBox.UseVisualStyleBackColor = True
        '
        'BasePlate_Label
        '
        Me.BasePlate_Label.AutoSize = True
        Me.BasePlate_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasePlate_Label.ForeColor = System.Drawing.Color.Black
        Me.BasePlate_Label.Location = New System.Drawing.Point(20, 2)
        Me.BasePlate_Label.Name = "BasePlate_Label"
        Me.BasePlate_Label.Size = New System.Drawing.Size(78, 15)
        Me.BasePlate_Label.TabIndex = 126
        Me.BasePlate_Label.Text = "BASE PLATE"
        '
        'Eccentricities_Panel
        '
        Me.Eccentricities_Panel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Eccentricities_Panel.BackColor = System.Drawing.Color.Transparent
        Me.Eccentricities_Panel.Controls.Add(Me.ey_Box)
        Me.Eccentricities_Panel.Controls.Add(Me.ex_Box)
        Me.Eccentricities_Panel.Controls.Add(Me.Eccentricities_Label2)
        Me.Eccentricities_Panel.Controls.Add(Me.Eccentricities_Label1)
        Me.Eccentricities_Panel.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Eccentricities_Panel.Location = New System.Drawing.Point(23, 526)
        Me.Eccentricities_Panel.Name = "Eccentricities_Panel"
        Me.Eccentricities_Panel.Size = New System.Drawing.Size(313, 84)
        Me.Eccentricities_Panel.TabIndex = 169
        '
        'Eccentricities_Label2
        '
        Me.Eccentricities_Label2.BackColor = System.Drawing.Color.Transparent
        Me.Eccentricities_Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eccentricities_Label2.ForeColor = System.Drawing.Color.Black
        Me.Eccentricities_Label2.Location = New System.Drawing.Point(4, 21)
        Me.Eccentricities_Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Eccentricities_Label2.Name = "Eccentricities_Label2"
        Me.Eccentricities_Label2.Size = New System.Drawing.Size(236, 59)
        Me.Eccentricities_Label2.TabIndex = 129
        Me.Eccentricities_Label2.Text = "Loading point (profile) eccentricities from the center" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of the anchors:"
        '
        'Eccentricities_Label1
        '
        Me.Eccentricities_Label1.AutoSize = True
        Me.Eccentricities_Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eccentricities_Label1.ForeColor = System.Drawing.Color.Black
        Me.Eccentricities_Label1.Location = New System.Drawing.Point(6, 2)
        Me.Eccentricities_Label1.Name = "Eccentricities_Label1"
        Me.Eccentricities_Label1.Size = New System.Drawing.Size(104, 15)
        Me.Eccentricities_Label1.TabIndex = 126
        Me.Eccentricities_Label1.Text = "ECCENTRICITIES"
        '
        'FrontPanel
        '
        Me.FrontPanel.Controls.Add(Me.Panel2)
        Me.FrontPanel.Controls.Add(Me.Panel1)
        Me.FrontPanel.Controls.Add(Me.Arrange_Picture)
        Me.FrontPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrontPanel.Location = New System.Drawing.Point(366, 139)
        Me.FrontPanel.Name = "FrontPanel"
        Me.FrontPanel.Size = New System.Drawing.Size(994, 623)
        Me.FrontPanel.TabIndex = 170
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(974, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(20, 600)
        Me.Panel2.TabIndex = 165
        '
        'Arrange_Picture
        '
        Me.Arrange_Picture.BackColor = System.Drawing.Color.White
        Me.Arrange_Picture.BackgroundImage = My.Resources.Resources.Untitled3
        Me.Arrange_Picture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Arrange_Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arrange_Picture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Arrange_Picture.Location = New System.Drawing.Point(0, 0)
        Me.Arrange_Picture.Name = "Arrange_Picture"
        Me.Arrange_Picture.Size = New System.Drawing.Size(994, 623)
        Me.Arrange_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Arrange_Picture.TabIndex = 142
        Me.Arrange_Picture.TabStop = False
        '
        'LeftPanel
        '
        Me.LeftPanel.BackColor = System.Drawing.Color.Silver
        Me.LeftPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LeftPanel.Controls.Add(Me.ArrangementPanel)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftPanel.ForeColor = System.Drawing.Color.Silver
        Me.LeftPanel.Location = New System.Drawing.Point(0, 139)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Size = New System.Drawing.Size(366, 623)
        Me.LeftPanel.TabIndex = 171
        '
        'ArrangementPanel
        '
        Me.ArrangementPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.ArrangementPanel.Controls.Add(Me.Hc_Box)
        Me.ArrangementPanel.Controls.Add(Me.ArrangeType_Label)
        Me.ArrangementPanel.Controls.Add(Me.Eccentricities_Panel)
        Me.ArrangementPanel.Controls.Add(Me.Grid_Combo)
        Me.ArrangementPanel.Controls.Add(Me.Column_Label)
        Me.ArrangementPanel.Controls.Add(Me.AnchorNo_Label)
        Me.ArrangementPanel.Controls.Add(Me.Column_Box)
        Me.ArrangementPanel.Controls.Add(Me.BasePlate_Panel)
        Me.ArrangementPanel.Controls.Add(Me.Row_Label)
        Me.ArrangementPanel.Controls.Add(Me.Row_Box)
        Me.ArrangementPanel.Controls.Add(Me.AnchorNo_Box)
        Me.ArrangementPanel.Controls.Add(Me.PictureBox1)
        Me.ArrangementPanel.Controls.Add(Me.AnchorLocation_Panel)
        Me.ArrangementPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ArrangementPanel.ForeColor = System.Drawing.Color.Black
        Me.ArrangementPanel.Location = New System.Drawing.Point(0, 0)
        Me.ArrangementPanel.Name = "ArrangementPanel"
        Me.ArrangementPanel.Size = New System.Drawing.Size(364, 621)
        Me.ArrangementPanel.TabIndex = 143
        '
        'Hc_Box
        '
        Me.Hc_Box.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Hc_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Hc_Box.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hc_Box.Location = New System.Drawing.Point(259, 231)
        Me.Hc_Box.Name = "Hc_Box"
        Me.Hc_Box.Size = New System.Drawing.Size(60, 25)
        Me.Hc_Box.TabIndex = 159
        Me.Hc_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(23, 142)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(313, 164)
        Me.PictureBox1.TabIndex = 165
        Me.PictureBox1.TabStop = False
        '
        'BackPanel
        '
        Me.BackPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.BackPanel.Controls.Add(Me.BackPanel2)
        Me.BackPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackPanel.Name = "BackPanel"
        Me.BackPanel.Size = New System.Drawing.Size(1366, 768)
        Me.BackPanel.TabIndex = 171
        '
        'BackPanel2
        '
        Me.BackPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BackPanel2.AutoSize = True
        Me.BackPanel2.BackColor = System.Drawing.Color.Gainsboro
        Me.BackPanel2.Controls.Add(Me.FrontPanel)
        Me.BackPanel2.Controls.Add(Me.LeftPanel)
        Me.BackPanel2.Controls.Add(Me.MenuBarTable)
        Me.BackPanel2.Controls.Add(Me.TitleBar)
        Me.BackPanel2.Location = New System.Drawing.Point(3, 3)
        Me.BackPanel2.Name = "BackPanel2"
        Me.BackPanel2.Size = New System.Drawing.Size(1360, 762)
        Me.BackPanel2.TabIndex = 0
        '
        'MenuBarTable
        '
        Me.MenuBarTable.AllowDrop = True
        Me.MenuBarTable.AutoSize = True
        Me.MenuBarTable.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.MenuBarTable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuBarTable.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.MenuBarTable.ColumnCount = 5
        Me.MenuBarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MenuBarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MenuBarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MenuBarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MenuBarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MenuBarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.MenuBarTable.Controls.Add(Me.Label6, 4, 1)
        Me.MenuBarTable.Controls.Add(Me.ToolStrip3, 2, 0)
        Me.MenuBarTable.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.MenuBarTable.Controls.Add(Me.Label4, 3, 1)
        Me.MenuBarTable.Controls.Add(Me.Label3, 2, 1)
        Me.MenuBarTable.Controls.Add(Me.Label2, 1, 1)
        Me.MenuBarTable.Controls.Add(Me.ToolStrip4, 1, 0)
        Me.MenuBarTable.Controls.Add(Me.ToolStrip6, 3, 0)
        Me.MenuBarTable.Controls.Add(Me.Label1, 0, 1)
        Me.MenuBarTable.Controls.Add(Me.ToolStrip7, 4, 0)
        Me.MenuBarTable.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuBarTable.ForeColor = System.Drawing.SystemColors.Control
        Me.MenuBarTable.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.MenuBarTable.Location = New System.Drawing.Point(0, 30)
        Me.MenuBarTable.Margin = New System.Windows.Forms.Padding(0)
        Me.MenuBarTable.Name = "MenuBarTable"
        Me.MenuBarTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MenuBarTable.RowCount = 2
        Me.MenuBarTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MenuBarTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MenuBarTable.Size = New System.Drawing.Size(1360, 109)
        Me.MenuBarTable.TabIndex = 143
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label6.Location = New System.Drawing.Point(1033, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(323, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Help "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreferencesToolStripButton, Me.SplittingFailureToolStripButton})
        Me.ToolStrip3.Location = New System.Drawing.Point(689, 1)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(186, 90)
        Me.ToolStrip3.TabIndex = 2
        Me.ToolStrip3.Text = "ToolStrip4"
        '
        'PreferencesToolStripButton
        '
        Me.PreferencesToolStripButton.AutoSize = False
        Me.PreferencesToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.PreferencesToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.PreferencesToolStripButton.Image = CType(resources.GetObject("PreferencesToolStripButton.Image"), System.Drawing.Image)
        Me.PreferencesToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PreferencesToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PreferencesToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.PreferencesToolStripButton.Name = "PreferencesToolStripButton"
        Me.PreferencesToolStripButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreferencesToolStripButton.Size = New System.Drawing.Size(88, 82)
        Me.PreferencesToolStripButton.Text = "&Configurations"
        Me.PreferencesToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PreferencesToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SplittingFailureToolStripButton
        '
        Me.SplittingFailureToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.SplittingFailureToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.SplittingFailureToolStripButton.Image = CType(resources.GetObject("SplittingFailureToolStripButton.Image"), System.Drawing.Image)
        Me.SplittingFailureToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SplittingFailureToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SplittingFailureToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.SplittingFailureToolStripButton.Name = "SplittingFailureToolStripButton"
        Me.SplittingFailureToolStripButton.Size = New System.Drawing.Size(55, 82)
        Me.SplittingFailureToolStripButton.Text = "Splitting"
        Me.SplittingFailureToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SplittingFailureToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SplittingFailureToolStripButton.ToolTipText = "Splitting"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.SaveAsToolStripButton, Me.DefaultToolStripButton})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(1, 1)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(363, 90)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.AutoSize = False
        Me.NewToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(52, 82)
        Me.NewToolStripButton.Text = "&New"
        Me.NewToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NewToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.AutoSize = False
        Me.OpenToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.OpenToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OpenToolStripButton.Size = New System.Drawing.Size(52, 82)
        Me.OpenToolStripButton.Text = "&Open"
        Me.OpenToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OpenToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.AutoSize = False
        Me.SaveToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.SaveToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(52, 82)
        Me.SaveToolStripButton.Text = "&Save"
        Me.SaveToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveAsToolStripButton
        '
        Me.SaveAsToolStripButton.AutoSize = False
        Me.SaveAsToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.SaveAsToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.SaveAsToolStripButton.Image = CType(resources.GetObject("SaveAsToolStripButton.Image"), System.Drawing.Image)
        Me.SaveAsToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveAsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAsToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.SaveAsToolStripButton.Name = "SaveAsToolStripButton"
        Me.SaveAsToolStripButton.Size = New System.Drawing.Size(52, 82)
        Me.SaveAsToolStripButton.Text = "Save &As"
        Me.SaveAsToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveAsToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DefaultToolStripButton
        '
        Me.DefaultToolStripButton.AutoSize = False
        Me.DefaultToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.DefaultToolStripButton.Image = CType(resources.GetObject("DefaultToolStripButton.Image"), System.Drawing.Image)
        Me.DefaultToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DefaultToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DefaultToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.DefaultToolStripButton.Name = "DefaultToolStripButton"
        Me.DefaultToolStripButton.Size = New System.Drawing.Size(52, 82)
        Me.DefaultToolStripButton.Text = "Default"
        Me.DefaultToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DefaultToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label4.Location = New System.Drawing.Point(876, 92)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Analysis and Results"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label3.Location = New System.Drawing.Point(692, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Code Preferences"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label2.Location = New System.Drawing.Point(368, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(317, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Anchor Data"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.ToolStrip4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripButton, Me.AddAnchorsToolStripButton, Me.MaterialPropertiesToolStripButton, Me.AddLoadsToolStripButton})
        Me.ToolStrip4.Location = New System.Drawing.Point(365, 1)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip4.Size = New System.Drawing.Size(323, 90)
        Me.ToolStrip4.TabIndex = 1
        Me.ToolStrip4.Text = "ToolStrip3"
        '
        'EditToolStripButton
        '
        Me.EditToolStripButton.AutoSize = False
        Me.EditToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.EditToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.EditToolStripButton.Image = CType(resources.GetObject("EditToolStripButton.Image"), System.Drawing.Image)
        Me.EditToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EditToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.EditToolStripButton.Name = "EditToolStripButton"
        Me.EditToolStripButton.Size = New System.Drawing.Size(62, 82)
        Me.EditToolStripButton.Text = "&Anchor " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Layout"
        Me.EditToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.EditToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AddAnchorsToolStripButton
        '
        Me.AddAnchorsToolStripButton.AutoSize = False
        Me.AddAnchorsToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.AddAnchorsToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.AddAnchorsToolStripButton.Image = CType(resources.GetObject("AddAnchorsToolStripButton.Image"), System.Drawing.Image)
        Me.AddAnchorsToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AddAnchorsToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AddAnchorsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddAnchorsToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.AddAnchorsToolStripButton.Name = "AddAnchorsToolStripButton"
        Me.AddAnchorsToolStripButton.Size = New System.Drawing.Size(60, 82)
        Me.AddAnchorsToolStripButton.Text = "Anchor" & Global.Microsoft.VisualBasic.ChrW(10) & "&Properties"
        Me.AddAnchorsToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddAnchorsToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'MaterialPropertiesToolStripButton
        '
        Me.MaterialPropertiesToolStripButton.AutoSize = False
        Me.MaterialPropertiesToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.MaterialPropertiesToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.MaterialPropertiesToolStripButton.Image = CType(resources.GetObject("MaterialPropertiesToolStripButton.Image"), System.Drawing.Image)
        Me.MaterialPropertiesToolStripButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MaterialPropertiesToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MaterialPropertiesToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MaterialPropertiesToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.MaterialPropertiesToolStripButton.Name = "MaterialPropertiesToolStripButton"
        Me.MaterialPropertiesToolStripButton.Size = New System.Drawing.Size(64, 82)
        Me.MaterialPropertiesToolStripButton.Text = "&Material" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Properties"
        Me.MaterialPropertiesToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.MaterialPropertiesToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'AddLoadsToolStripButton
        '
        Me.AddLoadsToolStripButton.AutoSize = False
        Me.AddLoadsToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.AddLoadsToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.AddLoadsToolStripButton.Image = CType(resources.GetObject("AddLoadsToolStripButton.Image"), System.Drawing.Image)
        Me.AddLoadsToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AddLoadsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddLoadsToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.AddLoadsToolStripButton.Name = "AddLoadsToolStripButton"
        Me.AddLoadsToolStripButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddLoadsToolStripButton.Size = New System.Drawing.Size(54, 82)
        Me.AddLoadsToolStripButton.Text = "&Loads"
        Me.AddLoadsToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.ToolStrip6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnalysisToolStripButton, Me.ResultModeToolStripButton})
        Me.ToolStrip6.Location = New System.Drawing.Point(876, 1)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip6.Size = New System.Drawing.Size(153, 90)
        Me.ToolStrip6.TabIndex = 3
        Me.ToolStrip6.Text = "ToolStrip5"
        '
        'AnalysisToolStripButton
        '
        Me.AnalysisToolStripButton.AutoSize = False
        Me.AnalysisToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.AnalysisToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.AnalysisToolStripButton.Image = CType(resources.GetObject("AnalysisToolStripButton.Image"), System.Drawing.Image)
        Me.AnalysisToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AnalysisToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AnalysisToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.AnalysisToolStripButton.Name = "AnalysisToolStripButton"
        Me.AnalysisToolStripButton.Size = New System.Drawing.Size(52, 82)
        Me.AnalysisToolStripButton.Text = "&Run"
        Me.AnalysisToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AnalysisToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ResultModeToolStripButton
        '
        Me.ResultModeToolStripButton.AutoSize = False
        Me.ResultModeToolStripButton.Enabled = False
        Me.ResultModeToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ResultModeToolStripButton.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ResultModeToolStripButton.Image = CType(resources.GetObject("ResultModeToolStripButton.Image"), System.Drawing.Image)
        Me.ResultModeToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ResultModeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ResultModeToolStripButton.Margin = New System.Windows.Forms.Padding(10, 4, 10, 4)
        Me.ResultModeToolStripButton.Name = "ResultModeToolStripButton"
        Me.ResultModeToolStripButton.Size = New System.Drawing.Size(58, 82)
        Me.ResultModeToolStripButton.Text = "Results"
        Me.ResultModeToolStripButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ResultModeToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(4, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(357, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "File"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip7
        '
        Me.ToolStrip7.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.ToolStrip7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip7.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip7.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton10, Me.ToolStripButton11, Me.AboutUsToolStripButton})
        Me.ToolStrip7.Location = New System.Drawing.Point(1030, 1)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip7.Size = New System.Drawing.Size(329, 90)
        Me.ToolStrip7.TabIndex = 5
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ToolStripButton1.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(10, 2, 10, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(60, 80)
        Me.ToolStripButton1.Text = "&User"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.AutoSize = False
        Me.ToolStripButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ToolStripButton10.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Margin = New System.Windows.Forms.Padding(10, 2, 10, 2)
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(52, 82)
        Me.ToolStripButton10.Text = "&License"
        Me.ToolStripButton10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.AutoSize = False
        Me.ToolStripButton11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ToolStripButton11.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Margin = New System.Windows.Forms.Padding(10, 2, 10, 2)
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(52, 82)
        Me.ToolStripButton11.Text = "&Help"
        Me.ToolStripButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AboutUsToolStripButton
        '
        Me.AboutUsToolStripButton.AutoSize = False
        Me.AboutUsToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.AboutUsToolStripButton.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.AboutUsToolStripButton.Image = CType(resources.GetObject("AboutUsToolStripButton.Image"), System.Drawing.Image)
        Me.AboutUsToolStripButton.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AboutUsToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AboutUsToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AboutUsToolStripButton.Margin = New System.Windows.Forms.Padding(10, 2, 10, 2)
        Me.AboutUsToolStripButton.Name = "AboutUsToolStripButton"
        Me.AboutUsToolStripButton.Size = New System.Drawing.Size(60, 80)
        Me.AboutUsToolStripButton.Text = "About &Us"
        Me.AboutUsToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TitleBar
        '
        Me.TitleBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(114, Byte), Integer))
        Me.TitleBar.Controls.Add(Me.Title1)
        Me.TitleBar.Controls.Add(Me.PictureBox2)
        Me.TitleBar.Controls.Add(Me.LinkLabel1)
        Me.TitleBar.Controls.Add(Me.MinimizeWindow)
        Me.TitleBar.Controls.Add(Me.RestoreWindow)
        Me.TitleBar.Controls.Add(Me.CloseWindow)
        Me.TitleBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleBar.Location = New System.Drawing.Point(0, 0)
        Me.TitleBar.Name = "TitleBar"
        Me.TitleBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleBar.Size = New System.Drawing.Size(1360, 30)
        Me.TitleBar.TabIndex = 71
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(114, Byte), Integer))
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.Image = My.Resources.Resources.QALogo
        Me.PictureBox2.Location = New System.Drawing.Point(-11, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 27)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 72
        Me.PictureBox2.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.LightSkyBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(673, 7)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(162, 16)
        Me.LinkLabel1.TabIndex = 71
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "New Update Available"
        Me.LinkLabel1.Visible = False
        '
        'Load_Label
        '
        Me.Load_Label.AutoSize = True
        Me.Load_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Load_Label.ForeColor = System.Drawing.Color.Blue
        Me.Load_Label.Location = New System.Drawing.Point(6, 8)
        Me.Load_Label.Name = "Load_Label"
        Me.Load_Label.Size = New System.Drawing.Size(194, 15)
        Me.Load_Label.TabIndex = 126
        '
        'Nu_Label
        '
        Me.Nu_Label.AutoSize = True
        Me.Nu_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nu_Label.ForeColor = System.Drawing.Color.Black
        Me.Nu_Label.Location = New System.Drawing.Point(3, 37)
        Me.Nu_Label.Name = "Nu_Label"
        Me.Nu_Label.Size = New System.Drawing.Size(254, 15)
        Me.Nu_Label.TabIndex = 143
        '
        'Vux_Label
        '
        Me.Vux_Label.AutoSize = True
        Me.Vux_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vux_Label.ForeColor = System.Drawing.Color.Black
        Me.Vux_Label.Location = New System.Drawing.Point(3, 305)
        Me.Vux_Label.Name = "Vux_Label"
        Me.Vux_Label.Size = New System.Drawing.Size(358, 15)
        Me.Vux_Label.TabIndex = 144
        '
        'Nuseis_Label
        '
        Me.Nuseis_Label.AutoSize = True
        Me.Nuseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nuseis_Label.ForeColor = System.Drawing.Color.Black
        Me.Nuseis_Label.Location = New System.Drawing.Point(540, 57)
        Me.Nuseis_Label.Name = "Nuseis_Label"
        Me.Nuseis_Label.Size = New System.Drawing.Size(137, 13)
        Me.Nuseis_Label.TabIndex = 163
        '
        'Mux_Label
        '
        Me.Mux_Label.AutoSize = True
        Me.Mux_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mux_Label.ForeColor = System.Drawing.Color.Black
        Me.Mux_Label.Location = New System.Drawing.Point(3, 90)
        Me.Mux_Label.Name = "Mux_Label"
        Me.Mux_Label.Size = New System.Drawing.Size(638, 15)
        Me.Mux_Label.TabIndex = 165
        '
        'Muxseis_Label
        '
        Me.Muxseis_Label.AutoSize = True
        Me.Muxseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muxseis_Label.ForeColor = System.Drawing.Color.Black
        Me.Muxseis_Label.Location = New System.Drawing.Point(540, 122)
        Me.Muxseis_Label.Name = "Muxseis_Label"
        Me.Muxseis_Label.Size = New System.Drawing.Size(137, 13)
        Me.Muxseis_Label.TabIndex = 168
        '
        'Muy_Label
        '
        Me.Muy_Label.AutoSize = True
        Me.Muy_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muy_Label.ForeColor = System.Drawing.Color.Black
        Me.Muy_Label.Location = New System.Drawing.Point(3, 155)
        Me.Muy_Label.Name = "Muy_Label"
        Me.Muy_Label.Size = New System.Drawing.Size(646, 15)
        Me.Muy_Label.TabIndex = 170
        '
        'Muyseis_Label
        '
        Me.Muyseis_Label.AutoSize = True
        Me.Muyseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muyseis_Label.ForeColor = System.Drawing.Color.Black
        Me.Muyseis_Label.Location = New System.Drawing.Point(540, 187)
        Me.Muyseis_Label.Name = "Muyseis_Label"
        Me.Muyseis_Label.Size = New System.Drawing.Size(137, 13)
        Me.Muyseis_Label.TabIndex = 173
        '
        'Vuxseis_Label
        '
        Me.Vuxseis_Label.AutoSize = True
        Me.Vuxseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vuxseis_Label.ForeColor = System.Drawing.Color.Black
        Me.Vuxseis_Label.Location = New System.Drawing.Point(540, 307)
        Me.Vuxseis_Label.Name = "Vuxseis_Label"
        Me.Vuxseis_Label.Size = New System.Drawing.Size(137, 13)
        Me.Vuxseis_Label.TabIndex = 183
        '
        'Vuy_Label
        '
        Me.Vuy_Label.AutoSize = True
        Me.Vuy_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vuy_Label.ForeColor = System.Drawing.Color.Black
        Me.Vuy_Label.Location = New System.Drawing.Point(3, 355)
        Me.Vuy_Label.Name = "Vuy_Label"
        Me.Vuy_Label.Size = New System.Drawing.Size(347, 15)
        Me.Vuy_Label.TabIndex = 185
        '
        'Vuyseis_Label
        '
        Me.Vuyseis_Label.AutoSize = True
        Me.Vuyseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vuyseis_Label.ForeColor = System.Drawing.Color.Black
        Me.Vuyseis_Label.Location = New System.Drawing.Point(540, 357)
        Me.Vuyseis_Label.Name = "Vuyseis_Label"
        Me.Vuyseis_Label.Size = New System.Drawing.Size(137, 13)
        Me.Vuyseis_Label.TabIndex = 188
        '
        'Muz_Label
        '
        Me.Muz_Label.AutoSize = True
        Me.Muz_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muz_Label.ForeColor = System.Drawing.Color.Black
        Me.Muz_Label.Location = New System.Drawing.Point(3, 405)
        Me.Muz_Label.Name = "Muz_Label"
        Me.Muz_Label.Size = New System.Drawing.Size(309, 15)
        Me.Muz_Label.TabIndex = 190
        '
        'Muzseis_Label
        '
        Me.Muzseis_Label.AutoSize = True
        Me.Muzseis_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Muzseis_Label.ForeColor = System.Drawing.Color.Black
        Me.Muzseis_Label.Location = New System.Drawing.Point(540, 407)
        Me.Muzseis_Label.Name = "Muzseis_Label"
        Me.Muzseis_Label.Size = New System.Drawing.Size(137, 13)
        Me.Muzseis_Label.TabIndex = 193
        '
        'Sustain_GroupBox
        '
        Me.Sustain_GroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sustain_GroupBox.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Sustain_GroupBox.Location = New System.Drawing.Point(4, 220)
        Me.Sustain_GroupBox.Name = "Sustain_GroupBox"
        Me.Sustain_GroupBox.Size = New System.Drawing.Size(820, 63)
        Me.Sustain_GroupBox.TabIndex = 195
        Me.Sustain_GroupBox.TabStop = False
        '
        'Con_Crack_Label
        '
        Me.Con_Crack_Label.AutoSize = True
        Me.Con_Crack_Label.BackColor = System.Drawing.Color.Transparent
        Me.Con_Crack_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Con_Crack_Label.ForeColor = System.Drawing.Color.Black
        Me.Con_Crack_Label.Location = New System.Drawing.Point(160, 63)
        Me.Con_Crack_Label.Name = "Con_Crack_Label"
        Me.Con_Crack_Label.Size = New System.Drawing.Size(163, 13)
        Me.Con_Crack_Label.TabIndex = 110
        '
        'Grout_Label
        '
        Me.Grout_Label.AutoSize = True
        Me.Grout_Label.BackColor = System.Drawing.Color.Transparent
        Me.Grout_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grout_Label.ForeColor = System.Drawing.Color.Black
        Me.Grout_Label.Location = New System.Drawing.Point(160, 95)
        Me.Grout_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Grout_Label.Name = "Grout_Label"
        Me.Grout_Label.Size = New System.Drawing.Size(63, 13)
        Me.Grout_Label.TabIndex = 121
        '
        'Con_Label
        '
        Me.Con_Label.AutoSize = True
        Me.Con_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Con_Label.ForeColor = System.Drawing.Color.Blue
        Me.Con_Label.Location = New System.Drawing.Point(6, 8)
        Me.Con_Label.Name = "Con_Label"
        Me.Con_Label.Size = New System.Drawing.Size(81, 15)
        Me.Con_Label.TabIndex = 126
        '
        'ConType_Label
        '
        Me.ConType_Label.AutoSize = True
        Me.ConType_Label.BackColor = System.Drawing.Color.Transparent
        Me.ConType_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConType_Label.ForeColor = System.Drawing.Color.Black
        Me.ConType_Label.Location = New System.Drawing.Point(160, 30)
        Me.ConType_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ConType_Label.Name = "ConType_Label"
        Me.ConType_Label.Size = New System.Drawing.Size(35, 13)
        Me.ConType_Label.TabIndex = 136
        '
        'Sh_Load_Label
        '
        Me.Sh_Load_Label.AutoSize = True
        Me.Sh_Load_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sh_Load_Label.ForeColor = System.Drawing.Color.Blue
        Me.Sh_Load_Label.Location = New System.Drawing.Point(6, 8)
        Me.Sh_Load_Label.Name = "Sh_Load_Label"
        Me.Sh_Load_Label.Size = New System.Drawing.Size(117, 15)
        Me.Sh_Load_Label.TabIndex = 126
        '
        'Weld_Checkbox
        '
        Me.Weld_Checkbox.AutoSize = True
        Me.Weld_Checkbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Weld_Checkbox.ForeColor = System.Drawing.Color.Black
        Me.Weld_Checkbox.Location = New System.Drawing.Point(20, 30)
        Me.Weld_Checkbox.Name = "Weld_Checkbox"
        Me.Weld_Checkbox.Size = New System.Drawing.Size(15, 14)
        Me.Weld_Checkbox.TabIndex = 127
        Me.Weld_Checkbox.UseVisualStyleBackColor = True
        '
        'Stmin_Checkbox
        '
        Me.Stmin_Checkbox.AutoSize = True
        Me.Stmin_Checkbox.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Stmin_Checkbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stmin_Checkbox.ForeColor = System.Drawing.Color.Black
        Me.Stmin_Checkbox.Location = New System.Drawing.Point(20, 50)
        Me.Stmin_Checkbox.Name = "Stmin_Checkbox"
        Me.Stmin_Checkbox.Size = New System.Drawing.Size(26, 19)
        Me.Stmin_Checkbox.TabIndex = 128
        Me.Stmin_Checkbox.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Stmin_Checkbox.UseVisualStyleBackColor = True
        '
        'Weld_Label
        '
        Me.Weld_Label.AutoSize = True
        Me.Weld_Label.BackColor = System.Drawing.Color.Transparent
        Me.Weld_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Weld_Label.ForeColor = System.Drawing.Color.Black
        Me.Weld_Label.Location = New System.Drawing.Point(35, 30)
        Me.Weld_Label.Name = "Weld_Label"
        Me.Weld_Label.Size = New System.Drawing.Size(298, 15)
        Me.Weld_Label.TabIndex = 129
        '
        'Stmin_Label
        '
        Me.Stmin_Label.AutoSize = True
        Me.Stmin_Label.BackColor = System.Drawing.Color.Transparent
        Me.Stmin_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stmin_Label.ForeColor = System.Drawing.Color.Black
        Me.Stmin_Label.Location = New System.Drawing.Point(35, 50)
        Me.Stmin_Label.Name = "Stmin_Label"
        Me.Stmin_Label.Size = New System.Drawing.Size(762, 30)
        Me.Stmin_Label.TabIndex = 130
        '
        'Supp_Reinf_Label
        '
        Me.Supp_Reinf_Label.AutoSize = True
        Me.Supp_Reinf_Label.BackColor = System.Drawing.Color.Transparent
        Me.Supp_Reinf_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Supp_Reinf_Label.ForeColor = System.Drawing.Color.Blue
        Me.Supp_Reinf_Label.Location = New System.Drawing.Point(9, 15)
        Me.Supp_Reinf_Label.Name = "Supp_Reinf_Label"
        Me.Supp_Reinf_Label.Size = New System.Drawing.Size(248, 15)
        Me.Supp_Reinf_Label.TabIndex = 0
        '
        'TensionSupp_Label
        '
        Me.TensionSupp_Label.AutoSize = True
        Me.TensionSupp_Label.BackColor = System.Drawing.Color.Transparent
        Me.TensionSupp_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TensionSupp_Label.ForeColor = System.Drawing.Color.Black
        Me.TensionSupp_Label.Location = New System.Drawing.Point(340, 15)
        Me.TensionSupp_Label.Name = "TensionSupp_Label"
        Me.TensionSupp_Label.Size = New System.Drawing.Size(51, 15)
        Me.TensionSupp_Label.TabIndex = 1
        '
        'ShearSupp_Label
        '
        Me.ShearSupp_Label.AutoSize = True
        Me.ShearSupp_Label.BackColor = System.Drawing.Color.Transparent
        Me.ShearSupp_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShearSupp_Label.ForeColor = System.Drawing.Color.Black
        Me.ShearSupp_Label.Location = New System.Drawing.Point(595, 15)
        Me.ShearSupp_Label.Name = "ShearSupp_Label"
        Me.ShearSupp_Label.Size = New System.Drawing.Size(40, 15)
        Me.ShearSupp_Label.TabIndex = 2
        '
        'Anchor_Reinf_Label
        '
        Me.Anchor_Reinf_Label.AutoSize = True
        Me.Anchor_Reinf_Label.BackColor = System.Drawing.Color.Transparent
        Me.Anchor_Reinf_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anchor_Reinf_Label.ForeColor = System.Drawing.Color.Blue
        Me.Anchor_Reinf_Label.Location = New System.Drawing.Point(9, 6)
        Me.Anchor_Reinf_Label.Name = "Anchor_Reinf_Label"
        Me.Anchor_Reinf_Label.Size = New System.Drawing.Size(186, 15)
        Me.Anchor_Reinf_Label.TabIndex = 0
        '
        'D529_Label
        '
        Me.D529_Label.AutoSize = True
        Me.D529_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D529_Label.ForeColor = System.Drawing.Color.Black
        Me.D529_Label.Location = New System.Drawing.Point(21, 38)
        Me.D529_Label.Name = "D529_Label"
        Me.D529_Label.Size = New System.Drawing.Size(503, 30)
        Me.D529_Label.TabIndex = 14
        '
        'kips4_Label
        '
        Me.kips4_Label.AutoSize = True
        Me.kips4_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kips4_Label.ForeColor = System.Drawing.Color.Black
        Me.kips4_Label.Location = New System.Drawing.Point(731, 46)
        Me.kips4_Label.Name = "kips4_Label"
        Me.kips4_Label.Size = New System.Drawing.Size(29, 15)
        Me.kips4_Label.TabIndex = 16
        '
        'D629_Label
        '
        Me.D629_Label.AutoSize = True
        Me.D629_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D629_Label.ForeColor = System.Drawing.Color.Black
        Me.D629_Label.Location = New System.Drawing.Point(21, 90)
        Me.D629_Label.Name = "D629_Label"
        Me.D629_Label.Size = New System.Drawing.Size(432, 30)
        Me.D629_Label.TabIndex = 17
        '
        'kips5_Label
        '
        Me.kips5_Label.AutoSize = True
        Me.kips5_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kips5_Label.ForeColor = System.Drawing.Color.Black
        Me.kips5_Label.Location = New System.Drawing.Point(732, 88)
        Me.kips5_Label.Name = "kips5_Label"
        Me.kips5_Label.Size = New System.Drawing.Size(29, 15)
        Me.kips5_Label.TabIndex = 19
        '
        'Reinf_Xdirection_Label
        '
        Me.Reinf_Xdirection_Label.AutoSize = True
        Me.Reinf_Xdirection_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reinf_Xdirection_Label.ForeColor = System.Drawing.Color.Black
        Me.Reinf_Xdirection_Label.Location = New System.Drawing.Point(584, 88)
        Me.Reinf_Xdirection_Label.Name = "Reinf_Xdirection_Label"
        Me.Reinf_Xdirection_Label.Size = New System.Drawing.Size(82, 15)
        Me.Reinf_Xdirection_Label.TabIndex = 20
        '
        'kips6_Label
        '
        Me.kips6_Label.AutoSize = True
        Me.kips6_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kips6_Label.ForeColor = System.Drawing.Color.Black
        Me.kips6_Label.Location = New System.Drawing.Point(731, 120)
        Me.kips6_Label.Name = "kips6_Label"
        Me.kips6_Label.Size = New System.Drawing.Size(29, 15)
        Me.kips6_Label.TabIndex = 22
        '
        'Reinf_Ydirection_Label
        '
        Me.Reinf_Ydirection_Label.AutoSize = True
        Me.Reinf_Ydirection_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reinf_Ydirection_Label.ForeColor = System.Drawing.Color.Black
        Me.Reinf_Ydirection_Label.Location = New System.Drawing.Point(585, 120)
        Me.Reinf_Ydirection_Label.Name = "Reinf_Ydirection_Label"
        Me.Reinf_Ydirection_Label.Size = New System.Drawing.Size(81, 15)
        Me.Reinf_Ydirection_Label.TabIndex = 23
        '
        'Anchor_Panel
        '
        Me.Anchor_Panel.BackColor = System.Drawing.Color.LightGray
        Me.Anchor_Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Anchor_Panel.Location = New System.Drawing.Point(6, 6)
        Me.Anchor_Panel.Name = "Anchor_Panel"
        Me.Anchor_Panel.Size = New System.Drawing.Size(313, 509)
        Me.Anchor_Panel.TabIndex = 7
        '
        'Anchor_Label
        '
        Me.Anchor_Label.AutoSize = True
        Me.Anchor_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anchor_Label.ForeColor = System.Drawing.Color.Blue
        Me.Anchor_Label.Location = New System.Drawing.Point(5, 7)
        Me.Anchor_Label.Name = "Anchor_Label"
        Me.Anchor_Label.Size = New System.Drawing.Size(73, 15)
        Me.Anchor_Label.TabIndex = 114
        '
        'Help_Button
        '
        Me.Help_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Help_Button.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_Button.ForeColor = System.Drawing.Color.Black
        Me.Help_Button.Location = New System.Drawing.Point(219, 91)
        Me.Help_Button.Name = "Help_Button"
        Me.Help_Button.Size = New System.Drawing.Size(65, 30)
        Me.Help_Button.TabIndex = 22
        Me.Help_Button.Text = "HELP"
        Me.Help_Button.UseVisualStyleBackColor = True
        '
        'AnchorType_Label
        '
        Me.AnchorType_Label.AutoSize = True
        Me.AnchorType_Label.BackColor = System.Drawing.Color.Transparent
        Me.AnchorType_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorType_Label.ForeColor = System.Drawing.Color.Black
        Me.AnchorType_Label.Location = New System.Drawing.Point(6, 33)
        Me.AnchorType_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AnchorType_Label.Name = "AnchorType_Label"
        Me.AnchorType_Label.Size = New System.Drawing.Size(35, 13)
        Me.AnchorType_Label.TabIndex = 79
        '
        'tfix_Box
        '
        Me.tfix_Box.Location = New System.Drawing.Point(174, 225)
        Me.tfix_Box.Name = "tfix_Box"
        Me.tfix_Box.Size = New System.Drawing.Size(100, 22)
        Me.tfix_Box.TabIndex = 120
        '
        'tfix_Label
        '
        Me.tfix_Label.AutoSize = True
        Me.tfix_Label.Location = New System.Drawing.Point(184, 206)
        Me.tfix_Label.Name = "tfix_Label"
        Me.tfix_Label.Size = New System.Drawing.Size(78, 16)
        Me.tfix_Label.TabIndex = 121
        '
        'Adhesive_GroupBox
        '
        Me.Adhesive_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Adhesive_GroupBox.Enabled = False
        Me.Adhesive_GroupBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Adhesive_GroupBox.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Adhesive_GroupBox.Location = New System.Drawing.Point(332, 6)
        Me.Adhesive_GroupBox.Name = "Adhesive_GroupBox"
        Me.Adhesive_GroupBox.Size = New System.Drawing.Size(1054, 79)
        Me.Adhesive_GroupBox.TabIndex = 12
        Me.Adhesive_GroupBox.TabStop = False
        '
        'Drillbox
        '
        Me.Drillbox.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drillbox.FormattingEnabled = True
        Me.Drillbox.Items.AddRange(New Object() {"Hammer Drill"})
        Me.Drillbox.Location = New System.Drawing.Point(6, 49)
        Me.Drillbox.Name = "Drillbox"
        Me.Drillbox.Size = New System.Drawing.Size(118, 23)
        Me.Drillbox.TabIndex = 12
        '
        'TempBox
        '
        Me.TempBox.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TempBox.FormattingEnabled = True
        Me.TempBox.Items.AddRange(New Object() {"130F / 110F", "180F / 110F"})
        Me.TempBox.Location = New System.Drawing.Point(132, 49)
        Me.TempBox.Name = "TempBox"
        Me.TempBox.Size = New System.Drawing.Size(113, 23)
        Me.TempBox.TabIndex = 13
        '
        'CondBox
        '
        Me.CondBox.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CondBox.FormattingEnabled = True
        Me.CondBox.Items.AddRange(New Object() {"Dry", "Saturated", "Water-Filled", "Under Water"})
        Me.CondBox.Location = New System.Drawing.Point(253, 49)
        Me.CondBox.Name = "CondBox"
        Me.CondBox.Size = New System.Drawing.Size(113, 23)
        Me.CondBox.TabIndex = 14
        '
        'SpInBox
        '
        Me.SpInBox.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpInBox.FormattingEnabled = True
        Me.SpInBox.Items.AddRange(New Object() {"Periodic", "Continuous"})
        Me.SpInBox.Location = New System.Drawing.Point(372, 49)
        Me.SpInBox.Name = "SpInBox"
        Me.SpInBox.Size = New System.Drawing.Size(113, 23)
        Me.SpInBox.TabIndex = 15
        '
        'Drill_Label
        '
        Me.Drill_Label.AutoSize = True
        Me.Drill_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Drill_Label.ForeColor = System.Drawing.Color.Black
        Me.Drill_Label.Location = New System.Drawing.Point(4, 27)
        Me.Drill_Label.Name = "Drill_Label"
        Me.Drill_Label.Size = New System.Drawing.Size(102, 17)
        Me.Drill_Label.TabIndex = 16
        '
        'Temp_Label
        '
        Me.Temp_Label.AutoSize = True
        Me.Temp_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Temp_Label.ForeColor = System.Drawing.Color.Black
        Me.Temp_Label.Location = New System.Drawing.Point(129, 27)
        Me.Temp_Label.Name = "Temp_Label"
        Me.Temp_Label.Size = New System.Drawing.Size(86, 17)
        Me.Temp_Label.TabIndex = 17
        '
        'Cond_Label
        '
        Me.Cond_Label.AutoSize = True
        Me.Cond_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cond_Label.ForeColor = System.Drawing.Color.Black
        Me.Cond_Label.Location = New System.Drawing.Point(250, 27)
        Me.Cond_Label.Name = "Cond_Label"
        Me.Cond_Label.Size = New System.Drawing.Size(93, 17)
        Me.Cond_Label.TabIndex = 18
        '
        'SpIn_Label
        '
        Me.SpIn_Label.AutoSize = True
        Me.SpIn_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpIn_Label.ForeColor = System.Drawing.Color.Black
        Me.SpIn_Label.Location = New System.Drawing.Point(369, 27)
        Me.SpIn_Label.Name = "SpIn_Label"
        Me.SpIn_Label.Size = New System.Drawing.Size(93, 17)
        Me.SpIn_Label.TabIndex = 19
        '
        'Steel_Label
        '
        Me.Steel_Label.AutoSize = True
        Me.Steel_Label.BackColor = System.Drawing.Color.Transparent
        Me.Steel_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Steel_Label.ForeColor = System.Drawing.Color.Black
        Me.Steel_Label.Location = New System.Drawing.Point(7, 23)
        Me.Steel_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Steel_Label.Name = "Steel_Label"
        Me.Steel_Label.Size = New System.Drawing.Size(37, 17)
        Me.Steel_Label.TabIndex = 131
        '
        'futa_Label
        '
        Me.futa_Label.AutoSize = True
        Me.futa_Label.BackColor = System.Drawing.Color.Transparent
        Me.futa_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.futa_Label.ForeColor = System.Drawing.Color.Black
        Me.futa_Label.Location = New System.Drawing.Point(191, 23)
        Me.futa_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.futa_Label.Name = "futa_Label"
        Me.futa_Label.Size = New System.Drawing.Size(35, 17)
        Me.futa_Label.TabIndex = 132
        '
        'Ductile_Label
        '
        Me.Ductile_Label.AutoSize = True
        Me.Ductile_Label.BackColor = System.Drawing.Color.Transparent
        Me.Ductile_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ductile_Label.ForeColor = System.Drawing.Color.Black
        Me.Ductile_Label.Location = New System.Drawing.Point(315, 23)
        Me.Ductile_Label.Name = "Ductile_Label"
        Me.Ductile_Label.Size = New System.Drawing.Size(49, 17)
        Me.Ductile_Label.TabIndex = 136
        Me.Ductile_Label.Visible = False
        '
        'fy_Label
        '
        Me.fy_Label.AutoSize = True
        Me.fy_Label.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fy_Label.ForeColor = System.Drawing.Color.Black
        Me.fy_Label.Location = New System.Drawing.Point(251, 23)
        Me.fy_Label.Name = "fy_Label"
        Me.fy_Label.Size = New System.Drawing.Size(29, 17)
        Me.fy_Label.TabIndex = 137
        Me.fy_Label.Visible = False
        '
        'SteelText_Box
        '
        Me.SteelText_Box.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SteelText_Box.BackColor = System.Drawing.Color.LightGray
        Me.SteelText_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SteelText_Box.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.SteelText_Box.Location = New System.Drawing.Point(830, 13)
        Me.SteelText_Box.Multiline = True
        Me.SteelText_Box.Name = "SteelText_Box"
        Me.SteelText_Box.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SteelText_Box.Size = New System.Drawing.Size(224, 71)
        Me.SteelText_Box.TabIndex = 17
        Me.SteelText_Box.Visible = False
        '
        'CS_Label
        '
        Me.CS_Label.AutoSize = True
        Me.CS_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CS_Label.ForeColor = System.Drawing.Color.MediumBlue
        Me.CS_Label.Location = New System.Drawing.Point(7, 72)
        Me.CS_Label.Name = "CS_Label"
        Me.CS_Label.Size = New System.Drawing.Size(220, 13)
        Me.CS_Label.TabIndex = 16
        Me.CS_Label.Visible = False
        '
        'StressStrain_PictureBox
        '
        Me.StressStrain_PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StressStrain_PictureBox.Image = CType(resources.GetObject("StressStrain_PictureBox.Image"), System.Drawing.Image)
        Me.StressStrain_PictureBox.InitialImage = CType(resources.GetObject("StressStrain_PictureBox.InitialImage"), System.Drawing.Image)
        Me.StressStrain_PictureBox.Location = New System.Drawing.Point(621, 3)
        Me.StressStrain_PictureBox.Name = "StressStrain_PictureBox"
        Me.StressStrain_PictureBox.Size = New System.Drawing.Size(140, 118)
        Me.StressStrain_PictureBox.TabIndex = 137
        Me.StressStrain_PictureBox.TabStop = False
        '
        'Undercut_Picture
        '
        Me.Undercut_Picture.Image = CType(resources.GetObject("Undercut_Picture.Image"), System.Drawing.Image)
        Me.Undercut_Picture.InitialImage = Nothing
        Me.Undercut_Picture.Location = New System.Drawing.Point(9, 65)
        Me.Undercut_Picture.Name = "Undercut_Picture"
        Me.Undercut_Picture.Size = New System.Drawing.Size(292, 350)
        Me.Undercut_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Undercut_Picture.TabIndex = 118
        Me.Undercut_Picture.TabStop = False
        '
        'Expansion_Picture
        '
        Me.Expansion_Picture.Image = CType(resources.GetObject("Expansion_Picture.Image"), System.Drawing.Image)
        Me.Expansion_Picture.InitialImage = Nothing
        Me.Expansion_Picture.Location = New System.Drawing.Point(9, 66)
        Me.Expansion_Picture.Name = "Expansion_Picture"
        Me.Expansion_Picture.Size = New System.Drawing.Size(292, 350)
        Me.Expansion_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Expansion_Picture.TabIndex = 119
        Me.Expansion_Picture.TabStop = False
        '
        'Adhesive_Picture
        '
        Me.Adhesive_Picture.Image = CType(resources.GetObject("Adhesive_Picture.Image"), System.Drawing.Image)
        Me.Adhesive_Picture.InitialImage = Nothing
        Me.Adhesive_Picture.Location = New System.Drawing.Point(9, 66)
        Me.Adhesive_Picture.Name = "Adhesive_Picture"
        Me.Adhesive_Picture.Size = New System.Drawing.Size(293, 350)
        Me.Adhesive_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Adhesive_Picture.TabIndex = 117
        Me.Adhesive_Picture.TabStop = False
        '
        'JLHook_Picture
        '
        Me.JLHook_Picture.Image = CType(resources.GetObject("JLHook_Picture.Image"), System.Drawing.Image)
        Me.JLHook_Picture.InitialImage = Nothing
        Me.JLHook_Picture.Location = New System.Drawing.Point(9, 65)
        Me.JLHook_Picture.Name = "JLHook_Picture"
        Me.JLHook_Picture.Size = New System.Drawing.Size(293, 350)
        Me.JLHook_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.JLHook_Picture.TabIndex = 116
        Me.JLHook_Picture.TabStop = False
        '
        'HeadedStud_Picture
        '
        Me.HeadedStud_Picture.Image = CType(resources.GetObject("HeadedStud_Picture.Image"), System.Drawing.Image)
        Me.HeadedStud_Picture.Location = New System.Drawing.Point(9, 66)
        Me.HeadedStud_Picture.Name = "HeadedStud_Picture"
        Me.HeadedStud_Picture.Size = New System.Drawing.Size(292, 350)
        Me.HeadedStud_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HeadedStud_Picture.TabIndex = 115
        Me.HeadedStud_Picture.TabStop = False
        '
        'HeadedBolt_Picture
        '
        Me.HeadedBolt_Picture.Image = CType(resources.GetObject("HeadedBolt_Picture.Image"), System.Drawing.Image)
        Me.HeadedBolt_Picture.Location = New System.Drawing.Point(9, 66)
        Me.HeadedBolt_Picture.Name = "HeadedBolt_Picture"
        Me.HeadedBolt_Picture.Size = New System.Drawing.Size(292, 350)
        Me.HeadedBolt_Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HeadedBolt_Picture.TabIndex = 86
        Me.HeadedBolt_Picture.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(1366, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.BackPanel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1366, 768)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quick Anchor v4"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.AnchorLocation_Panel.ResumeLayout(False)
        Me.AnchorLocation_Panel.PerformLayout()
        Me.BasePlate_Panel.ResumeLayout(False)
        Me.BasePlate_Panel.PerformLayout()
        Me.BasePlate_GroupBox.ResumeLayout(False)
        Me.BasePlate_GroupBox.PerformLayout()
        Me.Eccentricities_Panel.ResumeLayout(False)
        Me.Eccentricities_Panel.PerformLayout()
        Me.FrontPanel.ResumeLayout(False)
        CType(Me.Arrange_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LeftPanel.ResumeLayout(False)
        Me.ArrangementPanel.ResumeLayout(False)
        Me.ArrangementPanel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackPanel.ResumeLayout(False)
        Me.BackPanel.PerformLayout()
        Me.BackPanel2.ResumeLayout(False)
        Me.BackPanel2.PerformLayout()
        Me.MenuBarTable.ResumeLayout(False)
        Me.MenuBarTable.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.TitleBar.ResumeLayout(False)
        Me.TitleBar.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StressStrain_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Undercut_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Expansion_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Adhesive_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JLHook_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadedStud_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeadedBolt_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
