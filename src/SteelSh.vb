''' <summary>
''' Computes the design steel shear strength of a single anchor and the resulting steel-shear
''' utilization in X and Y, then, when output is enabled, writes the derivation to a detailed and a
''' simplified report. All inputs and results pass through module-level shared state: code edition,
''' seismic factors, anchor type and family, combo-box selections on the property forms, and the
''' per-direction maximum anchor shears, all of which must be set before the call. The strength Vs
''' is chosen by the indexb branch and optionally scaled by 0.8 for a grout pad. It is then stored
''' in Vsax and Vsay and divided into the governing anchor shear to fill slot 2 of util_xstrength
''' and util_ystrength. The report section repeats the same branch conditions, so the printed
''' formula follows the path that produced the value.
''' </summary>
Module SteelSh
    Public Sub SteelShear()
        'seismic steel shear (simple procedure)
        Vsax = 0
        Vsay = 0
        util_xstrength(2) = 0
        util_ystrength(2) = 0
        Dim Vs As Single
        ' For indexb = 1 the full product ϕ·Ase·futa is used, converted from lbs to kips by /1000;
        ' e.g. ϕ = 0.65, Ase = 0.0775, futa = 58000 gives 0.65×4495/1000 ≈ 2.92 kips.
        If indexb = 1 Then
            ' The extra PHIseis multiplier applies only when the edition is ACI 318-05 and PHIseis
            ' is exactly 0.75; any other edition or PHIseis value takes the Else branch, where
            ' PHIseis has no effect on Vs.
            If code = "ACI 318-05" And PHIseis = 0.75 Then 'we use 0.75 phi earthquake or SDS<0.5 for older code
                Vs = PHIseis * PHIsv * Ase * Futa / 1000
            Else 'seismic, but not old code with 0.75*0.75 factor
                Vs = PHIsv * Ase * Futa / 1000
            End If
        End If
        ' indexb 2 and 3 add the 0.6 factor; with the same inputs as above, 0.6×0.65×4495/1000 ≈
        ' 1.75 kips, and the extra 0.75 under the ACI 318-05 case gives ≈ 1.31 kips.
        If indexb = 2 Or indexb = 3 Then 'structural design for case 1
            If code = "ACI 318-05" And PHIseis = 0.75 Then 'we use 0.75 phi earthquake or SDS<0.5 for older code
                Vs = PHIseis * 0.6 * PHIsv * Ase * Futa / 1000 'REVISED after Kappa guide 0.6 (not 0.5) per ACI318-5 (CC.10.3.3 and RD.10.3.3)
            Else 'seismic, but not old code with 0.75*0.75 factor
                Vs = 0.6 * PHIsv * Ase * Futa / 1000 'we need to reduce V by 0.5 for all three cases 'REVISED after Kappa guide 0.6 (not 0.5) per ACI318-5 (CC.10.3.3 and RD.10.3.3)
            End If
        End If
        'EXTRA VALUES for ACI 318-11 CC.17.6.1.2 (b)
        Dim Vsae As Single
        Dim Vsa As Single
        ' For indexb above 3, the nominal strength Vsae (kips) is picked by anchor type from the
        ' form's combo text, and ϕ is applied only at the end of this block.
        If indexb > 3 Then
            ' Expansion and screw anchors take a tabulated nominal value: the seismic one when
            ' SDCat is exactly "C or higher" and the other one otherwise. The two If tests are
            ' complementary, so exactly one of them assigns.
            If AnchorProperties.AnchorType_Combo.Text = "Expansion" Or AnchorProperties.AnchorType_Combo.Text = "Screw" Then
                If SDCat = "C or higher" Then
                    Vsae = Vsapeq / 1000
                End If
                If SDCat <> "C or higher" Then
                    Vsae = Vsap / 1000
                End If
            End If
            If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
                ' Adhesive anchors start at 0.6·Ase·futa; the checks below lower this to 0.5 only
                ' for the listed families at D = 0.375 and for certain steel types of one family,
                ' and each later test can overwrite the earlier value.
                Vsae = 0.6 * Ase * Futa / 1000
                If (family = "HIT-RE 500SD" Or family = "HIT-HY 200" Or family = "HIT-HY 100" Or family = "Set-XP" Or family = "ET-HP" Or family = "AT-XP") And D = 0.375 Then
                    Vsae = 0.5 * Ase * Futa / 1000
                End If
                If family = "EPCON C6+" Then
                    If (AnchorProperties.SteelType_Combo.Text = "ASTM F1554 Gr.36-CS" Or AnchorProperties.SteelType_Combo.Text = "ASTM A193 Gr.B7-CS") And D = 0.375 Then
                        Vsae = 0.5 * Ase * Futa / 1000
                    End If
                    If AnchorProperties.SteelType_Combo.Text = "ASTM F593 CW-SS" Then
                        Vsae = 0.5 * Ase * Futa / 1000
                    End If
                    ' For this steel type the 0.5 factor applies to every diameter except 0.5 and
                    ' 0.625, which keep the 0.6 value set above.
                    If AnchorProperties.SteelType_Combo.Text = "ASTM F593 SH-SS" And D <> 0.5 And D <> 0.625 Then
                        Vsae = 0.5 * Ase * Futa / 1000
                    End If
                End If
                ' The seismic factor aVseis multiplies only the adhesive value, and only after the
                ' 0.5/0.6 choice has been made.
                If SDCat = "C or higher" Then
                    Vsae = Vsae * aVseis
                End If
                ' A user-defined anchor replaces everything computed above, including the seismic
                ' factor, because this assignment runs last.
                If company = "User" Then
                    Vsae = UVsa / 1000
                End If
            End If
            If AnchorProperties.AnchorType_Combo.Text = "Undercut" Then
                Vsae = Vsa_nomp / 1000
            End If
            ' Vsa keeps the nominal strength before ϕ for the report lines further down, since Vs
            ' is reduced next.
            Vsa = Vsae
            ' This uses the same edition and PHIseis test as the earlier branches; e.g. Vsae =
            ' 2.70 kips with ϕ = 0.65 gives Vs ≈ 1.76 kips, or ≈ 1.32 kips with the extra 0.75.
            If code = "ACI 318-05" And PHIseis = 0.75 Then 'we use 0.75 phi earthquake or SDS<0.5 for older code
                Vs = PHIseis * PHIsv * Vsae
            Else 'seismic, but not old code with 0.75*0.75 factor
                Vs = PHIsv * Vsae
            End If
        End If
        ' The grout factor is applied before Vsax and Vsay are set, so both utilizations use the
        ' reduced strength; e.g. 1.75 kips becomes 1.40 kips.
        If MaterialProperties.Grout_Combo.Text = "Yes" Then 'REVISED 20071108
            Vs = Vs * 0.8
        End If
        'populate utilization to appropriate variables
        Dim maxbreakout As Single
        Dim maxbreakoutanch As Integer
        ' X is skipped only when shear is flagged in Y alone; if both flags are true, or both are
        ' false, X is still evaluated.
        If ifshearx = False And ifsheary = True Then
        Else
            Vsax = Vs 'defined here, as shear force in X direction when earthquake is not analyzed.
            ' With D629x = "No" under ACI 318-11, -14 or -19, the ratio uses Max_anc_Vx and its
            ' anchor id. Otherwise it uses the positive or negative directional maximum chosen by
            ' x_sh_dir.
            If D629x = "No" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") Then
                If x_sh_dir = "positive" Then
                    maxbreakoutanch = Vx_max_anch_id
                Else
                    maxbreakoutanch = Vx_max_anch_id
                End If
                ' Math.Abs keeps the ratio positive when the governing shear is negative; e.g.
                ' −1.20 kips over 1.75 kips gives 0.686.
                util_xstrength(2) = Math.Abs(Max_anc_Vx / Vsax)
            Else
                If x_sh_dir = "positive" Then
                    util_xstrength(2) = Math.Abs(Vxpos_max / Vsax)
                    maxbreakoutanch = Vxpos_max_id
                Else
                    util_xstrength(2) = Math.Abs(Vxneg_max / Vsax)
                    maxbreakoutanch = Vxneg_max_id
                End If
            End If
        End If
        ' Unlike Vsax, Vsay is assigned before the skip test, so it holds Vs even when only X
        ' shear is present.
        Vsay = Vs 'define here, as shear force in Y direction when earthquake is not analyzed.
        ' This mirrors the X logic: Y is skipped only when shear is flagged in X alone.
        If ifshearx = True And ifsheary = False Then
        Else
            If D629y = "No" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") Then
                If y_sh_dir = "positive" Then
                    maxbreakoutanch = Vy_max_anch_id
                Else
                    maxbreakoutanch = Vy_max_anch_id
                End If
                util_ystrength(2) = Math.Abs(Max_anc_Vy / Vsay)
            Else
                If y_sh_dir = "positive" Then
                    util_ystrength(2) = Math.Abs(Vypos_max / Vsay)
                    maxbreakoutanch = Vypos_max_id
                Else
                    util_ystrength(2) = Math.Abs(Vyneg_max / Vsay)
                    maxbreakoutanch = Vyneg_max_id
                End If
            End If
        End If
        ' With WriteOutput = 0 the method ends after the numeric results, so callers get Vsax,
        ' Vsay and both utilizations without any report being written.
        If WriteOutput = 0 Then
            Exit Sub
        End If
        'output files contents
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "6. STEEL STRENGTH OF ANCHOR IN SHEAR, ")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "sa")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "6. STEEL STRENGTH OF ANCHOR IN SHEAR, ")
        Output.bold_regsubreg(doc, page, gfx, "ϕV", "sa")
        Output.NewLine(doc, page, gfx, 2)
        ' The grout factor is divided back out so that the printed Vs equals the product of the
        ' printed factors; it is reapplied after the formulas and shown on its own line. The
        ' utilizations were already computed with the reduced value, so this round trip only
        ' affects what is printed.
        If MaterialProperties.Grout_Combo.Text = "Yes" Then
            Vs = Vs / 0.8
        End If
        If indexb = 1 Then
            If code = "ACI 318-05" And PHIseis = 0.75 Then
                'Additional note for 0.75 factor
                Output.reg(doc, page, gfx, "Design strength of a single anchor (for seismic application):")
                Output.NewLine(doc, page, gfx, 1)

                Output.regsubreg(doc, page, gfx, "0.75ϕV", "sa")
                Output.regsubreg(doc, page, gfx, "= 0.75ϕA", "se")
                Output.regsubreg(doc, page, gfx, "f", "uta")
                ' Inputs are concatenated in their default string form, while the result is
                ' formatted to two decimals, e.g. " = 0.65×0.0775×58000 lbs = 2.92 kips".
                Output.reg(doc, page, gfx, " = 0.75×" & PHIsv & "×" & Ase & "×" & Futa & " lbs = " & Format(Vs, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
            Else
                'Calc
                Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                Output.NewLine(doc, page, gfx, 1)

                Output.regsubreg(doc, page, gfx, "ϕV", "sa")
                Output.regsubreg(doc, page, gfx, "= ϕA", "se")
                Output.regsubreg(doc, page, gfx, "f", "uta")
                Output.reg(doc, page, gfx, " = " & PHIsv & "×" & Ase & "×" & Futa & " lbs = " & Format(Vs, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
            End If
        End If
        If indexb = 2 Or indexb = 3 Then
            If code = "ACI 318-05" And PHIseis = 0.75 Then
                'Additional note for 0.75 factor
                Output.reg(doc, page, gfx, "Design strength of a single anchor (for seismic application):")
                Output.NewLine(doc, page, gfx, 1)

                Output.regsubreg(doc, page, gfx, "0.75ϕV", "sa")
                ' The 0.6 is printed as fixed text, matching the constant used in the indexb 2 and
                ' 3 computation.
                Output.reg(doc, page, gfx, "= 0.75 ϕ 0.6 ")
                Output.regsubreg(doc, page, gfx, "A", "se")
                Output.regsubreg(doc, page, gfx, "f", "uta")
                Output.reg(doc, page, gfx, "= 0.75×" & PHIsv & "×" & "0.6" & "×" & Ase & "×" & Futa & " lbs = " & Format(Vs, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
            Else
                'Calc
                Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                Output.NewLine(doc, page, gfx, 1)

                Output.regsubreg(doc, page, gfx, "ϕV", "sa")
                Output.reg(doc, page, gfx, "= ϕ 0.6 ")
                Output.regsubreg(doc, page, gfx, "A", "se")
                Output.regsubreg(doc, page, gfx, "f", "uta")
                Output.reg(doc, page, gfx, "= " & PHIsv & "×" & "0.6" & "×" & Ase & "×" & Futa & " lbs = " & Format(Vs, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
            End If
        End If
        'EXTRA LINES for ACI 318-11 CC.17.6.1.2 (b)
        If indexb > 3 Then
            ' The tabulated nominal value is printed unformatted: Vsapeq under SDC C or higher,
            ' and Vsap otherwise.
            If AnchorProperties.AnchorType_Combo.Text = "Expansion" Or AnchorProperties.AnchorType_Combo.Text = "Undercut" Or AnchorProperties.AnchorType_Combo.Text = "Screw" Then
                If SDCat = "C or higher" Then
                    Output.reg(doc, page, gfx, "Nominal strength of a single anchor (SDC C or higher): ")
                    Output.regsubreg(doc, page, gfx, "V", "saeq")
                    Output.reg(doc, page, gfx, " = " & Vsapeq)
                End If
                If SDCat <> "C or higher" Then
                    Output.reg(doc, page, gfx, "Nominal strength of a single anchor: ")
                    Output.regsubreg(doc, page, gfx, "V", "sa")
                    Output.reg(doc, page, gfx, " = " & Vsap)
                End If
            End If
            ' Under SDC C or higher, the adhesive formula is rebuilt as text per family. The 0.5
            ' or 0.6 shown comes from repeating the diameter and steel-type tests, and the printed
            ' result is the already-computed Vsae.
            If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
                If SDCat = "C or higher" Then
                    Output.reg(doc, page, gfx, "Earthquake reduction factor (SDC C or higher): ")
                    Output.regsubreg(doc, page, gfx, "α", "seis")
                    Output.reg(doc, page, gfx, "= " & aVseis)
                    Output.NewLine(doc, page, gfx, 1)
                    Output.reg(doc, page, gfx, "Nominal strength of a single anchor (SDC C or higher): ")
                    Output.regsubreg(doc, page, gfx, "V", "saseis")
                    Output.reg(doc, page, gfx, "= ")
                    Output.regsubreg(doc, page, gfx, "α", "seis")
                    If family = "HIT-RE 500V3" Or family = "HIT-RE 100" Then
                        Output.reg(doc, page, gfx, "× 0.6×")
                        Output.regsubreg(doc, page, gfx, "A", "se")
                        Output.reg(doc, page, gfx, "×")
                        Output.regsubreg(doc, page, gfx, "f", "uta")
                        Output.reg(doc, page, gfx, "= " & Format(Vsae, "############0.00") & " kips")
                    End If
                    If family = "HIT-RE 500SD" Or family = "HIT-HY 100" Or family = "HIT-HY 200" Then
                        If D = 0.375 Then
                            Output.reg(doc, page, gfx, "× 0.5×")
                        End If
                        If D <> 0.375 Then
                            Output.reg(doc, page, gfx, "× 0.6×")
                        End If
                        Output.regsubreg(doc, page, gfx, "A", "se")
                        Output.reg(doc, page, gfx, "×")
                        Output.regsubreg(doc, page, gfx, "f", "uta")
                        Output.reg(doc, page, gfx, "= " & Format(Vsae, "############0.00") & " kips")
                    End If
                    If family = "Set-XP" Or family = "ET-HP" Or family = "AT-XP" Then
                        If D = 0.375 Then
                            Output.reg(doc, page, gfx, "× 0.5×")
                        End If
                        If D <> 0.375 Then
                            Output.reg(doc, page, gfx, "× 0.6×")
                        End If
                        Output.regsubreg(doc, page, gfx, "A", "se")
                        Output.reg(doc, page, gfx, "×")
                        Output.regsubreg(doc, page, gfx, "f", "uta")
                        Output.reg(doc, page, gfx, "= " & Format(Vsae, "############0.00") & " kips")
                    End If
                    If family = "PE1000+" Then
                        Output.reg(doc, page, gfx, "× 0.6×")
                        Output.regsubreg(doc, page, gfx, "A", "se")
                        Output.reg(doc, page, gfx, "×")
                        Output.regsubreg(doc, page, gfx, "f", "uta")
                        Output.reg(doc, page, gfx, "= " & Format(Vsae, "############0.00") & " kips")
                    End If
                    If family = "EPCON C6+" Then
                        If (AnchorProperties.SteelType_Combo.Text = "ASTM F1554 Gr.36-CS" Or AnchorProperties.SteelType_Combo.Text = "ASTM A193 Gr.B7-CS") And D = 0.375 Then
                            Output.reg(doc, page, gfx, "× 0.5×")
                        End If
                        If (AnchorProperties.SteelType_Combo.Text = "ASTM F1554 Gr.36-CS" Or AnchorProperties.SteelType_Combo.Text = "ASTM A193 Gr.B7-CS") And D <> 0.375 Then
                            Output.reg(doc, page, gfx, "× 0.6×")
                        End If
                        If AnchorProperties.SteelType_Combo.Text = "ASTM F593 CW-SS" Then
                            Output.reg(doc, page, gfx, "× 0.5×")
                        End If
                        If AnchorProperties.SteelType_Combo.Text = "ASTM F593 SH-SS" And D <> 0.5 And D <> 0.625 Then
                            Output.reg(doc, page, gfx, "× 0.5×")
                        End If
                        ' This is the complement of the previous test, so this steel type prints
                        ' exactly one factor for any diameter.
                        If AnchorProperties.SteelType_Combo.Text = "ASTM F593 SH-SS" And (D = 0.5 Or D = 0.625) Then
                            Output.reg(doc, page, gfx, "× 0.6×")
                        End If
                        Output.regsubreg(doc, page, gfx, "A", "se")
                        Output.reg(doc, page, gfx, "×")
                        Output.regsubreg(doc, page, gfx, "f", "uta")
                        Output.reg(doc, page, gfx, "= " & Format(Vsae, "############0.00") & " kips")
                    End If
                End If
                If SDCat <> "C or higher" Then
                    Output.reg(doc, page, gfx, "Nominal strength of a single anchor: ")
                    Output.regsubreg(doc, page, gfx, "V", "sa")
                    ' Prints the factor, 0.5 or 0.6, that Vsae was computed with above.
                    If Vsae < 0.55 * Ase * Futa / 1000 Then
                        Output.reg(doc, page, gfx, "= 0.5×")
                    Else
                        Output.reg(doc, page, gfx, "= 0.6×")
                    End If
                    Output.regsubreg(doc, page, gfx, "A", "se")
                    Output.reg(doc, page, gfx, "×")
                    Output.regsubreg(doc, page, gfx, "f", "uta")
                    Output.reg(doc, page, gfx, "= " & Format(Vsae, "############0.00"))
                End If
            End If
            ' The design-strength line repeats the ϕ formula with Vsa as the nominal value; the
            ' 0.75 case always uses the saeq subscript.
            If code = "ACI 318-05" And PHIseis = 0.75 Then
                'Additional note for 0.75 factor
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Design strength of a single anchor (SDC C or higher):")

                Output.regsubreg(doc, page, gfx, "0.75ϕV", "saeq")
                Output.reg(doc, page, gfx, "= 0.75×" & PHIsv & "×" & Format(Vsa, "############0.00") & " kips = " & Format(Vs, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
            Else
                'Calc
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                If SDCat <> "C or higher" Then
                    Output.regsubreg(doc, page, gfx, "ϕV", "sa")
                    Output.reg(doc, page, gfx, "= " & PHIsv & "×" & Format(Vsa, "############0.00") & " kips = " & Format(Vs, "############0.00") & " kips")
                End If
                ' Under SDC C or higher the subscript reads saseis for adhesive anchors and saeq
                ' for the other types; the numbers printed are the same in both cases.
                If SDCat = "C or higher" Then
                    If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
                        Output.regsubreg(doc, page, gfx, "ϕV", "saseis")
                    Else
                        Output.regsubreg(doc, page, gfx, "ϕV", "saeq")
                    End If
                    Output.reg(doc, page, gfx, "= " & PHIsv & "×" & Format(Vsa, "############0.00") & " kips = " & Format(Vs, "############0.00") & " kips")
                End If
                Output.NewLine(doc, page, gfx, 2)
            End If
        End If
        ' This reapplies the 0.8 grout factor removed before printing, so the grout line below
        ' shows the final reduced strength.
        If MaterialProperties.Grout_Combo.Text = "Yes" Then 'REVISED 20071108
            Vs = Vs * 0.8
        End If
        If MaterialProperties.Grout_Combo.Text = "Yes" Then 'REVISED 20071108
            'Additional note
            Output.reg(doc, page, gfx, "Because grout pad is provided, a factor of 0.8 is applied as per " & code & " Section " & secD613)
            Output.NewLine(doc, page, gfx, 1)

            Output.regsubreg(doc, page, gfx, "ϕV", "sa")
            Output.reg(doc, page, gfx, "= " & Format(Vs, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
        End If

        ' This uses the same skip condition as the utilization block, so the message appears
        ' exactly when util_xstrength(2) was left at zero.
        If ifshearx = False And ifsheary = True Then
            'Calculations
            Output.reg(doc, page, gfx, "No applied shear in X-direction; steel strength calculation of anchor in shear for X-direction was not performed.")
            Output.NewLine(doc, page, gfx, 2)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in X-direction; steel strength calculation of anchor in shear for X-direction was not performed.")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Else
            ' This is the same condition that chose Max_anc_Vx above; the detailed report gives
            ' the anchor count Vx_act_anchs before the utilization.
            If D629x = "No" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") Then
                'Calculations
                Output.reg(doc, page, gfx, "In X-direction, governing concrete breakout involves " & Vx_act_anchs & " anchors.")
                Output.NewLine(doc, page, gfx, 1)
                ' Utilization is formatted to three decimals with at least one integer digit, e.g.
                ' 0.6857 prints as 0.686, and goes to both reports.
                Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the shear in the most heavily loaded anchor, Strength utilization = " & Format(util_xstrength(2), "##########0.000"))
                Output.reg(doc, page, gfx, "Based on the shear in the most heavily loaded anchor, Strength utilization = " & Format(util_xstrength(2), "##########0.000"))
                Output.NewLine(doc, page, gfx, 1)
            Else
                ' The anchor-reinforcement note is printed only for the ACI 318-11, -14 and -19
                ' editions; for other editions only the utilization line follows.
                If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then
                    'Additional notes per 18
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "In X-direction, anchor reinforcement for shear is provided. Concrete breakout failure was not investigated and all anchors are involved in resisting the applied shear.")
                    Output.NewLine(doc, page, gfx, 1)
                End If
                Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the shear in the most heavily loaded anchor, Strength utilization = " & Format(util_xstrength(2), "##########0.000"))
                Output.reg(doc, page, gfx, "Based on the shear in the most heavily loaded anchor, Strength utilization = " & Format(util_xstrength(2), "##########0.000"))
                Output.NewLine(doc, page, gfx, 1)
            End If
        End If

        ' This mirrors the X output: the message appears exactly when util_ystrength(2) was left
        ' at zero.
        If ifshearx = True And ifsheary = False Then
            'Calculations
            Output.reg(doc, page, gfx, "No applied shear in Y-direction; steel strength calculation of anchor in shear for Y-direction was not performed.")
            Output.NewLine(doc, page, gfx, 2)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in Y-direction; steel strength calculation of anchor in shear for Y-direction was not performed.")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Else
            ' This is the same condition that chose Max_anc_Vy above; the anchor count
            ' Vy_act_anchs is printed before the utilization.
            If D629y = "No" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") Then
                'Calculations
                Output.reg(doc, page, gfx, "In Y-direction, governing concrete breakout involves " & Vy_act_anchs & " anchors.")
                Output.NewLine(doc, page, gfx, 1)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the shear in the most heavily loaded anchor, Strength utilization = " & Format(util_ystrength(2), "##########0.000"))
                Output.reg(doc, page, gfx, "Based on the shear in the most heavily loaded anchor, Strength utilization = " & Format(util_ystrength(2), "##########0.000"))
                Output.NewLine(doc, page, gfx, 1)
            Else
                ' As in X, the reinforcement note is limited to the three newer editions, while
                ' the utilization lines below are written in every case.
                If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then
                    'Additional notes per 18
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "In Y-direction, anchor reinforcement for shear is provided. Concrete breakout failure was not investigated and all anchors are involved in resisting the applied shear.")
                    Output.NewLine(doc, page, gfx, 1)
                End If
                Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the shear in the most heavily loaded anchor, Strength utilization = " & Format(util_ystrength(2), "##########0.000"))
                Output.reg(doc, page, gfx, "Based on the shear in the most heavily loaded anchor, Strength utilization = " & Format(util_ystrength(2), "##########0.000"))
                Output.NewLine(doc, page, gfx, 1)
            End If
        End If
    End Sub
End Module
