Public Class FailureModeTests
    ' One anchor at the plate centre (0, 0) of a 10 x 10 plate, 10 kips tension and 5 kips shear
    ' in +X, cracked concrete, 4000 psi, hef 6, da 0.75, ACI 318-14, SDC B. caRight is the edge
    ' distance to the right; the other edges are 105 in. away and the member 40 in. thick.
    Private Shared Sub SetUp(anchorType As String, caRight As Double)
        Dim f = WindowsApplication1.My.MyProject.Forms
        f.AnchorProperties.AnchorType_Combo.Text = anchorType
        f.MaterialProperties.ConCrack_Combo.Text = "Yes"
        f.MaterialProperties.Tension_Combo.Text = "No" : f.MaterialProperties.Grout_Combo.Text = "No"
        f.MaterialProperties.EdgeOption1.Checked = True
        indexb = If(anchorType = "Adhesive", 4, 1)
        WriteOutput = 0
        code = "ACI 318-14" : SDCat = "B"
        PHIseis = 1.0 : PHIct = 0.7 : PHIcv = 0.75
        Fc = 4000 : lamba = 1.0 : lambabond = 1.0 : H = 6 : D = 0.75 : Hc = 40
        N = 1 : NROW = 1 : NCOL = 1 : SX = 0 : SY = 0 : arrtype = "Grid"
        welded = "No" : D623 = "No" : D529 = "No" : D629x = "No" : D629y = "No"
        bondcat = 3 : tuncrp = 1100 : tcr = 600
        PLX = 10 : PLY = 10 : PLCLEFT = 100 : PLCTOP = 100 : PLCBOTTOM = 100 : PLCRIGHT = caRight - 5
        CXLEFT = 105 : CYTOP = 105 : CYBOTTOM = 105 : CXRIGHT = caRight
        PRECCX = 0 : PRECCY = 0
        ReDim anchAllAnchors(1)
        anchAllAnchors(1).intension = True
        anchAllAnchors(1).T = -10000
        T_anchors = -10 : T_max_anc = -10 : NinT = 1 : final_T_ex = 0 : final_T_ey = 0
        Vuxtot = 5.0 : Vuytot = 0.0 : Tutot = 0.0
        iftension = True : ifshearx = True : ifsheary = False
        calcualte_A_N()
    End Sub

    <Fact>
    Public Sub BreakoutInTensionOfSingleAnchorFarFromEdgesFollowsAci()
        SetUp("Headed Stud", 25)
        Tensionbreakout.Tbreakout()
        ' phi kc lambda sqrt(f'c) hef^1.5 with ANc = ANco and every factor 1.
        Dim expected = 0.7 * 24 * Math.Sqrt(4000) * 6 ^ 1.5 / 1000
        Assert.InRange(CDbl(Tcb), expected * 0.99, expected * 1.01)
        Assert.InRange(util_strength(2), 10 / expected * 0.99, 10 / expected * 1.01)
        Assert.Equal("Ncb", CHARNcb)
    End Sub

    <Fact>
    Public Sub BondOfSingleAdhesiveAnchorFarFromEdgesFollowsAci()
        SetUp("Adhesive", 25)
        Bond.Tbond()
        ' Nba = lambda tau_cr pi da hef; ANa = ANao = (2 x 10 da)^2.
        Dim Nba = 600 * Math.PI * 0.75 * 6 / 1000
        Assert.InRange(CDbl(Ta), 0.7 * Nba * 0.99, 0.7 * Nba * 1.01)
        Assert.InRange(CDbl(Tbasus), 0.55 * 0.7 * 0.4 * Nba * 0.999, 0.55 * 0.7 * 0.4 * Nba * 1.001)
        Assert.InRange(util_strength(4), 10 / (0.7 * Nba) * 0.99, 10 / (0.7 * Nba) * 1.01)
    End Sub

    <Fact>
    Public Sub BreakoutInShearOfSingleAnchorFarFromSideEdgesFollowsAci()
        SetUp("Headed Stud", 25)
        ShearBreakout()
        ' 0.75 x min(7 (le/da)^0.2 sqrt(da), 9) lambda sqrt(f'c) ca1^1.5, le = hef = 6, ca1 = 25.
        Dim expected = 0.75 * Math.Min(7 * (6 / 0.75) ^ 0.2 * Math.Sqrt(0.75), 9) * Math.Sqrt(4000) * 25 ^ 1.5 / 1000
        Assert.InRange(CDbl(VcbgX), expected * 0.999, expected * 1.001)
        Assert.InRange(util_xstrength(1), 5 / expected * 0.999, 5 / expected * 1.001)
        Assert.Equal("positive", x_sh_dir)
        Assert.Equal(1, Vx_act_anchs)
    End Sub

    <Fact>
    Public Sub CloserEdgeLowersBreakoutInTensionAndShear()
        SetUp("Headed Stud", 25)
        Tensionbreakout.Tbreakout()
        ShearBreakout()
        Dim farTcb = CDbl(Tcb), farVcb = CDbl(VcbgX)
        SetUp("Headed Stud", 5)
        Tensionbreakout.Tbreakout()
        ShearBreakout()
        Assert.True(CDbl(Tcb) < farTcb)
        Assert.True(CDbl(VcbgX) < farVcb)
    End Sub

    <Fact>
    Public Sub AnchorReinforcementStandsInForBreakout()
        SetUp("Headed Stud", 5)
        D529 = "Yes" : Tcb529 = 12.0
        D629x = "Yes" : Vcb629x = 8.0
        Tensionbreakout.Tbreakout()
        ShearBreakout()
        D529 = "No" : D629x = "No"
        Assert.Equal(12.0, CDbl(Tcb))
        Assert.Equal(10 / 12.0, util_strength(2), 6)
        Assert.Equal(8.0, CDbl(VcbgX))
        Assert.Equal(5 / 8.0, util_xstrength(1), 6)
    End Sub

    <Fact>
    Public Sub PryoutInYSeesTheNearEdgeWhenShearIsAlsoInX()
        SetUp("Headed Stud", 5)
        PHIcvp = 0.7 : Vuytot = 5.0 : ifsheary = True
        anchAllAnchors(1).V_x = 5 : anchAllAnchors(1).V_y = 5
        Pryout()
        ' One anchor with the same shear both ways: the same edge 5 in. away governs X and Y.
        Assert.Equal(CDbl(Vcpx), CDbl(Vcpy), 4)
    End Sub

    ' Side-face blowout of headed studs, SX = SY = 6, Abrg 1, on a 3 x 3 perimeter: anchors 1-3
    ' the bottom row, 4 and 5 the middle row's left and right, 6-8 the top row. T is each
    ' anchor's tension in kips, 0 for none. The edge nearEdge (0 top, 1 bottom, 2 left, 3 right)
    ' is 1 in. away, the others 100 in.
    Private Shared Function SideFaceOfPerimeter(nearEdge As Integer, ParamArray T() As Double) As Double
        SetUp("Headed Stud", 100)
        arrtype = "Perimeter" : NROW = 3 : NCOL = 3 : N = 8 : SX = 6 : SY = 6 : Abrg = 1
        ReDim anchAllAnchors(N)
        For i = 1 To N
            anchAllAnchors(i).T = -1000 * T(i - 1) : anchAllAnchors(i).intension = T(i - 1) > 0
        Next
        NinT = T.Count(Function(x) x > 0)
        For e = 0 To 3 : NEW_CA_ARR(e) = If(e = nearEdge, 1, 100) : Next
        CYTOP = NEW_CA_ARR(0) : CYBOTTOM = NEW_CA_ARR(1) : CXLEFT = NEW_CA_ARR(2) : CXRIGHT = NEW_CA_ARR(3) : ca_min_T = 1
        sidefaceBNew()
        Return util_strength(3)
    End Function

    <Fact>
    Public Sub SideFaceBlowoutOfPerimeterTakesTheTensionedLineNearestTheEdge()
        ' The middle row (anchors 4 and 5, 5 kips each) or the middle column (2 and 7) is the
        ' tensioned line nearest the edge: ca1 = 7, s = 12, group factor 1 + 12 / 42, and
        ' phi 160 ca1 sqrt(Abrg) lambda sqrt(f'c) in kips.
        Dim expected = 10 / (0.7 * 160 * 7 * Math.Sqrt(4000) / 1000 * (1 + 12 / 42))
        Assert.Equal(expected, SideFaceOfPerimeter(1, 0, 0, 0, 5, 5, 2, 2, 2), 4)
        Assert.Equal(expected, SideFaceOfPerimeter(0, 2, 2, 2, 5, 5, 0, 0, 0), 4)
        Assert.Equal(expected, SideFaceOfPerimeter(2, 0, 5, 2, 0, 2, 0, 5, 2), 4)
    End Sub

    <Fact>
    Public Sub ShearBreakoutTakesTheGoverningLineAndTheFrontAnchorsEdges()
        ' Anchor at the top of a 4 in. wide wall, 50 in. from the edge the shear points to: the
        ' two equal side-edge (parallel) checks govern, 2 x 0.75 x 9 sqrt(f'c) 2^1.5 with AVc = AVco.
        SetUp("Headed Stud", 50)
        PLY = 4 : PLCTOP = 0 : PLCBOTTOM = 0 : Hc = 80
        ShearBreakout()
        Assert.Equal(1.5 * 9 * Math.Sqrt(4000) * 2 ^ 1.5 / 1000, CDbl(VcbgX), 3)
        ' Two anchors 4 in. apart along negative shear, the front one 5 in. from its edge: line 1
        ' governs, and its side lines, shrunk to the front anchor, keep that anchor's 5 in.
        SetUp("Headed Stud", 105)
        N = 2 : ReDim anchAllAnchors(2)
        NCOL = 2 : SX = 4 : PLCLEFT = 2 : Vuxtot = -5
        anchAllAnchors(1).x = -2 : anchAllAnchors(2).x = 2
        ShearBreakout()
        Assert.Equal(5.0!, CA11)
        Assert.Equal(CA11, P1CA22)
        NCOL = 1 : NROW = 2 : SX = 0 : SY = 4 : PLCLEFT = 100 : PLCBOTTOM = 2
        anchAllAnchors(1).x = 0 : anchAllAnchors(2).x = 0 : anchAllAnchors(1).y = -2 : anchAllAnchors(2).y = 2
        Vuxtot = 0 : Vuytot = -5 : ifshearx = False : ifsheary = True
        ShearBreakout()
        Assert.Equal(5.0!, CA11)
        Assert.Equal(CA11, P1CA22)
    End Sub

    <Fact>
    Public Sub SteelShearOfEpconWithF1554RodAboveThreeEighthsTakesSixTenths()
        SetUp("Adhesive", 25)
        WindowsApplication1.My.MyProject.Forms.AnchorProperties.SteelType_Combo.Text = "ASTM F1554 Gr.36-CS"
        family = "EPCON C6+" : company = "" : Ase = 0.334 : Futa = 58000 : PHIsv = 0.65 : Max_anc_Vx = 5
        SteelShear()
        Assert.Equal(0.65 * 0.6 * 0.334 * 58, CDbl(Vsax), 3)
    End Sub

    <Fact>
    Public Sub PulloutOfAdhesiveAnchorGivesNoRatio()
        SetUp("Adhesive", 25)
        Tensionpullout.Tpullout()
        Assert.Equal(0.0, util_strength(4))
    End Sub

    <Fact>
    Public Sub DuctilityFlagsFollowTheOptionsTheReportPrints()
        ' Tension strength 10 kips, factored tension 8 kips; option 2 holds for an attachment
        ' tension of 5 kips and no option for 20 kips, which must fail the overall flag.
        iftension = True : ifshearx = False : ifsheary = False : WriteOutput = 0
        indexsteel = 0 : tension = 10.0 : T_anchors = -8 : T_anchors_seis = 0.5 : Tseis_All = -4 : omega = 1
        For Each att In {5.0, 20.0}
            Nuatt = att
            Check_Ductility()
            Assert.Equal(If(att = 5, 1.0!, 0.0!), ductcheckten)
            Assert.Equal(ductcheckten, CSng(passALL))
            otension = 0
            Check_Ductility_11()
            Assert.Equal(If(att = 5, 1.0!, 0.0!), ductcheckten)
            Assert.Equal(ductcheckten, CSng(passALL))
        Next
        ' No attachment forces: 0.4 x 10 kips covers 3 kips of tension and 0.4 x 6 kips 2 kips of
        ' shear (option 3); then ductile steel whose strength governs (option 1).
        Nuatt = 0 : Vuxatt = 0 : T_anchors = -3 : ifshearx = True : shearx = 6.0 : x_sh_dir = "positive" : Vxpos_tot = 2
        Check_Ductility()
        Assert.Equal({1.0!, 1.0!}, {ductcheckten, ductcheckshearx})
        indexsteel = 1 : Tsa = 10.0 : Vsax = 6.0 : T_anchors = -8 : Vxpos_tot = 5
        Check_Ductility()
        Assert.Equal({1.0!, 1.0!}, {ductcheckten, ductcheckshearx})
        T_anchors_seis = 0
    End Sub

    <Fact>
    Public Sub PlateCompressedBeyondItsBearingStrengthStopsAtCrushing()
        ' 402 kips on a 10 x 10 plate of 4000 psi concrete, which bears 400 kips at most: the strain
        ' passes the flat part of the curve until the concrete crushes and the solution stops.
        SetUp("Headed Stud", 25)
        Dim conc As New PlateCalculations.strConcrete With {.fp_c = 4000, .e_c0 = 0.002, .e_cu = 0.003}
        Dim e1, e2, e3, e4, a, b, c As Double
        Dim solve As New Threading.Thread(Sub() PlateCalculations.Find_e1_e2_e3(10, 10, 402, 0, 0, conc, anchAllAnchors, Nothing, e1, e2, e3, e4, a, b, c)) With {.IsBackground = True}
        solve.Start()
        ' Closes the crushing message as a user would; a solution still running after 30 s fails.
        Dim sw = Stopwatch.StartNew()
        While Not solve.Join(200) And sw.Elapsed.TotalSeconds < 30
            For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                m.BeginInvoke(New Action(AddressOf m.Close))
            Next
        End While
        Assert.True(CompAbort)
        CompAbort = False
    End Sub
End Class
