''' <summary>
''' Computes the design steel tensile strength Tsa of a single anchor in kips, the strength
''' utilization of the most heavily loaded anchor, and, under seismic conditions for ACI
''' 318-11/14/19, a second ratio against 1.2 times the nominal steel strength. Results go into the
''' shared module-level variables Tsa, util_strength(1) and util_duct(1). Inputs such as code,
''' PHIst, PHIseis, Ase, Futa and T_max_anc must already be set before the call. When WriteOutput is
''' nonzero, the same figures are written to both the detailed and the simplified report documents.
''' </summary>
Module Module2
    Public Sub SteelTension()
        ' Zeroing these on every call keeps util_duct(1) at 0 whenever the ductility condition
        ' below is not met, instead of keeping an earlier result.
        Tsa = 0
        util_strength(1) = 0
        util_duct(1) = 0
        ' The seismic factor is applied only when PHIseis equals 0.75 exactly under ACI 318-05.
        If code = "ACI 318-05" And PHIseis = 0.75 Then
            ' Ase times Futa gives lbs, and dividing by 1000 gives kips. With PHIst = 0.75, Ase =
            ' 0.334 and Futa = 58000, Tsa = 0.75 × 14.53 = 10.90 kips.
            Tsa = PHIseis * PHIst * Ase * Futa / 1000
        Else
            ' With PHIst = 0.75, Ase = 0.334 and Futa = 58000: 0.75×0.334×58000/1000 = 14.53 kips.
            Tsa = PHIst * Ase * Futa / 1000
        End If
        ' T_max_anc is negative for tension, so negating it gives a positive ratio: -7.26/14.53
        ' gives 0.500.
        util_strength(1) = -T_max_anc / Tsa

        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then
            ' Dividing by PHIst recovers the nominal strength: 14.53/0.75 = 19.37 kips, times 1.2
            ' = 23.25 kips, so a 7.26 kip tension gives 0.312.
            util_duct(1) = -T_max_anc / (1.2 * Tsa / PHIst)                  'brittle failure
        End If

        ' All results are set before this exit, so callers can get the ratios without producing
        ' any report.
        If WriteOutput = 0 Then Exit Sub

        Output.simp_bold(simpdoc, simppage, simp_gfx, "1. STEEL STRENGTH OF ANCHOR IN TENSION,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", "sa")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        Output.NewLine(doc, page, gfx)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "1. STEEL STRENGTH OF ANCHOR IN TENSION,")
        Output.bold_regsubreg(doc, page, gfx, "ϕN", "sa")
        Output.NewLine(doc, page, gfx, 2)

        ' This repeats the condition from the calculation, so the printed formula matches the
        ' branch that produced Tsa.
        If code = "ACI 318-05" And PHIseis = 0.75 Then
            Output.reg(doc, page, gfx, "Design strength of a single anchor (SDC C or higher):")
            Output.NewLine(doc, page, gfx)
            Output.regsubreg(doc, page, gfx, "0.75ϕN", "sa")
            Output.regsubreg(doc, page, gfx, "= 0.75ϕA", "se")
            Output.regsubreg(doc, page, gfx, "f", "uta")
            Output.NewLine(doc, page, gfx)
            Output.reg(doc, page, gfx, " = 0.75x" & PHIst & "×" & Ase & "×" & Futa & " lbs = " & Format(Tsa, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)

        Else
            Output.reg(doc, page, gfx, "Design strength of a single anchor:")
            Output.NewLine(doc, page, gfx)
            Output.regsubreg(doc, page, gfx, "ϕN", "sa")
            Output.regsubreg(doc, page, gfx, "= ϕA", "se")
            Output.regsubreg(doc, page, gfx, "f", "uta")
            Output.reg(doc, page, gfx, " = " & PHIst & "×" & Ase & "×" & Futa & " lbs = " & Format(Tsa, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
        End If

        ' The sign is flipped so the tension prints as a positive number.
        Output.reg(doc, page, gfx, "The most heavily loaded anchor carries a tension of " & Format(-T_max_anc, "##########0.00") & " kips")
        Output.NewLine(doc, page, gfx)

        Output.reg(doc, page, gfx, "1. Strength utilization = " & Format(util_strength(1), "##########0.000"))

        Output.NewLine(doc, page, gfx, 2)

        Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the tension in the most heavily loaded anchor, " & "Strength utilization = " & Format(util_strength(1), "##########0.000"))

        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        ' This is the same condition as the util_duct(1) calculation, so the line appears only
        ' when that ratio was computed.
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then
            Output.reg(doc, page, gfx, "2. Strength utiliztion ratio [for preventing brittle failure of anchors, see [" & secD3343a & "]:")
            Output.NewLine(doc, page, gfx)
            Output.shift_x(100)
            Output.reg(doc, page, gfx, " = Applied load / 1.2 times the nominal steel strength = " & Format(util_duct(1), "#####0.00"))
            Output.NewLine(doc, page, gfx, 2)
        End If
    End Sub
End Module
