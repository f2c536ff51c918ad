''' <summary>
''' Decides whether anchors meet at least one anti-brittle-failure option for tension and for shear
''' in x and y, then optionally writes a report section through Output. Each procedure first sets
''' its option flags and per-direction pass flags, then copies them into ductcheckten,
''' ductcheckshearx, ductchecksheary and passALL. Only after that does it consult WriteOutput, so
''' the stored flags are the same whether or not text is written. Check_Ductility uses three options
''' per direction, and Check_Ductility_11 applies only when the seismic share exceeds 0.2. Both read
''' module-level state and draw on the shared doc, page and gfx objects, and Check_Ductility_11 can
''' also write otension back.
''' </summary>
Module Ductility
    ''' <summary>
    ''' Tests three options per requested direction: steel governs with ductile steel, strength
    ''' covers the attachment force, and 0.4 times strength covers the factored force. A direction
    ''' passes if any one option holds, and passALL needs every requested direction to pass.
    ''' </summary>
    Public Sub Check_Ductility(
                                          )

        ' The option flags are Integer locals that start at 0 and are only ever set to 1, so the
        ' flag sums later count how many options passed.
        Dim ten_opt1 As Integer
        Dim ten_opt2 As Integer
        Dim ten_opt3 As Integer
        Dim shx_opt1 As Integer
        Dim shx_opt2 As Integer
        Dim shx_opt3 As Integer
        Dim shy_opt1 As Integer
        Dim shy_opt2 As Integer
        Dim shy_opt3 As Integer
        ' Per-direction results start at 1, so a direction whose if-flag is False counts as
        ' passing and cannot pull passALL down.
        Dim ductcheckten_foc As Integer = 1
        Dim ductcheckshearx_foc As Integer = 1
        Dim ductchecksheary_foc As Integer = 1
        ' passALL is reset on every call, so a failure from an earlier run does not carry over.
        passALL = 1

        'The preceeding variables correspond to various factors
        '0 = does not pass check
        '1 = does pass check

        If iftension = True Then
            ' Steel governs only when tension holds exactly the same value as the steel strength
            ' Tsa; this is an exact equality test, not a tolerance.
            If indexsteel = 1 And Tsa = tension Then
                ten_opt1 = 1
            End If
            ' The Nuatt > 1 guard keeps the division away from zero and also rules out any Nuatt
            ' at or below 1. For positive Nuatt the ratio test equals tension >= Nuatt. For
            ' example, tension 12 and Nuatt 10 give 1.2 and pass, while Nuatt 0.5 never reaches
            ' the test.
            If Nuatt > 1 And tension / Nuatt >= 1 Then
                ten_opt2 = 1
            End If
            ' T_anchors is negated before the comparison and in the report, so factored tension is
            ' held as a negative number. For example, tension 20 gives 8: T_anchors of -7 passes
            ' (8 >= 7), but -9 fails.
            If 0.4 * tension >= -T_anchors Then
                ten_opt3 = 1
            End If
            ' A zero sum means no option held, and that alone fails the tension direction. One
            ' passing option is enough.
            If ten_opt1 + ten_opt2 + ten_opt3 = 0 Then
                ductcheckten_foc = 0
            End If
        End If

        ' The factored shear is taken from the positive or negative total by the direction string,
        ' with the negative total negated. If the string matches neither word, q_tot_x stays at
        ' the Single default of 0. For example, "negative" with Vxneg_tot = -5 gives q_tot_x = 5.
        Dim q_tot_x As Single
        If ConcShNew.x_sh_dir = "positive" Then
            q_tot_x = Vxpos_tot
        ElseIf ConcShNew.x_sh_dir = "negative" Then
            q_tot_x = -Vxneg_tot
        End If

        Dim q_tot_y As Single
        If ConcShNew.y_sh_dir = "positive" Then
            q_tot_y = Vypos_tot
        ElseIf ConcShNew.y_sh_dir = "negative" Then
            q_tot_y = -Vyneg_tot
        End If

        ' The x-shear checks follow the tension pattern, using Vsax for the steel-governs
        ' equality, Vuxatt for the attachment force and q_tot_x for the factored shear.
        If ifshearx = True Then
            If indexsteel = 1 And Vsax = shearx Then
                shx_opt1 = 1
            End If
            If Vuxatt > 1 And shearx / Vuxatt >= 1 Then
                shx_opt2 = 1
            End If
            ' Here the factored shear is compared as already signed by the direction choice above,
            ' not negated like T_anchors. For example, shearx 15 gives 6, which passes against
            ' q_tot_x = 5.
            If 0.4 * shearx >= q_tot_x Then
                shx_opt3 = 1
            End If
            If shx_opt1 + shx_opt2 + shx_opt3 = 0 Then
                ductcheckshearx_foc = 0
            End If
        End If

        ' The y-shear checks repeat the x logic with Vsay, Vuyatt and q_tot_y.
        If ifsheary = True Then
            If indexsteel = 1 And Vsay = sheary Then
                shy_opt1 = 1
            End If
            If Vuyatt > 1 And sheary / Vuyatt >= 1 Then
                shy_opt2 = 1
            End If
            If 0.4 * sheary >= q_tot_y Then
                shy_opt3 = 1
            End If
            If shy_opt1 + shy_opt2 + shy_opt3 = 0 Then
                ductchecksheary_foc = 0
            End If
        End If

        ' passALL drops to 0 when any direction flag is 0. A skipped direction keeps its flag at 1,
        ' so it never fails passALL.
        If ductcheckten_foc + ductcheckshearx_foc + ductchecksheary_foc < 3 Then
            passALL = 0
        End If


        ' The module-level results are published before the WriteOutput test, so callers see them
        ' even when no report is produced.
        ductcheckten = ductcheckten_foc
        ductcheckshearx = ductcheckshearx_foc
        ductchecksheary = ductchecksheary_foc

        ' Skipping to the label leaves the flags already stored and bypasses every Output call.
        If WriteOutput = 0 Then
            GoTo skipdoc_duct_old
        End If

        ' For options 2 and 3 the report re-evaluates the same comparisons rather than reading the
        ' flags. Any change to a test must therefore be made in both places to keep the printed
        ' verdict and the flag in step.
        If iftension = True Then

            Call Output.CheckLine(doc, page, gfx, 3)
            Call Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN TENSION")
            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher, at least one of the three options needs to be satisfied:")
            Call Output.NewLine(doc, page, gfx)
            ' The extra note is printed only when code matches this exact string.
            If code = "ACI 318-05" Then
                Call Output.reg(doc, page, gfx, "(Option 3 is included based on 2006 IBC)")
                Call Output.NewLine(doc, page, gfx)
            End If
            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Option 1 - Failure of ductile steel anchors governs the tension strength.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Anchor steel: ")
            If indexsteel = 1 Then
                Call Output.reg(doc, page, gfx, "Ductile; ")
            End If
            If indexsteel = 0 Then
                Call Output.reg(doc, page, gfx, "Not Ductile; ")
            End If
            Call Output.reg(doc, page, gfx, "Steel failure governs: ")
            If Tsa = tension Then
                Call Output.reg(doc, page, gfx, "Yes.")
            End If
            If tension < Tsa Then
                Call Output.reg(doc, page, gfx, "No.")
            End If
            Call Output.NewLine(doc, page, gfx)
            ' Option 1's verdict comes straight from ten_opt1, so it reflects both the
            ' ductile-steel index and the exact Tsa equality.
            If ten_opt1 = 1 Then
                Call Output.reg(doc, page, gfx, "Option 1 is satisfied.")
            End If
            If ten_opt1 = 0 Then
                Call Output.reg(doc, page, gfx, "Option 1 is NOT satisfied")
            End If
            Call Output.NewLine(doc, page, gfx, 2)


            Call Output.reg(doc, page, gfx, "Option 2 - Tension strength exceeds the maximum tension transmitted from attachment.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Maximum tension from attachment: ")
            If Nuatt = 0 Then
                Call Output.reg(doc, page, gfx, "Not provided. Option 2 cannot be checked.")
            End If
            If Nuatt > 1 Then
                Call Output.reg(doc, page, gfx, Format(Nuatt, "#########0.00"))
                ' The attachment force is printed first, followed by "≤ ϕNn" and the strength in
                ' parentheses. The symbol therefore reads attachment ≤ strength when tension >=
                ' Nuatt.
                If tension >= Nuatt Then
                    Call Output.regsubreg(doc, page, gfx, "≤ ϕN", "n")
                    Call Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                    Call Output.NewLine(doc, page, gfx)
                    Call Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                End If
                If tension < Nuatt Then
                    Call Output.regsubreg(doc, page, gfx, "> ϕN", "n")
                    Call Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                    Call Output.NewLine(doc, page, gfx)
                    Call Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                End If
            End If
            Call Output.NewLine(doc, page, gfx, 2)

            Call Output.reg(doc, page, gfx, "Option 3 - 0.4 times the tension strength exceeds the factored tension.")
            Call Output.NewLine(doc, page, gfx)
            ' The printed 0.4ϕNn value is the same product used for ten_opt3. It is formatted to
            ' two decimals, so a printed value may be rounded relative to the comparison.
            Call Output.regsubreg(doc, page, gfx, "0.4ϕN", "n")
            Call Output.reg(doc, page, gfx, "= " & Format(0.4 * tension, "#########0.00") & " kips ")
            ' This is the same test as the flag step, and the underlined ">" written by
            ' Output.under pairs with its >= comparison.
            If 0.4 * tension >= -T_anchors Then
                Call Output.under(doc, page, gfx, ">")
                Call Output.regsubreg(doc, page, gfx, " N", "u")
                Call Output.reg(doc, page, gfx, "(" & Format(-T_anchors, "#########0.00") & " kips).")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Option 3 is satisfied.")
            End If
            If 0.4 * tension < -T_anchors Then
                Call Output.regsubreg(doc, page, gfx, "< N", "u")
                Call Output.reg(doc, page, gfx, "(" & Format(-T_anchors, "#########0.00") & " kips).")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Option 3 is NOT satisfied.")
            End If


            Call Output.NewLine(doc, page, gfx, 2)
        End If

        ' The x-shear report has the same layout as the tension section, with the nx subscript on
        ' the strength symbol.
        If ifshearx = True Then
            Call Output.CheckLine(doc, page, gfx, 3)
            Call Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN SHEAR (X-DIRECTION)")
            Call Output.NewLine(doc, page, gfx)

            Call Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher, at least one of the three options needs to be satisfied:")
            Call Output.NewLine(doc, page, gfx)
            If code = "ACI 318-05" Then
                Call Output.reg(doc, page, gfx, "(Option 3 is included based on 2006 IBC)")
                Call Output.NewLine(doc, page, gfx)
            End If
            Call Output.NewLine(doc, page, gfx)


            Call Output.reg(doc, page, gfx, "Option 1 - Failure of ductile steel anchors governs the shear strength.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Anchor steel: ")
            If indexsteel = 1 Then
                Call Output.reg(doc, page, gfx, "Ductile; ")
            End If
            If indexsteel = 0 Then
                Call Output.reg(doc, page, gfx, "Not Ductile; ")
            End If
            Call Output.reg(doc, page, gfx, "Steel failure governs: ")
            If shearx = Vsax Then
                Call Output.reg(doc, page, gfx, "Yes.")
            End If
            If shearx < Vsax Then
                Call Output.reg(doc, page, gfx, "No.")
            End If
            Call Output.NewLine(doc, page, gfx)
            ' This recomputes the shx_opt1 condition, the exact Vsax equality with ductile steel,
            ' rather than reading the flag.
            If shearx = Vsax And indexsteel = 1 Then
                Call Output.reg(doc, page, gfx, "Option 1 is satisfied.")
            End If
            If shearx < Vsax Or indexsteel = 0 Then
                Call Output.reg(doc, page, gfx, "Option 1 is NOT satisfied")
            End If
            Call Output.NewLine(doc, page, gfx, 2)


            Call Output.reg(doc, page, gfx, "Option 2 - Shear strength exceeds the maximum shear transmitted from attachment.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Maximum shear from attachment: ")
            If Vuxatt = 0 Then
                Call Output.reg(doc, page, gfx, "Not provided. Option 2 cannot be checked.")
            End If
            If Vuxatt > 0 Then
                Call Output.reg(doc, page, gfx, Format(Vuxatt, "#########0.00") & " kips ")
                If shearx >= Vuxatt Then
                    Call Output.regsubreg(doc, page, gfx, "≤ ϕV", "nx")
                    Call Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                    Call Output.NewLine(doc, page, gfx)
                    Call Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                End If
                If shearx < Vuxatt Then
                    Call Output.regsubreg(doc, page, gfx, "> ϕV", "nx")
                    Call Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                    Call Output.NewLine(doc, page, gfx)
                    Call Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                End If
            End If
            Call Output.NewLine(doc, page, gfx, 2)


            Call Output.reg(doc, page, gfx, "Option 3 - 0.4 times the shear strength exceeds the factored shear.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.regsubreg(doc, page, gfx, "0.4ϕV", "nx")
            Call Output.reg(doc, page, gfx, "= " & Format(0.4 * shearx, "#########0.00") & " kips ")
            ' This is the same comparison as the shx_opt3 step, against the direction-selected
            ' q_tot_x.
            If 0.4 * shearx >= q_tot_x Then
                Call Output.under(doc, page, gfx, ">")
                Call Output.regsubreg(doc, page, gfx, " V", "ux")
                Call Output.reg(doc, page, gfx, "(" & Format(q_tot_x, "#########0.00") & " kips).")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Option 3 is satisfied.")
            End If
            If 0.4 * shearx < q_tot_x Then
                Call Output.regsubreg(doc, page, gfx, "< V", "ux")
                Call Output.reg(doc, page, gfx, "(" & Format(q_tot_x, "#########0.00") & " kips).")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Option 3 is NOT satisfied.")
            End If


            Call Output.NewLine(doc, page, gfx, 2)
        End If


        ' The y-shear report mirrors the x section with Vsay, Vuyatt, q_tot_y and the ny
        ' subscript.
        If ifsheary = True Then
            Call Output.CheckLine(doc, page, gfx, 3)
            Call Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN SHEAR (Y-DIRECTION)")
            Call Output.NewLine(doc, page, gfx)

            Call Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher, at least one of the three options needs to be satisfied:")
            Call Output.NewLine(doc, page, gfx)
            If code = "ACI 318-05" Then
                Call Output.reg(doc, page, gfx, "(Option 3 is included based on 2006 IBC)")
                Call Output.NewLine(doc, page, gfx)
            End If

            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Option 1 - Failure of ductile steel anchors governs the shear strength.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Anchor steel: ")
            If indexsteel = 1 Then
                Call Output.reg(doc, page, gfx, "Ductile; ")
            End If
            If indexsteel = 0 Then
                Call Output.reg(doc, page, gfx, "Not Ductile; ")
            End If
            Call Output.reg(doc, page, gfx, "Steel failure governs: ")
            If sheary = Vsay Then
                Call Output.reg(doc, page, gfx, "Yes.")
            End If
            If sheary < Vsay Then
                Call Output.reg(doc, page, gfx, "No.")
            End If
            Call Output.NewLine(doc, page, gfx)
            ' This is the shy_opt1 condition recomputed for the printed verdict.
            If sheary = Vsay And indexsteel = 1 Then
                Call Output.reg(doc, page, gfx, "Option 1 is satisfied.")
            End If
            If sheary < Vsay Or indexsteel = 0 Then
                Call Output.reg(doc, page, gfx, "Option 1 is NOT satisfied")
            End If
            Call Output.NewLine(doc, page, gfx, 2)


            Call Output.reg(doc, page, gfx, "Option 2 - Shear strength exceeds the maximum shear transmitted from attachment.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Maximum shear from attachment: ")
            If Vuyatt = 0 Then
                Call Output.reg(doc, page, gfx, "Not provided. Option 2 cannot be checked.")
            End If
            If Vuyatt > 0 Then
                Call Output.reg(doc, page, gfx, Format(Vuyatt, "#########0.00") & " kips ")
                If sheary >= Vuyatt Then
                    Call Output.regsubreg(doc, page, gfx, "≤ ϕV", "ny")
                    Call Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                    Call Output.NewLine(doc, page, gfx)
                    Call Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                End If
                If sheary < Vuyatt Then
                    Call Output.regsubreg(doc, page, gfx, "> ϕV", "ny")
                    Call Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                    Call Output.NewLine(doc, page, gfx)
                    Call Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                End If
            End If
            Call Output.NewLine(doc, page, gfx, 2)


            Call Output.reg(doc, page, gfx, "Option 3 - 0.4 times the shear strength exceeds the factored shear.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.regsubreg(doc, page, gfx, "0.4ϕV", "ny")
            Call Output.reg(doc, page, gfx, "= " & Format(0.4 * sheary, "#########0.00") & " kips ")

            ' This matches the shy_opt3 test, so the printed verdict follows the flag.
            If 0.4 * sheary >= q_tot_y Then
                Call Output.under(doc, page, gfx, ">")
                Call Output.regsubreg(doc, page, gfx, " V", "uy")
                Call Output.reg(doc, page, gfx, "(" & Format(q_tot_y, "#########0.00") & " kips).")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Option 3 is satisfied.")
            End If
            If 0.4 * sheary < q_tot_y Then
                Call Output.regsubreg(doc, page, gfx, "< V", "uy")
                Call Output.reg(doc, page, gfx, "(" & Format(q_tot_y, "#########0.00") & " kips).")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Option 3 is NOT satisfied.")
            End If

            Call Output.NewLine(doc, page, gfx, 2)

        End If

' Both the WriteOutput skip and normal completion end here.
skipdoc_duct_old:
    End Sub


    ''' <summary>
    ''' A variant in which each direction is checked only when its seismic share exceeds 0.2.
    ''' Tension has three options: steel utilization is highest, strength covers the attachment
    ''' force, or strength covers the overstrength tension. Shear has two options: strength covers
    ''' the attachment force, or it covers the overstrength shear.
    ''' </summary>
    Public Sub Check_Ductility_11(
                                          )
        ' V_over holds the overstrength shear. It is overwritten for y after x is finished, and
        ' recomputed again in the report so the printed value matches the flag step.
        Dim V_over As Single
        Dim ten_opt1 As Integer
        Dim ten_opt2 As Integer
        Dim ten_opt3 As Integer
        Dim shx_opt1 As Integer
        Dim shx_opt2 As Integer
        Dim shy_opt1 As Integer
        Dim shy_opt2 As Integer

        Dim ductcheckten_foc As Integer = 1
        Dim ductcheckshearx_foc As Integer = 1
        Dim ductchecksheary_foc As Integer = 1
        ' passALL is reset here as in the first procedure, so only this call's directions decide
        ' it.
        passALL = 1

        If iftension = True Then
            ' When the seismic share is 0.2 or less, no option is evaluated and ductcheckten_foc
            ' keeps its initial 1. For example, a share of 0.15 leaves the direction passing.
            If T_anchors_seis > 0.2 Then
                ' Steel must strictly exceed the largest of util_duct(2) to (4). For example, 0.8
                ' against 0.6, 0.7 and 0.5 passes, but 0.7 against a maximum of 0.7 does not.
                If indexsteel = 1 And util_duct(1) > Math.Max(Math.Max(util_duct(2), util_duct(3)), util_duct(4)) Then
                    ten_opt1 = 1
                End If
                If Nuatt <> 0 Then
                    ' As in the first procedure, Nuatt must exceed 1 for the ratio test to run,
                    ' and for positive Nuatt the test amounts to tension >= Nuatt.
                    If Nuatt > 1 And tension / Nuatt >= 1 Then
                        ten_opt2 = 1
                    End If
                End If
                ' A zero otension is treated as not set, so it is derived and stored back into
                ' module state. It adds omega times the seismic total (sign flipped) to the
                ' non-seismic share of the factored tension. For example, Tseis_All -4, omega 2.5,
                ' share 0.4 and T_anchors -10 give 10 + 6 = 16.
                If otension = 0 Then
                    otension = -Tseis_All * omega + (1 - T_anchors_seis) * -T_anchors
                End If
                ' Option 3 is tested only when the overstrength tension exceeds the plain factored
                ' tension. Otherwise ten_opt3 stays 0 and the report says the factor was not
                ' provided. With the example value 16 against 10, tension must reach 16.
                If otension > -T_anchors Then
                    If tension >= otension Then
                        ten_opt3 = 1
                    End If
                End If
                ' Any one of the three options keeps the tension direction passing.
                If ten_opt1 + ten_opt2 + ten_opt3 = 0 Then
                    ductcheckten_foc = 0
                End If
            End If
        End If


        ' The shear totals are chosen by direction string exactly as in the first procedure, with
        ' 0 when neither word matches.
        Dim q_tot_x As Single
        If ConcShNew.x_sh_dir = "positive" Then
            q_tot_x = Vxpos_tot
        ElseIf ConcShNew.x_sh_dir = "negative" Then
            q_tot_x = -Vxneg_tot
        End If

        Dim q_tot_y As Single
        If ConcShNew.y_sh_dir = "positive" Then
            q_tot_y = Vypos_tot
        ElseIf ConcShNew.y_sh_dir = "negative" Then
            q_tot_y = -Vyneg_tot
        End If

        If ifshearx = True Then
            ' When the x seismic share is 0.2 or less, the x-direction result stays at its initial
            ' 1 (passing).
            If Vx_anchors_seis > 0.2 Then
                ' The attachment-force test, guarded by Vuxatt > 1, is option 1 for shear in this
                ' procedure, unlike the tension numbering.
                If Vuxatt > 1 And shearx / Vuxatt >= 1 Then
                    shx_opt1 = 1
                End If
                ' Math.Abs is applied only after the sum, so the signs of Vxseis_All and
                ' Vx_anchors still interact inside. For example, 3 times omega 2 plus 0.5 of 6
                ' gives 9.
                V_over = Math.Abs(Vxseis_All * omega + (1 - Vx_anchors_seis) * Vx_anchors)
                ' As with tension, option 2 counts only when the overstrength shear exceeds
                ' q_tot_x. With V_over 9 and q_tot_x 6, shearx must be at least 9.
                If V_over > q_tot_x Then
                    If shearx >= V_over Then
                        shx_opt2 = 1
                    End If
                End If
                ' Only two shear options exist here, so a zero sum of the two flags fails the x
                ' direction.
                If shx_opt1 + shx_opt2 = 0 Then
                    ductcheckshearx_foc = 0
                End If
            End If
        End If

        If ifsheary = True Then
            If Vy_anchors_seis > 0.2 Then
                If Vuyatt > 1 And sheary / Vuyatt >= 1 Then
                    shy_opt1 = 1
                End If
                ' V_over is reused for the y-direction after the x-direction value is no longer
                ' needed.
                V_over = Math.Abs(Vyseis_All * omega + (1 - Vy_anchors_seis) * Vy_anchors)
                If V_over > q_tot_y Then
                    If sheary >= V_over Then
                        shy_opt2 = 1
                    End If
                End If
                ' Failing both y options sets the y result to 0, which then drops passALL.
                If shy_opt1 + shy_opt2 = 0 Then
                    ductchecksheary_foc = 0
                End If
            End If
        End If

        ' Directions skipped by the iftension/ifshear flags or by the 0.2 thresholds keep their
        ' value of 1, so only checked directions can fail passALL.
        If ductcheckten_foc + ductcheckshearx_foc + ductchecksheary_foc < 3 Then
            passALL = 0
        End If

        ' The results are stored before the WriteOutput test, so they are set even when the report
        ' is skipped.
        ductcheckten = ductcheckten_foc
        ductcheckshearx = ductcheckshearx_foc
        ductchecksheary = ductchecksheary_foc


        If WriteOutput = 0 Then
            GoTo skipdoc_duct
        End If

        If iftension = True Then

            ' The report gate repeats the 0.2 threshold, so a direction that was not checked gets
            ' no section text, only the trailing blank lines.
            If T_anchors_seis > 0.2 Then

                Call Output.CheckLine(doc, page, gfx, 4)
                Call Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN TENSION")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher and strength-level earthquake force applied to anchors exceeds 20 percent of the total factored anchor force, at least one of the three options needs to be satisfied:")
                Call Output.NewLine(doc, page, gfx, 2)


                Call Output.CheckLine(doc, page, gfx, 3)
                Call Output.reg(doc, page, gfx, "Option 1 - Strength utilization of ductile steel anchors higher than strength utilization of concrete failure mechanisms.")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Anchor steel: ")
                If indexsteel = 1 Then
                    Call Output.reg(doc, page, gfx, "Ductile; ")
                End If
                If indexsteel = 0 Then
                    Call Output.reg(doc, page, gfx, "Not Ductile; ")
                End If

                ' conc_higher becomes 1 when any concrete utilization exceeds the steel utilization,
                ' and the report then answers "No".
                Dim conc_higher As Integer = 0
                ' Each concrete entry is compared with steel separately, and a single larger one
                ' is enough to set the flag.
                If util_duct(1) < util_duct(2) Then conc_higher = 1
                If util_duct(1) < util_duct(3) Then conc_higher = 1
                If util_duct(1) < util_duct(4) Then conc_higher = 1

                Call Output.reg(doc, page, gfx, "Steel anchor has highest strength utilization: ")
                If conc_higher = 0 Then
                    Call Output.reg(doc, page, gfx, "Yes.")
                End If
                If conc_higher = 1 Then
                    Call Output.reg(doc, page, gfx, "No.")
                End If

                If conc_higher = 1 Or indexsteel = 0 Then
                    Call Output.reg(doc, page, gfx, "Option 1 is NOT satisfied.")
                End If

                ' The satisfied message appends the section text held in secD3343a3a6, and it
                ' requires ductile steel as well as steel utilization not being exceeded.
                If conc_higher = 0 And indexsteel = 1 Then
                    Call Output.reg(doc, page, gfx, "Option 1 is satisfied, provided the conditions set forth in " & secD3343a3a6 & _
                                    ", as applicable, are also met.")
                End If

                Call Output.NewLine(doc, page, gfx, 2)


                Call Output.reg(doc, page, gfx, "Option 2 - Tension strength exceeds the maximum tension transmitted from attachment.")
                Call Output.NewLine(doc, page, gfx)

                Call Output.reg(doc, page, gfx, "Maximum tension from attachment: ")

                If Nuatt = 0 Then
                    Call Output.reg(doc, page, gfx, "Not provided. Option 2 cannot be checked.")
                End If
                ' The attachment force is printed with units, and the ≤ or > symbol follows the
                ' same tension >= Nuatt comparison used for the flag.
                If Nuatt > 0 Then
                    Call Output.reg(doc, page, gfx, Format(Nuatt, "#########0.00") & " kips ")

                    If tension >= Nuatt Then
                        Call Output.regsubreg(doc, page, gfx, "≤ ϕN", "n")
                        Call Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                    End If
                    If tension < Nuatt Then
                        Call Output.regsubreg(doc, page, gfx, "> ϕN", "n")
                        Call Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                    End If

                End If
                Call Output.NewLine(doc, page, gfx, 2)

                Call Output.reg(doc, page, gfx, "Option 3 - Tension strength exceeds the factored tension with overstrength.")
                Call Output.NewLine(doc, page, gfx)
                ' This uses the same test as the flag step, so the printed verdict matches ten_opt3 for
                ' the same otension.
                If otension <= -T_anchors Then
                    Call Output.reg(doc, page, gfx, "Overstrength factor not provided. Option 3 cannot be checked.")
                End If
                ' When otension is above -T_anchors, both the value and the comparison printed
                ' here come from the otension stored during the flag step.
                If otension > -T_anchors Then
                    Call Output.reg(doc, page, gfx, "factored tension with overstrength = " & Format(otension, "#########0.00") & " kips ")

                    If tension >= otension Then
                        Call Output.regsubreg(doc, page, gfx, "≤ ϕN", "n")
                        Call Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 3 is satisfied.")
                    End If
                    If tension < otension Then
                        Call Output.regsubreg(doc, page, gfx, "> ϕN", "n")
                        Call Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 3 is NOT satisfied.")
                    End If
                End If
            End If
            ' This blank-line call sits outside the threshold block, so it runs for every
            ' requested tension direction.
            Call Output.NewLine(doc, page, gfx, 2)

        End If

        If ifshearx = True Then
            ' The x-shear report mirrors the flag step: attachment force as option 1, overstrength
            ' shear as option 2.
            If Vx_anchors_seis > 0.2 Then
                Call Output.CheckLine(doc, page, gfx, 4)
                Call Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN SHEAR (X-DIRECTION)")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher and strength-level earthquake force applied to anchors exceeds 20 percent of the total factored anchor force, at least one of the two options needs to be satisfied:")
                Call Output.NewLine(doc, page, gfx, 2)


                Call Output.reg(doc, page, gfx, "Option 1 - Shear strength exceeds the maximum shear transmitted from attachment.")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Maximum shear from attachment: ")
                If Vuxatt = 0 Then
                    Call Output.reg(doc, page, gfx, "Not provided. Option 1 cannot be checked.")
                End If
                If Vuxatt > 0 Then
                    Call Output.reg(doc, page, gfx, Format(Vuxatt, "#########0.00") & " kips ")

                    If shearx >= Vuxatt Then
                        Call Output.regsubreg(doc, page, gfx, "≤ ϕV", "nx")
                        Call Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 1 is satisfied.")
                    End If
                    If shearx < Vuxatt Then
                        Call Output.regsubreg(doc, page, gfx, "> ϕV", "nx")
                        Call Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 1 is NOT satisfied.")
                    End If
                End If

                Call Output.NewLine(doc, page, gfx, 2)


                Call Output.reg(doc, page, gfx, "Option 2 - Shear strength exceeds the factored shear with overstrength.")
                Call Output.NewLine(doc, page, gfx)

                ' V_over is recomputed with the same formula as the flag step so that the printed
                ' value and verdict match shx_opt2.
                V_over = Math.Abs(Vxseis_All * omega + (1 - Vx_anchors_seis) * Vx_anchors)
                ' When V_over does not exceed q_tot_x, the report prints the not-provided message,
                ' matching shx_opt2 staying 0.
                If V_over <= q_tot_x Then
                    Call Output.reg(doc, page, gfx, "Overstrength factor not provided. Option 2 cannot be checked.")
                End If
                If V_over > q_tot_x Then

                    Call Output.reg(doc, page, gfx, "factored shear with overstrength = " & Format(V_over, "#########0.00") & " kips ")
                    If shearx >= V_over Then
                        Call Output.regsubreg(doc, page, gfx, "≤ ϕV", "nx")
                        Call Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 2 is satisfied.")

                    End If
                    If shearx < V_over Then
                        Call Output.regsubreg(doc, page, gfx, "> ϕV", "nx")
                        Call Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                    End If
                End If
            End If
            ' As with tension, this spacing runs whenever x shear is requested, even below the
            ' threshold.
            Call Output.NewLine(doc, page, gfx, 2)

        End If


        If ifsheary = True Then
            ' The y-shear report is written only above the same 0.2 threshold used for shy_opt1
            ' and shy_opt2.
            If Vy_anchors_seis > 0.2 Then
                Call Output.CheckLine(doc, page, gfx, 4)
                Call Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN SHEAR (Y-DIRECTION)")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher and strength-level earthquake force applied to anchors exceeds 20 percent of the total factored anchor force, at least one of the two options needs to be satisfied:")
                Call Output.NewLine(doc, page, gfx, 2)


                Call Output.reg(doc, page, gfx, "Option 1 - Shear strength exceeds the maximum shear transmitted from attachment.")
                Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Maximum shear from attachment: ")
                If Vuyatt = 0 Then
                    Call Output.reg(doc, page, gfx, "Not provided. Option 1 cannot be checked.")
                End If
                If Vuyatt > 0 Then
                    Call Output.reg(doc, page, gfx, Format(Vuyatt, "#########0.00") & " kips ")

                    If sheary >= Vuyatt Then
                        Call Output.regsubreg(doc, page, gfx, "≤ ϕV", "ny")
                        Call Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 1 is satisfied.")
                    End If
                    If sheary < Vuyatt Then
                        Call Output.regsubreg(doc, page, gfx, "> ϕV", "ny")
                        Call Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 1 is NOT satisfied.")
                    End If
                End If

                Call Output.NewLine(doc, page, gfx, 2)

                Call Output.reg(doc, page, gfx, "Option 2 - Shear strength exceeds the factored shear with overstrength.")
                Call Output.NewLine(doc, page, gfx)
                ' V_over is recomputed with the same formula as the flag step so that the printed
                ' value and verdict match shy_opt2.
                V_over = Math.Abs(Vyseis_All * omega + (1 - Vy_anchors_seis) * Vy_anchors)

                ' This mirrors the flag-step condition, where a V_over at or below q_tot_y leaves
                ' shy_opt2 at 0.
                If V_over <= q_tot_y Then
                    Call Output.reg(doc, page, gfx, "Overstrength factor not provided. Option 2 cannot be checked.")
                End If

                If V_over > q_tot_y Then

                    Call Output.reg(doc, page, gfx, "factored shear with overstrength = " & Format(V_over, "#########0.00") & " kips ")

                    ' The satisfied branch uses the same sheary >= V_over test that set shy_opt2.
                    If sheary >= V_over Then
                        Call Output.regsubreg(doc, page, gfx, "≤ ϕV", "ny")
                        Call Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                    End If
                    If sheary < V_over Then
                        Call Output.regsubreg(doc, page, gfx, "> ϕV", "ny")
                        Call Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                        Call Output.NewLine(doc, page, gfx)
                        Call Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                    End If
                End If
            End If

        End If


' Both the WriteOutput skip and normal completion end here.
skipdoc_duct:
    End Sub
End Module
