Imports System.Diagnostics
Imports System.Reflection

Public Class ReportTests
    ' The 2 x 2 headed bolt group under tension, moment and shear (ACI 318-14, SDC B) run from the
    ' Run button in the test's own licensed state; then the result row's report button is clicked.
    Private Shared Function RunAndClickReport(buttonText As String) As Output
        Dim f = WindowsApplication1.My.MyProject.Forms
        run_ok = True
        WriteOutput = 0
        indexsteel = 1
        appPath = AppDomain.CurrentDomain.BaseDirectory
        f.Form1.GetControls(f.ResultPanel)
        f.Form1.GetLeftPanelControls(f.SummaryResults)
        f.Form1.Grid_Combo.Text = "Grid" : f.Form1.AnchorNo_Box.Text = "4"
        f.Form1.Row_Box.Text = "2" : f.Form1.Column_Box.Text = "2"
        f.Form1.Sx_Box.Text = "6" : f.Form1.Sy_Box.Text = "6"
        f.Form1.CL_Box.Text = "6" : f.Form1.CR_Box.Text = "6" : f.Form1.CT_Box.Text = "6" : f.Form1.CB_Box.Text = "6"
        f.Form1.Lpx_Box.Text = "10" : f.Form1.Lpy_Box.Text = "10" : f.Form1.CpL_Box.Text = "4" : f.Form1.CpT_Box.Text = "4"
        f.Form1.ex_Box.Text = "0" : f.Form1.ey_Box.Text = "0" : f.Form1.Hc_Box.Text = "24"
        f.AnchorProperties.AnchorType_Combo.Text = "Headed Bolt"
        f.AnchorProperties.SteelType_Combo.Text = "ASTM F 1554 Grade 36"
        f.AnchorProperties.da_Box.Text = "0.75" : f.AnchorProperties.Ase_Box.Text = "0.334"
        f.AnchorProperties.Abrg_Box.Text = "0.654" : f.AnchorProperties.hef_Box.Text = "8"
        f.AnchorProperties.futa_Box.Text = "58000" : f.AnchorProperties.fy_Box.Text = "36000"
        f.MaterialProperties.fc_Box.Text = "4000"
        f.MaterialProperties.epsilon0_Box.Text = "0.002" : f.MaterialProperties.epsilonu_Box.Text = "0.003"
        f.MaterialProperties.ConType_Combo.Text = "Normal Wt" : f.MaterialProperties.ConCrack_Combo.Text = "Yes"
        f.MaterialProperties.Tension_Combo.Text = "No" : f.MaterialProperties.Shear_Combo.Text = "No"
        f.MaterialProperties.Grout_Combo.Text = "No"
        f.CodePreferences.Code_Combo.Text = "ACI 318-14" : f.CodePreferences.SDC_Combo.Text = "B"
        f.Loads.Nu_Box.Text = "10" : f.Loads.Mux_Box.Text = "20" : f.Loads.Muy_Box.Text = "0"
        f.Loads.Vux_Box.Text = "4" : f.Loads.Vuy_Box.Text = "0" : f.Loads.Muz_Box.Text = "0"
        For Each b In {f.Loads.Nuseis_force_Box, f.Loads.Muxseis_force_Box, f.Loads.Muyseis_force_Box, f.Loads.Vuxseis_force_Box, f.Loads.Vuyseis_force_Box, f.Loads.Muzseis_force_Box, f.Loads.Nus_Box}
            b.Text = "0"
        Next
        f.Form1.AnalysisToolStripButton.PerformClick()
        Dim report = f.ResultPanel.QresultMain_Panel.Controls.OfType(Of Button)().First(Function(b) b.Text = buttonText)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(report, {EventArgs.Empty})
        Return f.Output
    End Function

    Private Shared Function PdfText(pdf As String, pageNo As Integer) As String
        Using p = Process.Start(New ProcessStartInfo("pdftotext", "-f " & pageNo & " -l " & pageNo & " """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

    <Fact>
    Public Sub ReportButtonSavesBothReportsOnNumberedPagesAndOpensTheViewer()
        Dim viewer = RunAndClickReport("Detailed")
        Assert.Contains("Quick Anchor", filename)
        Assert.Contains("Quick Anchor", simpfilename)
        Assert.True(prntpagenumber > 1)
        For i = 1 To prntpagenumber
            Assert.Contains("Page " & i & " of " & prntpagenumber, PdfText(filename, i))
        Next
        Assert.Contains("PROJECT INFORMATION", PdfText(filename, 1))
        Assert.Contains("SUMMARY OF STRENGTH CALCULATIONS", PdfText(filename, prntpagenumber))
        Assert.Contains("SUMMARY OF UTILIZATION RATIOS", PdfText(simpfilename, 1))
        Assert.True(viewer.Visible)
        Assert.Equal("Page 1 of " & prntpagenumber, viewer.Label1.Text)
        Assert.True(viewer.NextButton.Visible And Not viewer.simp_NextButton.Visible)
        viewer.Close()
    End Sub

    <Fact>
    Public Sub ViewerNextAndLastMoveToTheirPage()
        Dim viewer = RunAndClickReport("Detailed")
        viewer.NextButton.PerformClick()
        Assert.Equal(2, disppagenumber)
        Assert.Equal("Page 2 of " & prntpagenumber, viewer.Label1.Text)
        viewer.LastIconButton.PerformClick()
        Assert.Equal(prntpagenumber, disppagenumber)
        viewer.SimpleOutputButton.PerformClick()
        Assert.Equal("Page 1 of " & simp_prntpagenumber, viewer.Label2.Text)
        viewer.Close()
    End Sub

    <Fact>
    Public Sub SimplifiedWritersPutTheirTextOnTheSimplifiedReport()
        Dim o = WindowsApplication1.My.MyProject.Forms.Output
        appPath = AppDomain.CurrentDomain.BaseDirectory
        o.NewReports()
        o.simp_regsubreg(simpdoc, simppage, simp_gfx, "Sub", "script")
        o.simp_regsupreg(simpdoc, simppage, simp_gfx, "Super", "power")
        o.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "Bold", "index")
        o.simp_boldsymb(simpdoc, simppage, simp_gfx, "W")
        o.SaveReports()
        Dim simpText = PdfText(simpfilename, 1).Replace(" ", "")
        For Each t As String In {"Subscript", "Superpower", "BoldindexW"}
            Assert.Contains(t, simpText)
        Next
        Assert.DoesNotContain("Subscript", PdfText(filename, 1).Replace(" ", ""))
    End Sub
End Class
