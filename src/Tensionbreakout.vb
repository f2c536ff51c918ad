''' <summary>
''' Computes and reports the concrete breakout strength in tension of the tensioned anchors.
''' Tbreakout reads module-level state that earlier calculations leave: NEW_hef, ANC_A_NC, ca_min_T,
''' the tension eccentricities, T_anchors, indexb and the phi settings. It also reads the cracking,
''' tension and edge options on MaterialProperties. It writes Tcb, CHARNcb and both utilization
''' slots for the checks and reports that follow. When output is on, it appends section 2 through
''' Output to the full report (doc, page, gfx) and the simplified one (simpdoc, simppage, simp_gfx).
''' </summary>
Module Tensionbreakout

    ''' <summary>
    ''' Computes the concrete breakout design strength in tension, Tcb in kips, of the anchors in
    ''' tension from the areas, edge distance and effective depth that calcualte_A_N left. It stores
    ''' the utilization in util_strength(2) and, under the seismic condition, the ductility ratio in
    ''' util_duct(2). Slot 2 matches section "2." of both reports, written only when WriteOutput is
    ''' not 0.
    ''' </summary>
    Sub Tbreakout()
        ' NEW_hef can be smaller than the entered H, and the report notes that case.
        Dim hef As Double = NEW_hef
        Dim ANco, ecN, edN, cpN, Nb, Ncb As Double
        ' These results are zeroed first, so a call that skips the seismic branch does not leave a
        ' ratio from an earlier run.
        Tcb = 0
        util_strength(2) = 0
        util_duct(2) = 0
        ' The strength is named Ncb for one tensioned anchor and Ncbg for a group. Its tail after
        ' the N becomes the report subscript.
        CHARNcb = "Ncb"
        If NinT > 1 Then CHARNcb = "Ncbg"

        ' kc and CHIcn follow Pry: 24 and 1.25 (uncracked) for cast-in anchors, the product's kcr
        ' or kuncr with 1.0 for post-installed ones.
        If indexb < 4 Then
            kc = 24
        Else
            If MaterialProperties.ConCrack_Combo.Text = "Yes" Then kc = kcr
            If MaterialProperties.ConCrack_Combo.Text = "No" Then kc = kuncr
        End If
        CHIcn = 1.0
        If indexb < 4 And MaterialProperties.ConCrack_Combo.Text = "No" Then CHIcn = 1.25

        ' Nb in lbs divided by 1000 gives kips. Example: kc 24, lamba 1, Fc 4000 and hef 6 give
        ' 24 × 63.25 × 14.70 / 1000 = 22.31 kips.
        If (indexb = 1 Or indexb = 2) And hef >= 11 And hef <= 25 Then
            ' For example, hef 12, Fc 4000 and lamba 1 give 16 × 63.25 × 62.90 / 1000 = 63.65
            ' kips. The kc form with kc 24 would give 63.10 kips.
            Nb = 16 * lamba * Math.Sqrt(Fc) * hef ^ (5 / 3) / 1000
        Else
            Nb = kc * lamba * Math.Sqrt(Fc) * hef ^ 1.5 / 1000
        End If
        ' For example, hef 6 gives 9 × 36 = 324 sq.in.
        ANco = 9 * hef ^ 2

        ' The eccentricity factor is the product of the X and Y factors of the tension resultant.
        ecN = Math.Min(1 / (1 + 2 * Math.Abs(final_T_ex) / (3 * hef)), 1) * Math.Min(1 / (1 + 2 * Math.Abs(final_T_ey) / (3 * hef)), 1)
        ' edN stays 1 when the nearest edge is at least 1.5hef away. Otherwise, ca_min_T 5 and hef
        ' 6 give 0.7 + 0.3 × 5 / 9 = 0.87.
        edN = 1
        If ca_min_T < 1.5 * hef Then edN = 0.7 + 0.3 * ca_min_T / (1.5 * hef)
        ' The splitting factor applies to post-installed anchors under the same conditions as in
        ' Pry.
        cpN = 1
        ' cpN applies only to post-installed anchors (indexb above 3) in uncracked concrete, with
        ' Tension_Combo "No" and EdgeOption1 checked. A ca_min_T at or beyond cac leaves it at 1.
        If indexb > 3 And MaterialProperties.ConCrack_Combo.Text = "No" And MaterialProperties.Tension_Combo.Text = "No" And MaterialProperties.EdgeOption1.Checked = True Then
            ' For example, ca_min_T 5, hef 6 and cac 12 give max(5, 9) / 12 = 0.75. The 1.5hef
            ' floor keeps cpN from dropping below 1.5hef / cac.
            If ca_min_T < cac Then cpN = Math.Max(ca_min_T, 1.5 * hef) / cac
        End If

        ' This nominal strength in kips carries no phi. For example, with ANc equal to ANco, every
        ' factor 1 and Nb 22.31, Ncb is 22.31.
        Ncb = ANC_A_NC / ANco * ecN * edN * CHIcn * cpN * Nb
        ' With anchor reinforcement, Tcb529 is taken as the design strength as given, and no phi
        ' factor is applied here.
        If D529 = "Yes" Then
            Tcb = Tcb529
        Else
            ' For example, PHIseis 1, PHIct 0.7 and Ncb 22.31 give Tcb 15.62 kips. With T_anchors
            ' -10, the utilization below is 10 / 15.62 = 0.64.
            Tcb = PHIseis * PHIct * Ncb
        End If
        ' T_anchors is the negative total tension of the anchors in tension.
        util_strength(2) = -T_anchors / Tcb

        ' The ductility ratio compares the load with a strength without phi. That strength is Ncb
        ' itself, or Tcb529 / 0.75 with reinforcement, so a Tcb529 of 12 kips compares the load
        ' with 16 kips.
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then
            If D529 = "Yes" Then
                util_duct(2) = -T_anchors / (Tcb529 / 0.75)
            Else
                util_duct(2) = -T_anchors / Ncb
            End If
        End If

        ' The strength and both ratios are already set when no report is written.
        If WriteOutput = 0 Then Exit Sub
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "2. CONCRETE BREAKOUT STRENGTH OF ANCHOR IN TENSION,")
        ' Mid(CHARNcb, 2) drops the leading N, which leaves the subscript cb or cbg after ϕN.
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", Mid(CHARNcb, 2))
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)

        Output.NewLine(doc, page, gfx, 1)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "2. CONCRETE BREAKOUT STRENGTH OF ANCHOR IN TENSION,")
        Output.bold_regsubreg(doc, page, gfx, "ϕN", Mid(CHARNcb, 2))
        Output.NewLine(doc, page, gfx, 2)

        ' The reinforcement case prints only the given strength. The formula and its factors are
        ' printed only in the Else branch.
        If D529 = "Yes" Then
            Output.reg(doc, page, gfx, "Anchor reinforcement for tension is provided in accordance with " & secD529 & ". Its design strength is used:")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "ϕN", Mid(CHARNcb, 2))
            Output.reg(doc, page, gfx, "= " & Format(Tcb, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
        Else
            ' The 0.75 prefix prints only when PHIseis equals 0.75. shift_x then gets 140 instead
            ' of 115 to allow for it.
            If PHIseis = 0.75 Then Output.reg(doc, page, gfx, "0.75")
            Output.regsubreg(doc, page, gfx, "ϕN", Mid(CHARNcb, 2))
            Output.shift_x(If(PHIseis = 0.75, 140, 115))
            Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
            Output.reg(doc, page, gfx, ")")
            ' The Ψec,N term appears in the formula only for groups, yet ecN still enters Ncb for
            ' a single anchor.
            If NinT > 1 Then Output.regsubreg(doc, page, gfx, "Ψ", "ec,N")
            Output.regsubreg(doc, page, gfx, "Ψ", "ed,N")
            Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
            Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
            Output.regsubreg(doc, page, gfx, "N", "b")
            Output.NewLine(doc, page, gfx, 2)

            Output.regsubreg(doc, page, gfx, "h", "ef")
            Output.reg(doc, page, gfx, "= " & Format(hef, "0.00") & " in.")
            ' hef here is NEW_hef, so the note appears whenever the depth used is less than H.
            If hef < H Then Output.reg(doc, page, gfx, " (reduced for the edges within 1.5 times the embedment depth)")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "N", "b")
            ' This is the same test as in the Nb computation, so the printed formula and exponent
            ' match the ones used.
            If (indexb = 1 Or indexb = 2) And hef >= 11 And hef <= 25 Then
                Output.regsubreg(doc, page, gfx, "= 16λ", "a")
                Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
                Output.regsubreg(doc, page, gfx, "h", "ef")
                Output.regsupreg(doc, page, gfx, "", "5/3")
                Output.reg(doc, page, gfx, "= 16×" & lamba & "×")
            Else
                Output.regsubreg(doc, page, gfx, "= k", "c")
                Output.regsubreg(doc, page, gfx, "λ", "a")
                Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
                Output.regsubreg(doc, page, gfx, "h", "ef")
                Output.regsupreg(doc, page, gfx, "", "1.5")
                Output.reg(doc, page, gfx, "= " & kc & "×" & lamba & "×")
            End If
            Output.reg_sqrt(doc, page, gfx, Fc)
            Output.reg(doc, page, gfx, "×" & Format(hef, "0.00"))
            If (indexb = 1 Or indexb = 2) And hef >= 11 And hef <= 25 Then Output.regsupreg(doc, page, gfx, "", "5/3") Else Output.regsupreg(doc, page, gfx, "", "1.5")
            ' The substituted numbers give lbs, while the kips value shown is Nb, already divided
            ' by 1000.
            Output.reg(doc, page, gfx, " lbs = " & Format(Nb, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "A", "Nc")
            Output.reg(doc, page, gfx, "= " & Format(ANC_A_NC, "############0.00") & " sq.in.,")
            Output.regsubreg(doc, page, gfx, "A", "Nco")
            Output.regsubreg(doc, page, gfx, "= 9h", "ef")
            Output.regsupreg(doc, page, gfx, "", "2")
            Output.reg(doc, page, gfx, "= " & Format(ANco, "############0.00") & " sq.in.")
            Output.NewLine(doc, page, gfx, 1)
            If NinT > 1 Then
                Output.regsubreg(doc, page, gfx, "Ψ", "ec,N")
                Output.reg(doc, page, gfx, "= " & Format(ecN, "0.00") & " (e'x = " & Format(final_T_ex, "0.00") & " in., e'y = " & Format(final_T_ey, "0.00") & " in.),")
            End If
            Output.regsubreg(doc, page, gfx, "Ψ", "ed,N")
            Output.reg(doc, page, gfx, "= " & Format(edN, "0.00") & " (")
            Output.regsubreg(doc, page, gfx, "c", "a,min")
            Output.reg(doc, page, gfx, "= " & Format(ca_min_T, "0.00") & " in.),")
            Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
            Output.reg(doc, page, gfx, "= " & Format(CHIcn, "0.00") & ",")
            Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
            Output.reg(doc, page, gfx, "= " & Format(cpN, "0.00"))
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "ϕN", Mid(CHARNcb, 2))
            Output.shift_x(115)
            Output.reg(doc, page, gfx, "= ")
            If PHIseis = 0.75 Then Output.reg(doc, page, gfx, "0.75×")
            Output.reg(doc, page, gfx, PHIct & "×(" & Format(ANC_A_NC, "0.00") & "/" & Format(ANco, "0.00") & ")×")
            If NinT > 1 Then Output.reg(doc, page, gfx, Format(ecN, "0.00") & "×")
            Output.reg(doc, page, gfx, Format(edN, "0.00") & "×" & Format(CHIcn, "0.00") & "×" & Format(cpN, "0.00") & "×" & Format(Nb, "0.00") & " = " & Format(Tcb, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
        End If

        Output.regsubreg(doc, page, gfx, "ϕN", Mid(CHARNcb, 2))
        Output.reg(doc, page, gfx, " = " & Format(Tcb, "############0.00") & " kips")
        Output.NewLine(doc, page, gfx, 1)
        ' Negating T_anchors prints the total tension as a positive number.
        Output.reg(doc, page, gfx, "The anchors in tension carry a total tension of " & Format(-T_anchors, "##########0.00") & " kips")
        Output.NewLine(doc, page, gfx, 1)
        Output.reg(doc, page, gfx, "1. Strength utilization = " & Format(util_strength(2), "##########0.000"))
        Output.NewLine(doc, page, gfx, 2)
        ' The simplified report gets only the final strength and the utilization.
        Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", Mid(CHARNcb, 2))
        Output.simp_reg(simpdoc, simppage, simp_gfx, " = " & Format(Tcb, "############0.00") & " kips")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the total tension in the anchors, Strength utilization = " & Format(util_strength(2), "##########0.000"))
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        ' This is the same condition as for util_duct(2), so the line appears only when that ratio
        ' was computed.
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then
            Output.reg(doc, page, gfx, "2. Strength utiliztion ratio [for preventing brittle failure of anchors, see " & secD3342 & " and " & secD3343a & "]:")
            Output.NewLine(doc, page, gfx, 1)
            Output.shift_x(100)
            Output.reg(doc, page, gfx, " = Applied load / Nominal concrete strength = " & Format(util_duct(2), "#####0.00"))
            Output.NewLine(doc, page, gfx, 2)
        End If
    End Sub

End Module
