' Picks the governing failure mode for each active load direction (tension, shear in X, shear in
' Y) as the position of the largest value in that direction's utilization array, and maps it to
' the matching design strength held in module-level globals. Check_Strength runs in one of two
' passes chosen by WriteOutput. With 0 it only stores the governing strengths, ratios and combined
' interaction value in globals. With 1 it repeats the selection, derives the factored demands and
' writes a strength summary to both the full and the simplified PDF documents through the Output
' module. The fail-mode and demand fields carry values from the computing steps to the printing
' steps of the same call, and at the end of pass 1 the simplified document is emptied and rebuilt
' from project information and charts.
Imports System.Data.OleDb
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Module Strength




    ''' <summary>
    ''' Factored demands recovered in the printing pass as utilization times strength. They are set
    ''' only for active directions and otherwise keep whatever an earlier call left.
    ''' </summary>
    Dim demandVx As Single
    Dim demandVy As Single
    Dim demandTen As Single

    ''' <summary>
    ''' Position of the governing entry in each utilization array. As module fields they persist
    ''' between calls and are overwritten whenever the matching load flag is set.
    ''' </summary>
    Dim tenfailmode As Single = 10
    Dim shearxfailmode As Single = 10
    Dim shearyfailmode As Single = 10

    Public Sub Check_Strength()

        ' Candidate tension strengths, offset by one from the utilization array: position k of
        ' util_strength pairs with position k-1 here. The fourth entry depends on an exact match
        ' of the form's anchor type text: Ta for "Adhesive", Tpn for anything else.
        Dim tensiontable() As Double
        If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
            tensiontable = {Tsa, Tcb, Tsb, Ta}   'strength
        Else
            tensiontable = {Tsa, Tcb, Tsb, Tpn}   'strength
        End If

        ' Shear strengths for X and Y, with the same one-position offset against util_xstrength
        ' and util_ystrength.
        Dim sheartable() As Double
        sheartable = {VcbgX, Vsax, Vcpx}

        Dim sheartabley() As Double
        sheartabley = {VcbgY, Vsay, Vcpy}


        ' Calculation-only pass: nothing is drawn, and results go to globals.
        If WriteOutput = 0 Then

            ' Counts active load directions; more than one means a combined interaction check
            ' applies.
            Dim n_loads As Integer = 0


            If iftension = True Then
                ' IndexOf returns the first position holding the maximum, so ties go to the
                ' earlier failure mode. Example: util_strength = {0.1, 0.4, 0.9, 0.9, 0.2} gives
                ' tenfailmode = 2.
                tenfailmode = util_strength.ToList().IndexOf(util_strength.Max)

                If AnchorProperties.AnchorType_Combo.Text = "Adhesive" And Nusust > 0 Then
                    Dim dummy As Object = Nusust / Tbasus
                End If

                ' With tenfailmode = 2 from that example, tension = tensiontable(1) = Tcb. The
                ' offset requires the maximum to sit at position 1 to 4 for tension; a maximum at
                ' position 0 would give index -1, which is out of range.
                tension = tensiontable(tenfailmode - 1)

                n_loads = n_loads + 1

            End If


            ' Same selection for X shear; sheartable has three entries, so the governing position
            ' must lie between 1 and 3.
            If ifshearx = True Then
                shearxfailmode = util_xstrength.ToList().IndexOf(util_xstrength.Max)
                shearx = sheartable(shearxfailmode - 1)
                n_loads = n_loads + 1
            End If

            If ifsheary = True Then
                shearyfailmode = util_ystrength.ToList().IndexOf(util_ystrength.Max)
                sheary = sheartabley(shearyfailmode - 1)
                n_loads = n_loads + 1
            End If


            If n_loads > 1 Then
                ' The exponent 1.67 approximates the 5/3 printed in the report. All three arrays'
                ' maxima enter the sum whichever directions are active. Example: maxima 0.6, 0.5
                ' and 0 give about 0.43 + 0.31 + 0 = 0.74.
                interaction = Math.Pow(util_strength.Max, 1.67) + Math.Pow(util_xstrength.Max, 1.67) + Math.Pow(util_ystrength.Max, 1.67)
            Else
                ' -1 marks that no combined check applies, since a single load direction has
                ' nothing to interact with.
                interaction = -1
            End If

            ' These ratios are stored only in the calculation pass; the printing pass leaves them
            ' as they were.
            T_ratio = util_strength.Max
            Vx_ratio = util_xstrength.Max
            Vy_ratio = util_ystrength.Max

            ' Overall governing utilization across the three directions; maxima 0.74, 0.5 and 0.3
            ' give 0.74.
            utilmax = Math.Max(Math.Max(util_strength.Max, util_xstrength.Max), util_ystrength.Max)


            ' Largest value of the ductility utilization array, also updated only in this pass.
            utilductmax = util_duct.Max
        End If

        ' Reporting pass: repeats the selection, then draws to both PDFs. Each line is written
        ' twice, once to the simplified document (simpdoc, simppage, simp_gfx) and once to the
        ' full one (doc, page, gfx), each with its own line breaks.
        If WriteOutput = 1 Then


            Dim n_loads As Integer = 0

            If iftension = True Then
                tenfailmode = util_strength.ToList().IndexOf(util_strength.Max)

                If AnchorProperties.AnchorType_Combo.Text = "Adhesive" And Nusust > 0 Then
                    Dim dummy As Object = Nusust / Tbasus
                End If

                ' Multiplying the governing utilization by its strength gives back the demand, and
                ' Abs keeps it positive for display. Example: utilization 0.8 against 12.50 kips
                ' gives demandTen = 10.00 kips.
                demandTen = Math.Abs(util_strength(tenfailmode) * tensiontable(tenfailmode - 1))

                n_loads = n_loads + 1

            End If


            If ifshearx = True Then
                shearxfailmode = util_xstrength.ToList().IndexOf(util_xstrength.Max)
                ' Same recovery for shear; demandVx and demandVy become the numerators shown on
                ' the interaction line.
                demandVx = Math.Abs(util_xstrength(shearxfailmode) * sheartable(shearxfailmode - 1))
                n_loads = n_loads + 1
            End If

            If ifsheary = True Then
                shearyfailmode = util_ystrength.ToList().IndexOf(util_ystrength.Max)
                demandVy = Math.Abs(util_ystrength(shearyfailmode) * sheartabley(shearyfailmode - 1))
                n_loads = n_loads + 1
            End If


            If n_loads > 1 Then
                interaction = Math.Pow(util_strength.Max, 1.67) + Math.Pow(util_xstrength.Max, 1.67) + Math.Pow(util_ystrength.Max, 1.67)
            Else
                interaction = -1
            End If


            ' Recomputed so the report uses current maxima; the stored ratios and utilductmax are
            ' not refreshed in this pass.
            utilmax = Math.Max(Math.Max(util_strength.Max, util_xstrength.Max), util_ystrength.Max)


            Output.simp_NewLine(simpdoc, simppage, simp_gfx)


            If N = 1 Then
                Output.simp_bold(simpdoc, simppage, simp_gfx, "SUMMARY OF STRENGTH CALCULATIONS OF THE ANCHOR")
            Else
                Output.simp_bold(simpdoc, simppage, simp_gfx, "SUMMARY OF STRENGTH CALCULATIONS OF THE ANCHOR GROUP")
            End If

            Output.simp_NewLine(simpdoc, simppage, simp_gfx)

            Output.NewLine(doc, page, gfx)
            Output.CheckLine(doc, page, gfx, 4)

            If N = 1 Then
                Output.bold(doc, page, gfx, "SUMMARY OF STRENGTH CALCULATIONS OF THE ANCHOR")
            Else
                Output.bold(doc, page, gfx, "SUMMARY OF STRENGTH CALCULATIONS OF THE ANCHOR GROUP")
            End If

            Output.NewLine(doc, page, gfx, 2)


            If iftension = True Then

                Output.simp_reg(simpdoc, simppage, simp_gfx, "Tension: ")
                Output.reg(doc, page, gfx, "Tension: ")

                ' Reassigned from the mode chosen in this pass, so the printed strength matches
                ' the one used to derive demandTen.
                tension = tensiontable(tenfailmode - 1)

                ' Only positive strengths print as numbers; a strength of exactly zero leaves the
                ' "Tension: " label with nothing after it.
                If tension > 0 Then

                    Output.simp_reg(simpdoc, simppage, simp_gfx, Format(tension, "###########0.00") & " kips")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.reg(doc, page, gfx, Format(tension, "###########0.00") & " kips")
                    Output.NewLine(doc, page, gfx)

                End If

                ' A negative strength is reported as coming from failure modes that could not all
                ' be evaluated.
                If tension < 0 Then
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "Could not be determined. Not all failure modes could be evaluated.")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.reg(doc, page, gfx, "Could not be determined. Not all failure modes could be evaluated.")
                    Output.NewLine(doc, page, gfx)

                    ' When PlateCalculations.T_anchors is negative the method returns here, so in
                    ' that call there is no shear output, no interaction block, no rebuild of the
                    ' simplified document and no clearing of the tables.
                    If -PlateCalculations.T_anchors > 0 Then Exit Sub

                End If

                ' Sustained-tension check for adhesive anchors, run only when the sustained demand
                ' Nusust is positive; it compares Tbasus against Nusust and prints a verdict in
                ' each report.
                If AnchorProperties.AnchorType_Combo.Text = "Adhesive" And Nusust > 0 Then

                    Output.reg(doc, page, gfx, "Strength of a single anchor againsts sustained tension = 0.55 ϕ (0.4")
                    Output.regsubreg(doc, page, gfx, "N", "ba")
                    Output.reg(doc, page, gfx, ") = " & Format(Tbasus, "#####0.00") & " kips")
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "Strength of a single anchor againsts sustained tension = 0.55 ϕ (0.4")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "N", "ba")
                    Output.simp_reg(simpdoc, simppage, simp_gfx, ") = " & Format(Tbasus, "#####0.00") & " kips")

                    ' Equal values pass. The full report draws the relation with Output.under and
                    ' ">", while the simplified one writes the "≥" character directly; the two
                    ' also differ in the number of dots before OK.
                    If Tbasus >= Nusust Then
                        Output.under(doc, page, gfx, ">")
                        Output.regsubreg(doc, page, gfx, " N", "ua,s")
                        Output.reg(doc, page, gfx, " ....OK")
                        Output.NewLine(doc, page, gfx)
                    End If
                    If Tbasus < Nusust Then
                        Output.regsubreg(doc, page, gfx, "< N", "ua,s")
                        Output.reg(doc, page, gfx, " ....NOT OK")
                        Output.NewLine(doc, page, gfx)
                    End If


                    If Tbasus >= Nusust Then
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "≥")
                        Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " N", "ua,s")
                        Output.simp_reg(simpdoc, simppage, simp_gfx, " ......OK")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                    End If
                    If Tbasus < Nusust Then
                        Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "< N", "ua,s")
                        Output.simp_reg(simpdoc, simppage, simp_gfx, " ......NOT OK")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                    End If

                End If

            End If

            ' Shear strengths are printed without the sign test used for tension, so a negative
            ' value appears as a negative number.
            If ifshearx = True Then

                Output.simp_reg(simpdoc, simppage, simp_gfx, "Shear in X-direction: ")
                Output.reg(doc, page, gfx, "Shear in X-direction: ")

                ' Same reassignment as for tension, keeping shearx consistent with demandVx.
                shearx = sheartable(shearxfailmode - 1)

                Output.simp_reg(simpdoc, simppage, simp_gfx, Format(shearx, "###########0.00") & " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                Output.reg(doc, page, gfx, Format(shearx, "###########0.00") & " kips")
                Output.NewLine(doc, page, gfx)

            End If


            If ifsheary = True Then

                Output.simp_reg(simpdoc, simppage, simp_gfx, "Shear in Y-direction: ")
                Output.reg(doc, page, gfx, "Shear in Y-direction: ")

                sheary = sheartabley(shearyfailmode - 1)

                Output.simp_reg(simpdoc, simppage, simp_gfx, Format(sheary, "###########0.00") & " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                Output.reg(doc, page, gfx, Format(sheary, "###########0.00") & " kips")
                Output.NewLine(doc, page, gfx)

            End If


            ' This condition holds exactly when n_loads > 1, so interaction is never -1 inside this
            ' block.
            If (iftension And ifshearx) Or (iftension And ifsheary) Or (ifshearx And ifsheary) Then


                ' Interaction block: a symbolic formula line, then the same terms with numbers
                ' substituted, then the total and its verdict.
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "Interaction: ")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                Output.NewLine(doc, page, gfx)
                Output.reg(doc, page, gfx, "Interaction: ")
                Output.NewLine(doc, page, gfx)

                ' Testing all three directions first means the two-direction branches below are
                ' reached only with exactly two flags set, since the outer condition guarantees at
                ' least two.
                If iftension And ifshearx And ifsheary Then

                    ' The 125 shift indents the formula under the "Interaction:" label; each
                    ' document gets its own shift call before it is written to.
                    Output.simp_shift_x(125)
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "[N", "ua")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕN", "n")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                    Output.shift_x(125)
                    Output.regsubreg(doc, page, gfx, "[N", "ua")
                    Output.regsubreg(doc, page, gfx, "/ ϕN", "n")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")

                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uax")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "nx")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                    Output.regsubreg(doc, page, gfx, "+ [V", "uax")
                    Output.regsubreg(doc, page, gfx, "/ ϕV", "nx")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")

                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uay")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "ny")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsubreg(doc, page, gfx, "+ [V", "uay")
                    Output.regsubreg(doc, page, gfx, "/ ϕV", "ny")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")
                    Output.NewLine(doc, page, gfx)

                    ' Second line: each term is shown as demand over strength, which equals the
                    ' absolute governing utilization of that direction.
                    Output.simp_shift_x(125)
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "=")
                    Output.shift_x(125)
                    Output.reg(doc, page, gfx, "=")

                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "[" & Format(demandTen, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                    Output.regsupreg(doc, page, gfx, "[" & Format(demandTen, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")

                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(demandVx, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                    Output.regsupreg(doc, page, gfx, " + [" & Format(demandVx, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(demandVy, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsupreg(doc, page, gfx, " + [" & Format(demandVy, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                    Output.NewLine(doc, page, gfx)

                ElseIf iftension And ifshearx Then

                    ' Tension with X shear only; same layout as the three-term case without the Y
                    ' term.
                    Output.simp_shift_x(125)
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "[N", "ua")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕN", "n")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                    Output.shift_x(125)
                    Output.regsubreg(doc, page, gfx, "[N", "ua")
                    Output.regsubreg(doc, page, gfx, "/ ϕN", "n")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")

                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uax")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "nx")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsubreg(doc, page, gfx, "+ [V", "uax")
                    Output.regsubreg(doc, page, gfx, "/ ϕV", "nx")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")
                    Output.NewLine(doc, page, gfx)

                    Output.simp_shift_x(125)
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "=")
                    Output.shift_x(125)
                    Output.reg(doc, page, gfx, "=")

                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "[" & Format(demandTen, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                    Output.regsupreg(doc, page, gfx, "[" & Format(demandTen, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(demandVx, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsupreg(doc, page, gfx, " + [" & Format(demandVx, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                    Output.NewLine(doc, page, gfx)

                ElseIf iftension And ifsheary Then

                    ' Tension with Y shear only; same layout without the X term.
                    Output.simp_shift_x(125)
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "[N", "ua")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕN", "n")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                    Output.shift_x(125)
                    Output.regsubreg(doc, page, gfx, "[N", "ua")
                    Output.regsubreg(doc, page, gfx, "/ ϕN", "n")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")

                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uay")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "ny")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsubreg(doc, page, gfx, "+ [V", "uay")
                    Output.regsubreg(doc, page, gfx, "/ ϕV", "ny")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")
                    Output.NewLine(doc, page, gfx)

                    Output.simp_shift_x(125)
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "=")
                    Output.shift_x(125)
                    Output.reg(doc, page, gfx, "=")

                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "[" & Format(demandTen, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                    Output.regsupreg(doc, page, gfx, "[" & Format(demandTen, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(demandVy, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsupreg(doc, page, gfx, " + [" & Format(demandVy, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                    Output.NewLine(doc, page, gfx)

                ElseIf ifshearx And ifsheary Then

                    ' Both shears without tension; the formula starts directly with the X shear
                    ' term.
                    Output.simp_shift_x(125)
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "[V", "uax")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "nx")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                    Output.shift_x(125)
                    Output.regsubreg(doc, page, gfx, "[V", "uax")
                    Output.regsubreg(doc, page, gfx, "/ ϕV", "nx")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")

                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uay")
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "ny")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsubreg(doc, page, gfx, "+ [V", "uay")
                    Output.regsubreg(doc, page, gfx, "/ ϕV", "ny")
                    Output.regsupreg(doc, page, gfx, "]", "5/3")
                    Output.NewLine(doc, page, gfx)

                    Output.simp_shift_x(125)
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "=")
                    Output.shift_x(125)
                    Output.reg(doc, page, gfx, "=")

                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "[" & Format(demandVx, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                    Output.regsupreg(doc, page, gfx, "[" & Format(demandVx, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                    Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(demandVy, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.regsupreg(doc, page, gfx, " + [" & Format(demandVy, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                    Output.NewLine(doc, page, gfx)

                End If


                ' The total printed is the interaction computed earlier in this pass, rounded to
                ' two decimals by "#0.00".
                Output.simp_shift_x(125)

                Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(interaction, "#0.00"))
                Output.shift_x(125)
                Output.reg(doc, page, gfx, "= " & Format(interaction, "#0.00"))

                ' The limit is inclusive, so an interaction of exactly 1 reads OK. Example: 0.74
                ' prints "= 0.74 ......OK".
                If interaction <= 1 Then

                    Output.simp_reg(simpdoc, simppage, simp_gfx, " ......OK")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.reg(doc, page, gfx, " ......OK")
                    Output.NewLine(doc, page, gfx, 2)

                End If


                ' Above 1 reads NOT OK; together with the test above every value gets a verdict.
                If interaction > 1 Then

                    Output.simp_reg(simpdoc, simppage, simp_gfx, " ......NOT OK")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                    Output.reg(doc, page, gfx, " ......NOT OK")
                    Output.NewLine(doc, page, gfx, 2)

                End If

            End If

            'END OF SUMMARY OUTPUT


            Output.NewLine(doc, page, gfx)
            Dim ns As Single


            ' PageCount is read once before the loop because each removal shrinks it, and removing
            ' index 0 every time works because the remaining pages shift down. Afterwards the
            ' simplified document has no pages, so everything written to it so far, including this
            ' summary, is dropped.
            ns = simpdoc.PageCount
            For s = 0 To ns - 1
                simpdoc.Pages.RemoveAt(0)
            Next

            ' The simplified report restarts on a fresh page headed by project information.
            Output.simp_NewPage()
            Output.simpAddpage(simpdoc, simppage, simp_gfx)
            Output.simp_bold(simpdoc, simppage, simp_gfx, "PROJECT INFORMATION")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)

            ' indexb above 3 selects a description built from company, family and ESR; otherwise
            ' the anchor type text from the form is shown.
            If indexb > 3 Then

                Output.simp_reg(simpdoc, simppage, simp_gfx, "Anchor Family: " & company & ", " & family & ",  " & ESR)
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

            Else

                Output.simp_reg(simpdoc, simppage, simp_gfx, "Anchor Type: " & AnchorProperties.AnchorType_Combo.Text)
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

            End If
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)

            ' Charts are drawn in the "simple" style into the simplified document in this order:
            ' bar chart, splitting summary, interaction chart.
            Output.barchart(simpdoc, simppage, simp_gfx, "simple")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            Output.SplittingSummary(simpdoc, simppage, simp_gfx, "simple")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            Output.interactionchart(simpdoc, simppage, simp_gfx, "simple")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)


            ' The ductility chart is added only when SDCat equals the exact text "C or higher".
            If SDCat = "C or higher" Then
                Output.ductilitychart(simpdoc, simppage, simp_gfx, "simple")
            End If

        End If


        ' Zeroes the three local tables; they are rebuilt from the globals at the start of every
        ' call, and this step is skipped when the method returns early.
        Array.Clear(tensiontable, 0, tensiontable.Length)
        Array.Clear(sheartable, 0, sheartable.Length)
        Array.Clear(sheartabley, 0, sheartabley.Length)


    End Sub

End Module
