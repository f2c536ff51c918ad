''' <summary>
''' Computes the design pullout strength of a single anchor in tension for the selected anchor type.
''' It turns that strength into a strength utilization ratio and, for qualifying seismic cases, a
''' second ratio against the strength without its reduction factors. Both results go into slot 4 of
''' the shared util_strength and util_duct arrays. When WriteOutput is nonzero, the same sub then
''' writes the check twice: briefly to the simplified document (simpdoc) and with the full formula
''' and numbers to the detailed document (doc). All inputs, such as indexb, Fc, D, Eh, Npp and the
''' factors, are shared values read from outside this sub and must be set before the call.
''' </summary>
Module Tensionpullout

    ''' <summary>
    ''' Tpn ends in kips because the formulas work in pounds and divide by 1000. It is -10 as a
    ''' marker for a straight anchor whose hook extension is too short, and it stays 0 for type 4
    ''' and for a zero Npp.
    ''' </summary>
    Sub Tpullout()
        ' e is the hook extension actually used in the straight-anchor formula, which is Eh capped
        ' at 4.5 D; the report also prints it.
        Dim e As Single
        ' The result and both slot-4 ratios are reset first, so the early jumps to L0 leave 0
        ' rather than a ratio from a previous call.
        Tpn = 0
        util_strength(4) = 0
        util_duct(4) = 0
        ' The cracking factor is chosen only for types 1 to 3: 1.4 for uncracked and 1.0 for
        ' cracked concrete. Types 5 to 7 use whatever CHIcp already holds.
        If indexb < 4 Then
            If MaterialProperties.ConCrack_Combo.Text = "No" Then CHIcp = 1.4
            If MaterialProperties.ConCrack_Combo.Text = "Yes" Then CHIcp = 1.0
        End If
        If indexb = 1 Or indexb = 2 Then 'headed anchors
            ' Example: PHIseis 1, PHIctp 0.7, CHIcp 1.4, Abrg 0.5 and Fc 4000 give 8×0.5×4000 =
            ' 16000 lbs, then ×1.4×0.7 = 15680 lbs, so Tpn = 15.68 kips.
            Tpn = PHIseis * PHIctp * CHIcp * 8 * Abrg * Fc / 1000
        End If
        If indexb = 3 Then 'straight anchors
            ' The hook extension must lie between 3 D and 4.5 D. Below 3 D the strength is not
            ' computed, Tpn is set to -10 and the ratio is skipped; above 4.5 D only 4.5 D counts.
            e = Eh
            If Eh < 3 * D Then Tpn = -10 : GoTo L0
            If Eh > 4.5 * D Then e = 4.5 * D
            ' Example with D 0.5 and Eh 3: since 3 > 2.25, e = 2.25. With PHIseis 1, PHIctp 0.7,
            ' CHIcp 1.4 and Fc 4000, 0.9×4000×2.25×0.5 = 4050 lbs, then ×1.4×0.7 = 3969 lbs, so
            ' Tpn = 3.969 kips.
            Tpn = PHIseis * PHIctp * CHIcp * 0.9 * Fc * e * D / 1000
        End If
        If indexb = 5 Then 'undercut
            ' Npp is taken in pounds; Tp holds the unfactored value in kips so the report can show
            ' it beside Tpn.
            Tp = Npp / 1000
            Tpn = PHIseis * PHIctp * CHIcp * Tp
            ' A zero strength skips the ratio, which would otherwise divide by zero; the report
            ' then says pullout does not govern.
            If Tpn = 0 Then GoTo L0
        End If
        If indexb = 6 Then 'swedge
            ' This is the same as the undercut case, but the value is scaled by lamb_pullout
            ' before conversion to kips.
            Tp = Npp * lamb_pullout / 1000
            Tpn = PHIseis * PHIctp * CHIcp * Tp
            If Tpn = 0 Then GoTo L0
        End If
        If indexb = 7 Then 'screw
            Tp = Npp * lamb_pullout / 1000
            Tpn = PHIseis * PHIctp * CHIcp * Tp
            If Tpn = 0 Then GoTo L0
        End If
        ' Pullout does not apply to adhesive anchors (type 4), which keep Tpn 0 and get no ratio.
        If indexb = 4 Then GoTo L0
        ' T_max_anc is negative for tension, since the report prints its negation as the tension,
        ' so the minus sign gives a positive ratio. A ratio of 1 means the load equals Tpn.
        util_strength(4) = -T_max_anc / Tpn

        ' The second ratio applies only for SDC C or higher under the three listed code editions
        ' and when T_anchors_seis exceeds 0.2; the same test guards its report lines below.
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then
            ' Dividing out PHIctp and PHIseis leaves CHIcp times the nominal strength. Example:
            ' Tpn 15.68 with PHIctp 0.7 and PHIseis 1 gives 22.4 kips, so a load stored as -10
            ' gives 10/22.4 ≈ 0.446.
            util_duct(4) = -T_max_anc / (Tpn / (PHIctp * PHIseis))
        End If
' Every path reaches here, including the skipped checks. With WriteOutput 0, only Tpn and the
' ratios are produced and nothing is written.
L0:     If WriteOutput = 0 Then Exit Sub
        ' The section heading goes to the simplified document first, then to the detailed one.
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "4. PULLOUT STRENGTH OF ANCHOR IN TENSION,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", "pn")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)

        Output.NewLine(doc, page, gfx)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "4. PULLOUT STRENGTH OF ANCHOR IN TENSION,")
        Output.bold_regsubreg(doc, page, gfx, "ϕN", "pn")
        Output.NewLine(doc, page, gfx, 2)

        ' An unqualified anchor prints only a message, with no formula or ratio, although the
        ' ratios above have already been set. Cracked-concrete qualification is tested before
        ' seismic qualification, so an anchor failing both shows only the cracked message.
        If (cracked = "No") And MaterialProperties.ConCrack_Combo.Text = "Yes" Then

            Output.bold(doc, page, gfx, "This anchor is NOT qualified for cracked concrete")

            Output.simp_bold(simpdoc, simppage, simp_gfx, "This anchor is NOT qualified for cracked concrete")

        ElseIf (seismic = "No") And (CodePreferences.SDC_Combo.Text = "C or higher") Then

            Output.bold(doc, page, gfx, "This anchor is NOT qualified for seismic applications")
            Output.simp_bold(simpdoc, simppage, simp_gfx, "This anchor is NOT qualified for seismic applications")

        Else
            'for headed anchors
            If indexb = 1 Or indexb = 2 Then

                ' PHIseis equal to 0.75 selects the seismic form of the report. The formula then
                ' carries the 0.75 prefix and uses shift_x 140 instead of 115.
                If PHIseis = 0.75 Then
                    Output.reg(doc, page, gfx, "Design strength of a single headed bolt or stud (SDC C or higher):")
                    Output.NewLine(doc, page, gfx)
                    Output.regsubreg(doc, page, gfx, "0.75ϕN", "pn")

                    Output.shift_x(140)

                    Output.regsubreg(doc, page, gfx, "= 0.75ϕ Ψ", "c,P")
                    Output.regsubreg(doc, page, gfx, "(8A", "brg")
                    Output.regsubreg(doc, page, gfx, "f'", "c")
                    Output.reg(doc, page, gfx, ")")
                    Output.NewLine(doc, page, gfx)
                    Output.shift_x(140)
                    ' Abrg and Fc print as held and the product is labelled in pounds, while Tpn
                    ' after the equals sign is already in kips.
                    Output.reg(doc, page, gfx, "= 0.75×" & PHIctp & "×" & CHIcp & "×8" & "×" & Abrg & "×" & Fc & " lbs = " & Format(Tpn, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx)
                    Output.reg(doc, page, gfx, "(Note: ")
                    Output.regsubreg(doc, page, gfx, "Ψ", "c,P")
                    Output.reg(doc, page, gfx, "= " & CHIcp & " When concrete is ")
                    If MaterialProperties.ConCrack_Combo.Text = "No" Then Output.reg(doc, page, gfx, "uncracked under service load.)")
                    If MaterialProperties.ConCrack_Combo.Text = "Yes" Then Output.reg(doc, page, gfx, "cracked under service load.)")
                    Output.NewLine(doc, page, gfx, 2)
                Else

                    Output.reg(doc, page, gfx, "Design strength of a single headed bolt or stud:")
                    Output.NewLine(doc, page, gfx)
                    Output.regsubreg(doc, page, gfx, "ϕN", "pn")

                    Output.shift_x(115)

                    Output.regsubreg(doc, page, gfx, "= ϕ Ψ", "c,P")
                    Output.regsubreg(doc, page, gfx, "(8A", "brg")
                    Output.regsubreg(doc, page, gfx, "f'", "c")
                    Output.reg(doc, page, gfx, ")")
                    Output.NewLine(doc, page, gfx)
                    Output.shift_x(115)
                    Output.reg(doc, page, gfx, "= " & PHIctp & "×" & CHIcp & "×8" & "×" & Abrg & "×" & Fc & " lbs = " & Format(Tpn, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx)
                    Output.reg(doc, page, gfx, "(Note: ")
                    Output.regsubreg(doc, page, gfx, "Ψ", "c,P")
                    Output.reg(doc, page, gfx, "= " & CHIcp & " When concrete is ")
                    If MaterialProperties.ConCrack_Combo.Text = "No" Then Output.reg(doc, page, gfx, "uncracked under service load.)")
                    If MaterialProperties.ConCrack_Combo.Text = "Yes" Then Output.reg(doc, page, gfx, "cracked under service load.)")
                    Output.NewLine(doc, page, gfx, 2)

                End If

            End If

            If indexb = 3 Then 'straight anchors
                ' This repeats the range test from the calculation, so the report explains why Tpn
                ' was -10 or why e differs from Eh.
                If Eh < 3 * D Then
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "e", "h")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "< 3 d", "a")
                    Output.simp_reg(simpdoc, simppage, simp_gfx, ". Pullout strength not calculated.")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                    Output.regsubreg(doc, page, gfx, "e", "h")
                    Output.regsubreg(doc, page, gfx, "< 3 d", "a")
                    Output.reg(doc, page, gfx, ". Pullout strength not calculated.")

                    Output.NewLine(doc, page, gfx, 2)

                    ' Return ends the sub here, so no utilization is printed for a hook that is
                    ' too short.
                    Return

                ElseIf Eh > 4.5 * D Then
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "e", "h")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "> 4.5 d", "a")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, ". e", "h")
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "is set to 4.5 ")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "d", "a")
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "for pullout strength calculation.")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsubreg(doc, page, gfx, "e", "h")
                    Output.regsubreg(doc, page, gfx, "> 4.5 d", "a")
                    Output.regsubreg(doc, page, gfx, ". e", "h")
                    Output.reg(doc, page, gfx, "is set to 4.5 ")
                    Output.regsubreg(doc, page, gfx, "d", "a")
                    Output.reg(doc, page, gfx, "for pullout strength calculation.")
                    Output.NewLine(doc, page, gfx, 2)
                End If

                If PHIseis = 0.75 Then
                    Output.reg(doc, page, gfx, "Design strength of a single J- or L-hook (SDC C or higher):")
                    Output.NewLine(doc, page, gfx)
                    Output.regsubreg(doc, page, gfx, "0.75ϕN", "pn")

                    Output.shift_x(140)

                    Output.regsubreg(doc, page, gfx, "= 0.75ϕ Ψ", "c,P")
                    Output.regsubreg(doc, page, gfx, "(0.9f'", "c")
                    Output.regsubreg(doc, page, gfx, "e'", "h")
                    Output.regsubreg(doc, page, gfx, "d'", "a")
                    Output.reg(doc, page, gfx, ")")
                    Output.NewLine(doc, page, gfx)
                    Output.shift_x(140)
                    ' The e printed here is the capped value used in Tpn, not the raw Eh.
                    Output.reg(doc, page, gfx, "= 0.75×" & PHIctp & "×" & CHIcp & "×0.9" & "×" & Fc & "×" & e & "×" & D & " lbs = " & Format(Tpn, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx)
                    Output.reg(doc, page, gfx, "(Note: ")
                    Output.regsubreg(doc, page, gfx, "Ψ", "c,P")
                    Output.reg(doc, page, gfx, "= " & CHIcp & " When concrete is ")
                    If MaterialProperties.ConCrack_Combo.Text = "No" Then Output.reg(doc, page, gfx, "uncracked under service load.)")
                    If MaterialProperties.ConCrack_Combo.Text = "Yes" Then Output.reg(doc, page, gfx, "cracked under service load.)")
                    Output.NewLine(doc, page, gfx, 2)
                Else
                    Output.reg(doc, page, gfx, "Design strength of a single J- or L-hook:")
                    Output.NewLine(doc, page, gfx)
                    Output.regsubreg(doc, page, gfx, "ϕN", "pn")

                    Output.shift_x(115)

                    Output.regsubreg(doc, page, gfx, "= ϕ Ψ", "c,P")
                    Output.regsubreg(doc, page, gfx, "(0.9f'", "c")
                    Output.regsubreg(doc, page, gfx, "e'", "h")
                    Output.regsubreg(doc, page, gfx, "d'", "a")
                    Output.reg(doc, page, gfx, ")")
                    Output.NewLine(doc, page, gfx)
                    Output.shift_x(115)
                    Output.reg(doc, page, gfx, "= " & PHIctp & "×" & CHIcp & "×0.9" & "×" & Fc & "×" & e & "×" & D & " lbs = " & Format(Tpn, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx)

                    Output.reg(doc, page, gfx, "(Note: ")
                    Output.regsubreg(doc, page, gfx, "Ψ", "c,P")
                    Output.reg(doc, page, gfx, "= " & CHIcp & " When concrete is ")
                    If MaterialProperties.ConCrack_Combo.Text = "No" Then Output.reg(doc, page, gfx, "uncracked under service load.)")
                    If MaterialProperties.ConCrack_Combo.Text = "Yes" Then Output.reg(doc, page, gfx, "cracked under service load.)")

                    Output.NewLine(doc, page, gfx, 2)
                End If
            End If

            ' Types 4 to 7 share this part. Type 4 always has Tpn 0 and so always gets the
            ' does-not-govern message.
            If indexb > 3 Then
                If Tpn = 0 Then
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "Anchor pullout does not govern for this anchor.")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                    Output.reg(doc, page, gfx, "Anchor pullout does not govern for this anchor.")
                    Output.NewLine(doc, page, gfx, 2)
                    ' Returning here skips the utilization lines, which would only show 0 for
                    ' these anchors.
                    Return
                End If
                If Tpn <> 0 Then
                    If PHIseis = 0.75 Then
                        If indexb = 6 Or indexb = 5 Or indexb = 7 Then
                            Output.reg(doc, page, gfx, "Design strength of a single anchor (for seismic applications):")
                            Output.NewLine(doc, page, gfx)
                            Output.regsubreg(doc, page, gfx, "0.75ϕN", "pn,eq")

                            Output.shift_x(160)

                            Output.regsubreg(doc, page, gfx, "= 0.75ϕ Ψ", "c,P")
                            Output.regsubreg(doc, page, gfx, "N", "p,eq")
                            Output.NewLine(doc, page, gfx)
                            Output.shift_x(140)
                            ' Tp is shown here in kips, unlike the headed and hook cases, which
                            ' show their inputs in pounds.
                            Output.reg(doc, page, gfx, "= 0.75×" & PHIctp & "×" & CHIcp & "×" & Format(Tp, "############0.00") & " kips = " & Format(Tpn, "############0.00") & " kips")
                            Output.NewLine(doc, page, gfx)
                            Output.reg(doc, page, gfx, "(Note: ")
                            Output.regsubreg(doc, page, gfx, "Ψ", "c,P")
                            Output.reg(doc, page, gfx, "= " & CHIcp & " When concrete is ")
                            If MaterialProperties.ConCrack_Combo.Text = "No" Then Output.reg(doc, page, gfx, "uncracked under service load.)")
                            If MaterialProperties.ConCrack_Combo.Text = "Yes" Then Output.reg(doc, page, gfx, "cracked under service load.)")
                            Output.NewLine(doc, page, gfx, 2)
                        End If

                    Else

                        If indexb = 6 Or indexb = 5 Or indexb = 7 Then
                            Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                            Output.NewLine(doc, page, gfx)
                            ' The label's subscript follows the cracking setting: cr for cracked
                            ' and uncr for uncracked concrete.
                            If MaterialProperties.ConCrack_Combo.Text = "Yes" Then
                                Output.regsubreg(doc, page, gfx, "ϕN", "pn,cr")
                            End If
                            If MaterialProperties.ConCrack_Combo.Text = "No" Then
                                Output.regsubreg(doc, page, gfx, "ϕN", "pn,uncr")
                            End If


                            Output.shift_x(130)

                            Output.regsubreg(doc, page, gfx, "= ϕ Ψ", "c,P")
                            If MaterialProperties.ConCrack_Combo.Text = "Yes" Then
                                Output.regsubreg(doc, page, gfx, "N", "p,cr")
                            End If

                            If MaterialProperties.ConCrack_Combo.Text = "No" Then
                                Output.regsubreg(doc, page, gfx, "N", "p,uncr")
                            End If

                            Output.NewLine(doc, page, gfx)
                            Output.shift_x(115)
                            Output.reg(doc, page, gfx, "= " & PHIctp & "×" & CHIcp & "×" & Format(Tp, "############0.00") & " kips = " & Format(Tpn, "############0.00") & " kips")
                            Output.NewLine(doc, page, gfx)

                            Output.reg(doc, page, gfx, "(Note: ")
                            Output.regsubreg(doc, page, gfx, "Ψ", "c,P")
                            Output.reg(doc, page, gfx, "= " & CHIcp & " When concrete is ")
                            If MaterialProperties.ConCrack_Combo.Text = "No" Then Output.reg(doc, page, gfx, "uncracked under service load.)")
                            If MaterialProperties.ConCrack_Combo.Text = "Yes" Then Output.reg(doc, page, gfx, "cracked under service load.)")
                            Output.NewLine(doc, page, gfx, 2)
                        End If

                    End If
                End If
            End If
            ' This is reached by types 1 to 3 with a computed strength and by types 5 to 7 with a
            ' nonzero Tpn, unless an unqualified-anchor message was printed instead.
            Output.reg(doc, page, gfx, "The most heavily loaded anchor carries a tension of " & Format(-T_max_anc, "##########0.00") & " kips")
            Output.NewLine(doc, page, gfx)
            Output.reg(doc, page, gfx, "1. Strength utilization = " & Format(util_strength(4), "##########0.000"))
            Output.NewLine(doc, page, gfx, 2)
            ' Only the first ratio goes to the simplified document; the seismic ratio below
            ' appears only in the detailed one.
            Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the tension in the most heavily loaded anchor, Strength utilization = " & Format(util_strength(4), "##########0.000"))
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            ' This uses the same test as the util_duct calculation, so the second ratio is printed
            ' only when it was actually computed.
            If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then 'this was introduced in ACI 318-11
                Output.reg(doc, page, gfx, "2. Strength utiliztion ratio [for preventing brittle failure of anchors, see [" & secD3343a & "]:")
                Output.NewLine(doc, page, gfx)
                Output.shift_x(100)
                Output.reg(doc, page, gfx, " = Applied load / Nominal strength = " & Format(util_duct(4), "#####0.00"))

                Output.NewLine(doc, page, gfx, 2)
            End If
        End If
    End Sub


End Module
