''' <summary>
''' Runs the full anchor check through Form1's Run button on the shared form instances. Results are
''' read from module variables and from the label rows the result panel builds. SetUp fills every
''' dialog with one baseline case and zeroes the seismic, sustained and reinforcement boxes, and
''' each test then changes only the inputs it studies before clicking Run. Row cuts the panel's
''' labels into groups of eight, one group per listed product, which is how the tests read the ratio
''' columns. SetUp sets run_ok to True, and one test clears it to see a run refused.
''' </summary>
Public Class RunTests
    ' A 2 x 2 headed bolt group, 6 in. spacing, 6 in. edges, on a 10 x 10 plate in 4000 psi
    ' cracked concrete, ACI 318-14, SDC B; the test's own licensed state.
    Friend Shared Function SetUp(anchorType As String) As Form1
        Dim f = WindowsApplication1.My.MyProject.Forms
        ' run_ok True lets Run go ahead without License_Check; ReportTests also calls SetUp to get
        ' this state.
        run_ok = True
        ' WriteOutput and indexsteel are reset because other tests share this module state; the
        ' 318-08 test sets indexsteel to 0.
        WriteOutput = 0
        indexsteel = 1
        ' Hands the result and summary forms to Form1 before the first run.
        f.Form1.GetControls(f.ResultPanel)
        f.Form1.GetLeftPanelControls(f.SummaryResults)
        f.Form1.Grid_Combo.Text = "Grid"
        f.Form1.AnchorNo_Box.Text = "4"
        f.Form1.Row_Box.Text = "2" : f.Form1.Column_Box.Text = "2"
        f.Form1.Sx_Box.Text = "6" : f.Form1.Sy_Box.Text = "6"
        f.Form1.CL_Box.Text = "6" : f.Form1.CR_Box.Text = "6" : f.Form1.CT_Box.Text = "6" : f.Form1.CB_Box.Text = "6"
        f.Form1.Lpx_Box.Text = "10" : f.Form1.Lpy_Box.Text = "10" : f.Form1.CpL_Box.Text = "4" : f.Form1.CpT_Box.Text = "4"
        f.Form1.ex_Box.Text = "0" : f.Form1.ey_Box.Text = "0" : f.Form1.Hc_Box.Text = "24"
        f.AnchorProperties.AnchorType_Combo.Text = anchorType
        f.AnchorProperties.SteelType_Combo.Text = "ASTM F 1554 Grade 36"
        f.AnchorProperties.da_Box.Text = "0.75" : f.AnchorProperties.Ase_Box.Text = "0.334"
        f.AnchorProperties.Abrg_Box.Text = "0.654" : f.AnchorProperties.hef_Box.Text = "8"
        f.AnchorProperties.futa_Box.Text = "58000" : f.AnchorProperties.fy_Box.Text = "36000"
        f.MaterialProperties.fc_Box.Text = "4000"
        f.MaterialProperties.epsilon0_Box.Text = "0.002" : f.MaterialProperties.epsilonu_Box.Text = "0.003"
        f.MaterialProperties.ConType_Combo.Text = "Normal Wt" : f.MaterialProperties.ConCrack_Combo.Text = "Yes"
        f.MaterialProperties.Tension_Combo.Text = "No" : f.MaterialProperties.Shear_Combo.Text = "No"
        f.MaterialProperties.Grout_Combo.Text = "No"
        f.CodePreferences.Code_Combo.Text = "ACI 318-14"
        f.CodePreferences.SDC_Combo.Text = "B"
        f.Loads.Nu_Box.Text = "10" : f.Loads.Mux_Box.Text = "20" : f.Loads.Muy_Box.Text = "0"
        f.Loads.Vux_Box.Text = "4" : f.Loads.Vuy_Box.Text = "0" : f.Loads.Muz_Box.Text = "0"
        ' The seismic forces, the sustained load and the reinforcement boxes are zeroed so values
        ' left by other tests cannot enter a run.
        For Each b In {f.Loads.Nuseis_force_Box, f.Loads.Muxseis_force_Box, f.Loads.Muyseis_force_Box, f.Loads.Vuxseis_force_Box, f.Loads.Vuyseis_force_Box, f.Loads.Muzseis_force_Box, f.Loads.Nus_Box, f.MaterialProperties.D529_Box, f.MaterialProperties.D629x_Box, f.MaterialProperties.D629y_Box}
            b.Text = "0"
        Next
        Return f.Form1
    End Function

    Private Shared Function Row(index As Integer) As String()
        ' Labels are taken in panel order, eight per result row, and index n skips the first 8n.
        ' The tests read column 4 as T_ratio, column 5 as Vx_ratio and column 7 as the
        ' interaction.
        Return WindowsApplication1.My.MyProject.Forms.ResultPanel.QresultMain_Panel.Controls.OfType(Of Label)().Skip(8 * index).Take(8).Select(Function(l) l.Text).ToArray()
    End Function

    <Fact>
    Public Sub RunButtonChecksHeadedBoltGroupAndShowsRatios()
        Dim form = SetUp("Headed Bolt")
        form.AnalysisToolStripButton.PerformClick()
        Dim panel = WindowsApplication1.My.MyProject.Forms.ResultPanel.QresultMain_Panel
        ' One product gives one row of eight labels plus two buttons.
        Assert.Equal(8, panel.Controls.OfType(Of Label)().Count())
        Assert.Equal(2, panel.Controls.OfType(Of Button)().Count())
        Dim r = Row(0)
        Assert.Equal("Headed Bolt", r(0))
        Assert.Equal(Format(T_ratio, "0.00"), r(4))
        Assert.Equal(Format(Vx_ratio, "0.00"), r(5))
        Assert.Equal("N/A", r(6))
        Assert.Equal(Format(WindowsApplication1.Module1.interaction, "0.00"), r(7))
        Assert.True(form.ResultModeToolStripButton.Enabled)
        ' A new run lists its rows afresh.
        form.AnalysisToolStripButton.PerformClick()
        Assert.Equal(8, panel.Controls.OfType(Of Label)().Count())
    End Sub

    <Fact>
    Public Sub SingleHeadedBoltFarFromEdgesGetsTheHandStrengths()
        ' hef 6, every edge 18 in., member 30 in., plate 8 x 8; tension only, then shear only.
        Dim form = SetUp("Headed Bolt")
        Dim f = WindowsApplication1.My.MyProject.Forms
        ' Count, rows and columns are all set to 1 so the case is a single anchor.
        form.AnchorNo_Box.Text = "1" : form.Row_Box.Text = "1" : form.Column_Box.Text = "1"
        form.CL_Box.Text = "18" : form.CR_Box.Text = "18" : form.CT_Box.Text = "18" : form.CB_Box.Text = "18"
        form.Hc_Box.Text = "30" : form.Lpx_Box.Text = "8" : form.Lpy_Box.Text = "8"
        f.AnchorProperties.hef_Box.Text = "6"
        f.Loads.Nu_Box.Text = "8" : f.Loads.Mux_Box.Text = "0" : f.Loads.Vux_Box.Text = "0"
        form.AnalysisToolStripButton.PerformClick()
        ' Precision 2 compares the values rounded to two decimal places.
        Assert.Equal(14.53, CDbl(Tsa), 2)
        Assert.Equal(15.62, CDbl(Tcb), 2)
        Assert.Equal(14.65, CDbl(Tpn), 2)
        ' Tsa 14.53 is below 15.62 and 14.65, so it governs: 8 / 14.53 = 0.5506, which shows as
        ' 0.55.
        Assert.Equal(8 / 14.53, util_strength(1), 2)
        Assert.Equal(Format(8 / 14.53, "0.00"), Row(0)(4))
        ' No tension: the row shows no tension ratio and no interaction.
        f.Loads.Nu_Box.Text = "0" : f.Loads.Vux_Box.Text = "5"
        form.AnalysisToolStripButton.PerformClick()
        Assert.False(iftension)
        Assert.Equal(7.56, CDbl(Vsax), 2)
        Assert.Equal(18.26, CDbl(VcbgX), 2)
        Assert.Equal(31.23, CDbl(Vcpx), 2)
        ' Columns 4 to 7: no tension ratio, the 0.66 shear ratio, N/A in column 6 and no
        ' interaction.
        Assert.Equal({"N/A", Format(5 / 7.56, "0.00"), "N/A", "N/A"}, Row(0).Skip(4))
    End Sub

    <Fact>
    Public Sub PhiFactorsAndDuctilityCheckFollowTheCodeEdition()
        Dim form = SetUp("Headed Bolt")
        Dim f = WindowsApplication1.My.MyProject.Forms
        f.CodePreferences.SDC_Combo.Text = "C or higher"
        f.Loads.Nu_Box.Text = "30"
        ' Nu is raised to 30 and indexsteel set to 0 before the 318-08 run; indexsteel is reset
        ' again before the second run.
        indexsteel = 0
        Nuatt = 0
        ' ACI 318-08, Appendix C load combinations, non-ductile steel: old brittle-failure options,
        ' none met with a governing ratio above 0.4.
        f.CodePreferences.Code_Combo.Text = "ACI 318-08"
        f.CodePreferences.LC_Combo.Text = "ACI 318 Appendix C"
        form.AnalysisToolStripButton.PerformClick()
        ' Precision 6 makes these in effect exact comparisons of the phi factors.
        Assert.Equal(0.7, CDbl(PHIst), 6)
        Assert.Equal(0.75, CDbl(PHIct), 6)
        Assert.Equal(0.75, CDbl(PHIctp), 6)
        Assert.Equal(0.75, CDbl(PHIseis), 6)
        Assert.Equal("D.5.2.9", secD529)
        ' Raising Nu to 30 is what lifts T_ratio above the 0.4 named in the comment above.
        Assert.True(T_ratio > 0.4)
        Assert.Equal(0, ductcheckten)
        ' ACI 318-19 (Section 5.3 combinations): no earthquake share of tension, so the 318-11-on
        ' check leaves tension unchecked.
        indexsteel = 0
        f.CodePreferences.Code_Combo.Text = "ACI 318-19"
        form.AnalysisToolStripButton.PerformClick()
        Assert.Equal(0.65, CDbl(PHIst), 6)
        Assert.Equal(0.7, CDbl(PHIct), 6)
        Assert.Equal("17.5.2.1(a)", secD529)
        Assert.Equal(1, ductcheckten)
    End Sub
    <Fact>
    Public Sub PostInstalledRunListsOneRowPerSelectedProduct()
        Dim form = SetUp("Expansion")
        Dim f = WindowsApplication1.My.MyProject.Forms
        f.Loads.Nu_Box.Text = "4" : f.Loads.Mux_Box.Text = "0"
        f.AnchorProperties.AnchorList.ClearSelected()
        ' Items 0 and 2 are selected together, and each selected product gets its own row.
        f.AnchorProperties.AnchorList.SetSelected(0, True)
        f.AnchorProperties.AnchorList.SetSelected(2, True)
        form.AnalysisToolStripButton.PerformClick()
        Dim labels = f.ResultPanel.QresultMain_Panel.Controls.OfType(Of Label)().ToList()
        ' Two products give 16 labels, eight per row.
        Assert.Equal(16, labels.Count)
        Assert.Equal({"Sample Sleeve S", "0.625"}, Row(0).Skip(1).Take(2).ToArray())
        Assert.Equal({"Sample Wedge W", "0.500"}, Row(1).Skip(1).Take(2).ToArray())
        ' Different tension ratios show that each row was computed with its own product.
        Assert.NotEqual(Row(0)(4), Row(1)(4))
        ' Clicking the first row re-checks that product alone and keeps both rows.
        Assert.Equal(1, labels(0).Tag)
        ' OnClick is protected, so reflection invokes it to raise Click as a user's click would.
        GetType(Label).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(labels(0), {EventArgs.Empty})
        Assert.Equal(0, f.AnchorProperties.AnchorList.SelectedIndex)
        ' D takes the clicked product's 0.625 diameter, and T_ratio is recomputed to match that
        ' row.
        Assert.Equal(0.625!, CSng(D))
        Assert.Equal(Row(0)(4), Format(T_ratio, "0.00"))
        Assert.Equal(16, f.ResultPanel.QresultMain_Panel.Controls.OfType(Of Label)().Count())
        ' The clicked row is highlighted while all 16 labels stay in place.
        Assert.Equal(Color.LightBlue, labels(0).BackColor)
    End Sub
    <Fact>
    Public Sub AdhesiveAnchorNearOneEdgeGetsItsBondAndBreakoutStrengths()
        ' One 0.625 in. Sample Epoxy A anchor (Category 1, tau_cr 950 psi, kcr 17), hef 6 in.,
        ' left edge 5 in., the others 20 in.; Nu 5 kips, Vux 2 kips.
        Dim form = SetUp("Adhesive")
        Dim f = WindowsApplication1.My.MyProject.Forms
        form.AnchorNo_Box.Text = "1" : form.Row_Box.Text = "1" : form.Column_Box.Text = "1"
        form.CL_Box.Text = "5" : form.CR_Box.Text = "20" : form.CT_Box.Text = "20" : form.CB_Box.Text = "20"
        f.AnchorProperties.hef_Box.Text = "6"
        f.Loads.Nu_Box.Text = "5" : f.Loads.Mux_Box.Text = "0" : f.Loads.Vux_Box.Text = "2"
        Dim list = f.AnchorProperties.AnchorList
        list.ClearSelected()
        ' Selects only the first list item that names both the product and 0.625.
        list.SetSelected(Enumerable.Range(0, list.Items.Count).First(Function(i) list.Items(i).ToString.Contains("Sample Epoxy A") And list.Items(i).ToString.Contains("0.625")), True)
        form.AnalysisToolStripButton.PerformClick()
        ' phi Na = 0.65 x 198.4 / 241.5 x 0.89 x (1.0 x 950 x pi x 0.625 x 6); Nb = 17 sqrt(4000) 6^1.5 = 15.80.
        Assert.Equal(5.34, CDbl(Ta), 2)
        ' With hef 6 the full area is 18 x 18 = 324 and the left edge at 5 cuts it to 14 x 18 =
        ' 252; 0.7 + 0.3 x 5 / 9 = 0.867, so Tcb comes to about 6.92.
        Assert.Equal(0.65 * 252 / 324 * (0.7 + 0.3 * 5 / 9) * 15.8, CDbl(Tcb), 2)
        ' Bond at 5.34 is below the breakout of about 6.92, so 5 / 5.34 = 0.936 shows as 0.94.
        Assert.Equal("0.94", Row(0)(4))
        ' Sand-lightweight concrete: lambda_a = 0.6 x 0.85 for bond.
        f.MaterialProperties.ConType_Combo.Text = "Sand-Light-Wt"
        form.AnalysisToolStripButton.PerformClick()
        ' 0.6 x 0.85 = 0.51, which brings 5.34 down to about 2.72.
        Assert.Equal(5.34 * 0.6 * 0.85, CDbl(Ta), 2)
    End Sub

    <Fact>
    Public Sub RunWithoutLicenceIsRefused()
        Dim form = SetUp("Headed Bolt")
        form.AnalysisToolStripButton.PerformClick()
        ' The ratio from the licensed run is kept to show that the refused run changed nothing.
        Dim before = T_ratio
        ' Nu is raised to 20 so that a run that did go ahead would give a different T_ratio.
        WindowsApplication1.My.MyProject.Forms.Loads.Nu_Box.Text = "20"
        run_ok = False
        ' Closes the refusal message once it is shown, as a user would.
        Dim shown As String = Nothing
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' Only a form titled License other than Form1 is recorded and
                               ' closed.
                               For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot form AndAlso x.Text = "License").ToList()
                                   shown = m.Text
                                   m.Close()
                               Next
                           End Sub
        t.Start()
        form.AnalysisToolStripButton.PerformClick()
        ' PerformClick returns after the message box is closed.
        t.Stop()
        Assert.Equal("License", shown)
        Assert.Equal(before, T_ratio)
    End Sub

    <Fact>
    Public Sub SideFaceBlowoutOfWidelySpacedAnchorsTakesEachEndAnchor()
        Dim form = SetUp("Headed Bolt")
        Dim f = WindowsApplication1.My.MyProject.Forms
        ' Left edge 1.5 in. < hef / 2.5; rows 12 in. apart > 6 ca1, so each end anchor counts alone.
        f.AnchorProperties.hef_Box.Text = "12"
        form.CL_Box.Text = "1.5" : form.CpL_Box.Text = "0.5" : form.Sy_Box.Text = "12" : form.Lpy_Box.Text = "16"
        f.Loads.Mux_Box.Text = "0" : f.Loads.Vux_Box.Text = "0"
        form.AnalysisToolStripButton.PerformClick()
        ' With ca1 1.5, Abrg 0.654 and f'c 4000: 160 x 1.5 x 0.8087 x 63.25 / 1000 = 12.28, and
        ' times 0.7 that gives about 8.59 kips.
        Dim Nsb = 0.7 * 160 * 1.5 * Math.Sqrt(0.654) * Math.Sqrt(4000) / 1000
        ' Matches -T_max_anc / Nsb within 0.1 percent, one anchor's tension against one anchor's
        ' strength.
        Assert.InRange(util_strength(3), -T_max_anc / Nsb * 0.999, -T_max_anc / Nsb * 1.001)
    End Sub
End Class
