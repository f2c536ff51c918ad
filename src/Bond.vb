''' <summary>
''' Computes the bond strength in tension of a group of adhesive anchors and writes it to the
''' detailed report (doc, page, gfx) and the summary report (simpdoc, simppage, simp_gfx) through
''' Output. Tbond takes all its inputs from shared globals. D, H, tuncr and tcr are set by
''' AnchorProperties.LoadProduct. ANC_A_NA, ca_min_T, final_T_ex, final_T_ey and T_anchors come from
''' the geometry and load steps, and the choices are read from MaterialProperties. These globals
''' must be current before the call, because Tbond validates none of them. Its results go back into
''' the globals Ta, Tbasus, util_strength(4) and util_duct(4).
''' </summary>
Module Bond

    ''' <summary>
    ''' Computes the bond design strength in tension of adhesive anchors, Ta in kips, from the bond
    ''' area that calcualte_A_N left, and the sustained-tension strength Tbasus. It stores the
    ''' utilization in util_strength(4) and, under the seismic condition, the ductility ratio in
    ''' util_duct(4). For adhesive anchors slot 4 and section "4." of both reports hold this check
    ''' in place of pullout; the reports are written only when WriteOutput is not 0.
    ''' </summary>
    Sub Tbond()
        Dim cNa, ANao, Nba, ecNa, edNa, cpNa, Na As Double
        Ta = 0
        Tbasus = 0
        util_strength(4) = 0
        ' The results are reset first, so a non-seismic run leaves util_duct(4) at 0 rather than a
        ' value from the previous run.
        util_duct(4) = 0
        CHARNa = "Na"
        ' Mid(CHARNa, 2) supplies the subscript, a for one anchor and ag for a group, in both
        ' reports.
        If NinT > 1 Then CHARNa = "Nag"

        ' The same half-width calcualte_A_N used for ANC_A_NA. Example: D 0.5 and tuncr 1100 give
        ' 5, so ANao = 100.
        cNa = 10 * D * Math.Sqrt(tuncr / 1100)
        ANao = (2 * cNa) ^ 2
        ' Only the text "No" selects tuncr, as in Pry. Example: lambabond 1, tao 1000, D 0.5 and H
        ' 6 give 9.42 kips.
        tao = tcr
        If MaterialProperties.ConCrack_Combo.Text = "No" Then tao = tuncr
        Nba = lambabond * tao * Math.PI * D * H / 1000

        ' Each eccentricity factor is capped at 1. Example: final_T_ex 2 with cNa 5 gives 1/1.4 =
        ' 0.714, and final_T_ey 0 gives 1, so ecNa is 0.71.
        ecNa = Math.Min(1 / (1 + Math.Abs(final_T_ex) / cNa), 1) * Math.Min(1 / (1 + Math.Abs(final_T_ey) / cNa), 1)
        edNa = 1
        ' Example: ca_min_T 3 with cNa 5 gives 0.7 + 0.3 × 0.6 = 0.88; at cNa or beyond, the
        ' factor stays 1.
        If ca_min_T < cNa Then edNa = 0.7 + 0.3 * ca_min_T / cNa
        cpNa = 1
        If MaterialProperties.ConCrack_Combo.Text = "No" And MaterialProperties.Tension_Combo.Text = "No" And MaterialProperties.EdgeOption1.Checked = True Then
            ' cpNa is reduced only in uncracked concrete with the Tension choice No and
            ' EdgeOption1 checked. Example: ca_min_T 4, cNa 5 and cac 10 give max(4, 5) / 10 =
            ' 0.5.
            If ca_min_T < cac Then cpNa = Math.Max(ca_min_T, cNa) / cac
        End If

        ' Example: ANC_A_NA 100 and ANao 100 with all factors 1 and Nba 9.42 give Na 9.42. With
        ' PHIseis 1 and PHIct 0.65, Ta is 6.12 kips.
        Na = ANC_A_NA / ANao * ecNa * edNa * cpNa * Nba
        Ta = PHIseis * PHIct * Na
        ' The sustained-tension strength of a single anchor, 0.55ϕ(0.4 Nba), which the summary
        ' compares with Nusust.
        Tbasus = 0.55 * PHIct * 0.4 * Nba
        ' T_anchors is negative for tension, so the sign flip gives a positive ratio. For example,
        ' T_anchors −3 against a Ta of 6.12 gives 0.49.
        util_strength(4) = -T_anchors / Ta

        ' The ductility ratio divides by the nominal Na without ϕ, and only for the three listed
        ' code editions when T_anchors_seis exceeds 0.2.
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then
            util_duct(4) = -T_anchors / Na
        End If

        ' All results are stored before this exit, so the calculation does not depend on whether
        ' the reports are written.
        If WriteOutput = 0 Then Exit Sub
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "4. BOND STRENGTH OF ADHESIVE ANCHOR IN TENSION,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", Mid(CHARNa, 2))
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)

        Output.NewLine(doc, page, gfx, 1)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "4. BOND STRENGTH OF ADHESIVE ANCHOR IN TENSION,")
        Output.bold_regsubreg(doc, page, gfx, "ϕN", Mid(CHARNa, 2))
        Output.NewLine(doc, page, gfx, 2)

        If PHIseis = 0.75 Then Output.reg(doc, page, gfx, "0.75")
        Output.regsubreg(doc, page, gfx, "ϕN", Mid(CHARNa, 2))
        Output.shift_x(If(PHIseis = 0.75, 140, 115))
        Output.regsubreg(doc, page, gfx, "= ϕ(A", "Na")
        Output.regsubreg(doc, page, gfx, "/ A", "Nao")
        Output.reg(doc, page, gfx, ")")
        ' The eccentricity factor is printed only for groups, though it still multiplies Na for a
        ' single anchor.
        If NinT > 1 Then Output.regsubreg(doc, page, gfx, "Ψ", "ec,Na")
        Output.regsubreg(doc, page, gfx, "Ψ", "ed,Na")
        Output.regsubreg(doc, page, gfx, "Ψ", "cp,Na")
        Output.regsubreg(doc, page, gfx, "N", "ba")
        Output.NewLine(doc, page, gfx, 2)

        Output.regsubreg(doc, page, gfx, "N", "ba")
        Output.regsubreg(doc, page, gfx, "= λ", "a")
        Output.regsubreg(doc, page, gfx, "τ π d", "a")
        Output.regsubreg(doc, page, gfx, "h", "ef")
        ' tao is printed in psi, while Nba shows the result after dividing by 1000, in kips.
        Output.reg(doc, page, gfx, "= " & lambabond & "×" & tao & "×π×" & D & "×" & H & " lbs = " & Format(Nba, "############0.00") & " kips")
        Output.NewLine(doc, page, gfx, 1)
        Output.regsubreg(doc, page, gfx, "c", "Na")
        Output.regsubreg(doc, page, gfx, "= 10d", "a")
        Output.reg(doc, page, gfx, "(")
        Output.regsubreg(doc, page, gfx, "τ", "uncr")
        Output.reg(doc, page, gfx, "/1100)^0.5 = " & Format(cNa, "0.00") & " in.,")
        Output.regsubreg(doc, page, gfx, "A", "Na")
        Output.reg(doc, page, gfx, "= " & Format(ANC_A_NA, "############0.00") & " sq.in.,")
        Output.regsubreg(doc, page, gfx, "A", "Nao")
        Output.regsubreg(doc, page, gfx, "= (2c", "Na")
        Output.regsupreg(doc, page, gfx, ")", "2")
        Output.reg(doc, page, gfx, "= " & Format(ANao, "############0.00") & " sq.in.")
        Output.NewLine(doc, page, gfx, 1)
        If NinT > 1 Then
            Output.regsubreg(doc, page, gfx, "Ψ", "ec,Na")
            Output.reg(doc, page, gfx, "= " & Format(ecNa, "0.00") & ",")
        End If
        Output.regsubreg(doc, page, gfx, "Ψ", "ed,Na")
        Output.reg(doc, page, gfx, "= " & Format(edNa, "0.00") & " (")
        Output.regsubreg(doc, page, gfx, "c", "a,min")
        Output.reg(doc, page, gfx, "= " & Format(ca_min_T, "0.00") & " in.),")
        Output.regsubreg(doc, page, gfx, "Ψ", "cp,Na")
        Output.reg(doc, page, gfx, "= " & Format(cpNa, "0.00"))
        Output.NewLine(doc, page, gfx, 1)
        Output.regsubreg(doc, page, gfx, "ϕN", Mid(CHARNa, 2))
        Output.shift_x(115)
        Output.reg(doc, page, gfx, "= ")
        If PHIseis = 0.75 Then Output.reg(doc, page, gfx, "0.75×")
        Output.reg(doc, page, gfx, PHIct & "×(" & Format(ANC_A_NA, "0.00") & "/" & Format(ANao, "0.00") & ")×")
        If NinT > 1 Then Output.reg(doc, page, gfx, Format(ecNa, "0.00") & "×")
        Output.reg(doc, page, gfx, Format(edNa, "0.00") & "×" & Format(cpNa, "0.00") & "×" & Format(Nba, "0.00") & " = " & Format(Ta, "############0.00") & " kips")
        Output.NewLine(doc, page, gfx, 2)

        Output.reg(doc, page, gfx, "The anchors in tension carry a total tension of " & Format(-T_anchors, "##########0.00") & " kips")
        Output.NewLine(doc, page, gfx, 1)
        Output.reg(doc, page, gfx, "1. Strength utilization = " & Format(util_strength(4), "##########0.000"))
        Output.NewLine(doc, page, gfx, 2)
        Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", Mid(CHARNa, 2))
        Output.simp_reg(simpdoc, simppage, simp_gfx, " = " & Format(Ta, "############0.00") & " kips")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the total tension in the anchors, Strength utilization = " & Format(util_strength(4), "##########0.000"))
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then
            Output.reg(doc, page, gfx, "2. Strength utiliztion ratio [for preventing brittle failure of anchors, see " & secD3342 & " and " & secD3343a & "]:")
            Output.NewLine(doc, page, gfx, 1)
            Output.shift_x(100)
            Output.reg(doc, page, gfx, " = Applied load / Nominal bond strength = " & Format(util_duct(4), "#####0.00"))
            Output.NewLine(doc, page, gfx, 2)
        End If
    End Sub

End Module
