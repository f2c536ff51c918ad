Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Units_Label As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents ArrangeType_Label As System.Windows.Forms.Label
    Friend WithEvents Grid_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Column_Box As System.Windows.Forms.TextBox
    Friend WithEvents Row_Box As System.Windows.Forms.TextBox
    Friend WithEvents Column_Label As System.Windows.Forms.Label
    Friend WithEvents Row_Label As System.Windows.Forms.Label
    Friend WithEvents AnchorNo_Label As System.Windows.Forms.Label
    Friend WithEvents AnchorNo_Box As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MinimizeWindow As System.Windows.Forms.Button
    Friend WithEvents RestoreWindow As System.Windows.Forms.Button
    Friend WithEvents CloseWindow As System.Windows.Forms.Button
    Friend WithEvents Title1 As System.Windows.Forms.Label
    Friend WithEvents Arrange_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AnchorLocation_Panel As System.Windows.Forms.Panel
    Friend WithEvents AnchorLocation_Label As System.Windows.Forms.Label
    Friend WithEvents CB_Box As System.Windows.Forms.TextBox
    Friend WithEvents Sy_Box As System.Windows.Forms.TextBox
    Friend WithEvents CT_Box As System.Windows.Forms.TextBox
    Friend WithEvents CR_Box As System.Windows.Forms.TextBox
    Friend WithEvents Sx_Box As System.Windows.Forms.TextBox
    Friend WithEvents CL_Box As System.Windows.Forms.TextBox
    Friend WithEvents BasePlate_Panel As System.Windows.Forms.Panel
    Friend WithEvents BasePlate_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CpT_Box As System.Windows.Forms.TextBox
    Friend WithEvents CpL_Box As System.Windows.Forms.TextBox
    Friend WithEvents Lpy_Box As System.Windows.Forms.TextBox
    Friend WithEvents Lpx_Box As System.Windows.Forms.TextBox
    Friend WithEvents BasePlate_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BasePlate_Label As System.Windows.Forms.Label
    Friend WithEvents Eccentricities_Panel As System.Windows.Forms.Panel

End Class
