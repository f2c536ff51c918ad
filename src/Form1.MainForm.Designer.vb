Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ey_Box As TextBox
    Friend WithEvents ex_Box As TextBox
    Friend WithEvents Eccentricities_Label2 As Label
    Friend WithEvents Eccentricities_Label1 As Label

#Region " Customized Window "
    Friend WithEvents FrontPanel As System.Windows.Forms.Panel

    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents BackPanel As System.Windows.Forms.Panel
    Friend WithEvents BackPanel2 As System.Windows.Forms.Panel
    Friend WithEvents TitleBar As System.Windows.Forms.Panel
    Friend WithEvents MenuBarTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents PreferencesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplittingFailureToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents AddAnchorsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MaterialPropertiesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddLoadsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents AnalysisToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResultModeToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip7 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AboutUsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveAsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DefaultToolStripButton As System.Windows.Forms.ToolStripButton
#End Region
    Friend WithEvents Load_Label As System.Windows.Forms.Label
    Friend WithEvents Nu_Label As System.Windows.Forms.Label
    Friend WithEvents Vux_Label As System.Windows.Forms.Label
    Public WithEvents Nu_Box As System.Windows.Forms.TextBox
    Friend WithEvents Nuseis_Label As System.Windows.Forms.Label
    Public WithEvents Nuseis_Box As System.Windows.Forms.TextBox
    Friend WithEvents Mux_Label As System.Windows.Forms.Label
    Public WithEvents Mux_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muxseis_Label As System.Windows.Forms.Label
    Public WithEvents Muxseis_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muy_Label As System.Windows.Forms.Label
    Public WithEvents Muy_Box As System.Windows.Forms.TextBox
    Friend WithEvents Muyseis_Label As System.Windows.Forms.Label
    Public WithEvents Muyseis_Box As System.Windows.Forms.TextBox
    Public WithEvents Vux_Box As System.Windows.Forms.TextBox
    Friend WithEvents Vuxseis_Label As System.Windows.Forms.Label
End Class
