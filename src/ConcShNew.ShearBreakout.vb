Partial Public Module ConcShNew

    ''' <summary>
    ''' Checks concrete breakout in shear for each loaded shear direction. Both senses of the
    ''' direction and every line of anchors counted from the loaded edge are tried: line k keeps
    ''' the anchors behind the k - 1 lines nearest that edge, which then take the whole shear. The
    ''' case with the highest utilization governs and sets VcbgX/VcbgY, util_xstrength(1) and
    ''' util_ystrength(1), the shear direction, the loaded anchor count and most loaded anchor, and
    ''' ca1out, lineout and prntshearBO_x for the breakout sketch. With anchor reinforcement for
    ''' shear (D629x/D629y "Yes") its design strength stands in for the breakout strength.
    ''' </summary>
    Public Sub ShearBreakout()
        Dim axy, k, nk As Integer
        Dim dirs() As String
        Dim ugov As Single
        Dim govdir(2) As String, govline(2) As Integer

        ' Both capacities and both ratios start at zero, so a direction that is skipped for lack
        ' of shear reports zero in the output below.
        VcbgX = 0 : VcbgY = 0
        ' The label is also set inside ConcSh11, but it is set here as well so the report headings
        ' have it when no breakout case runs. Mid(CHARVcb, 2) gives the subscript "cb" or "cbg".
        CHARVcb = "Vcb"
        If N > 1 Then CHARVcb = "Vcbg"
        util_xstrength(1) = 0 : util_ystrength(1) = 0

        For axy = 1 To 2
            If axy = 1 And ifshearx = False Then Continue For
            If axy = 2 And ifsheary = False Then Continue For
            ' With anchor reinforcement the breakout cases are never run for this direction. The
            ' sense comes from the sign of the total shear, and a zero total counts as positive.
            If axy = 1 And D629x = "Yes" Then
                VcbgX = Vcb629x
                util_xstrength(1) = Math.Abs(Vuxtot) / Vcb629x
                If Vuxtot >= 0 Then x_sh_dir = "positive" Else x_sh_dir = "negative"
                Continue For
            End If
            If axy = 2 And D629y = "Yes" Then
                VcbgY = Vcb629y
                util_ystrength(1) = Math.Abs(Vuytot) / Vcb629y
                If Vuytot >= 0 Then y_sh_dir = "positive" Else y_sh_dir = "negative"
                Continue For
            End If

            ' x shear is checked line by line across the columns and y shear across the rows, so
            ' nk is the number of candidate lines for BreakoutCase.
            If axy = 1 Then dirs = {"xpos", "xneg"} : nk = NCOL Else dirs = {"ypos", "yneg"} : nk = NROW
            ' These defaults stand if no case ever beats ugov, for example when every ratio is
            ' NaN. The first line of the positive sense is then reported.
            govdir(axy) = dirs(0) : govline(axy) = 1
            ' Ratios are never negative, so the first real ratio always replaces -1. Because the
            ' test is strict, the earliest case wins a tie: xpos before xneg, and lower k before
            ' higher.
            ugov = -1
            For Each dr As String In dirs
                For k = 1 To nk
                    BreakoutCase(dr, k)
                    ' A NaN ratio (no anchor loaded in that sense) never passes this test.
                    If util_V > ugov Then ugov = util_V : govdir(axy) = dr : govline(axy) = k
                Next
            Next

            ' Running the governing case again leaves its values in the module fields.
            BreakoutCase(govdir(axy), govline(axy))
            ' Counts the loaded anchors of the governing sub-group with the same sign tests as
            ' shear_torsion, where a zero component counts only for the positive sense. Slot 0 of
            ' anchshearBO is unused.
            Dim cnt As Integer = 0
            For I As Integer = 1 To anchshearBO.Count - 1
                If govdir(axy) = "xpos" And anchshearBO(I).V_x >= 0 Then cnt = cnt + 1
                If govdir(axy) = "xneg" And anchshearBO(I).V_x < 0 Then cnt = cnt + 1
                If govdir(axy) = "ypos" And anchshearBO(I).V_y >= 0 Then cnt = cnt + 1
                If govdir(axy) = "yneg" And anchshearBO(I).V_y < 0 Then cnt = cnt + 1
            Next
            If axy = 1 Then
                VcbgX = Vcb_gov
                util_xstrength(1) = util_V
                If govdir(axy) = "xpos" Then x_sh_dir = "positive" Else x_sh_dir = "negative"
                Vx_act_anchs = cnt
                ' Max_anc_Vx keeps its sign, so it is negative when the governing sense is xneg.
                Max_anc_Vx = Vx_max_temp
                Vx_max_anch_id = Vx_max_temp_id
                ' CA11 here is the module field that the governing rerun of shear_torsion left
                ' behind. The ConcSh11 parameter of the same name does not touch it.
                ca1out = CA11
                lineout = govline(axy)
                ' The copy is taken now because the Y pass and the report rerun call ReDim on
                ' anchshearBO again.
                prntshearBO_x = CType(anchshearBO.Clone(), strAnchors())
                zero_zero_X = False
                ' The coordinates are compared exactly. Only the X pass sets this flag.
                For I As Integer = 1 To anchshearBO.Count - 1
                    If anchshearBO(I).x = 0 And anchshearBO(I).y = 0 Then zero_zero_X = True
                Next
            Else
                VcbgY = Vcb_gov
                util_ystrength(1) = util_V
                If govdir(axy) = "ypos" Then y_sh_dir = "positive" Else y_sh_dir = "negative"
                Vy_act_anchs = cnt
                Max_anc_Vy = Vy_max_temp
                Vy_max_anch_id = Vy_max_temp_id
                prntshearBO_y = CType(anchshearBO.Clone(), strAnchors())
            End If
        Next

        ' With WriteOutput = 0 only the results above are kept. The report is written to both the
        ' simplified and the detailed document.
        If WriteOutput = 0 Then Exit Sub
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "5. CONCRETE BREAKOUT STRENGTH OF ANCHOR IN SHEAR, ")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", Mid(CHARVcb, 2))
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)

        Output.NewLine(doc, page, gfx, 1)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "5. CONCRETE BREAKOUT STRENGTH OF ANCHOR IN SHEAR, ")
        Output.bold_regsubreg(doc, page, gfx, "ϕV", Mid(CHARVcb, 2))
        Output.NewLine(doc, page, gfx, 2)

        ' The second pass over the directions only prints. It uses the strengths and ratios stored
        ' by the first pass, and govdir/govline tell it which case to rerun.
        For axy = 1 To 2
            Dim dname As String = "X"
            If axy = 2 Then dname = "Y"
            Output.CheckLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "Shear in " & dname & "-Direction")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "------------------------------------------------")
            Output.NewLine(doc, page, gfx, 1)
            If (axy = 1 And ifshearx = False) Or (axy = 2 And ifsheary = False) Then
                Output.reg(doc, page, gfx, "No applied shear in " & dname & "-direction; concrete breakout strength calculation of anchor in shear for " & dname & "-direction is skipped.")
                Output.NewLine(doc, page, gfx, 2)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in " & dname & "-direction; concrete breakout strength calculation of anchor in shear for " & dname & "-direction is skipped.")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                Continue For
            End If
            ' Vcbg holds either the anchor reinforcement strength or the governing breakout
            ' strength stored in the first pass.
            Dim Vcbg As Single = VcbgX, util As Single = util_xstrength(1)
            If axy = 2 Then Vcbg = VcbgY : util = util_ystrength(1)

            If (axy = 1 And D629x = "Yes") Or (axy = 2 And D629y = "Yes") Then
                Output.reg(doc, page, gfx, "Anchor reinforcement for shear is provided. Its design strength is used:")
                Output.NewLine(doc, page, gfx, 1)
            Else
                ' Rerunning the governing case is needed here. Without it, the fields printed
                ' below (CAper, Vcbper, the Ψ factors, V_line and so on) would hold whichever case
                ' ran last, often the Y case.
                BreakoutCase(govdir(axy), govline(axy))
                Dim sense As String = "positive"
                If govdir(axy).EndsWith("neg") Then sense = "negative"
                Output.reg(doc, page, gfx, "Governing case: shear in the " & sense & " " & dname & "-direction, breakout from anchor line " & govline(axy) & " counted from the loaded edge (" & IIf(axy = 1, Vx_act_anchs, Vy_act_anchs) & " anchors resist the shear).")
                Output.NewLine(doc, page, gfx, 2)
                ' Vcb_gov was assigned from one of VcbgF1, VcbgF21 or VcbgF22, so an exact
                ' comparison picks the governing line. If two lines have equal strengths, the
                ' perpendicular one is printed.
                If Vcb_gov = VcbgF1 Then
                    Output.reg(doc, page, gfx, "Shear perpendicular to the edge:")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "ϕV", Mid(CHARVcb, 2))
                    Output.shift_x(115)
                    Output.regsubreg(doc, page, gfx, "= ϕ(A", "Vc")
                    Output.regsubreg(doc, page, gfx, "/ A", "Vco")
                    Output.reg(doc, page, gfx, ")")
                    ' The eccentricity factor is printed only for groups, matching ConcSh11, which
                    ' applies it only when N > 1.
                    If N > 1 Then Output.regsubreg(doc, page, gfx, "Ψ", "ec,V")
                    Output.regsubreg(doc, page, gfx, "Ψ", "ed,V")
                    Output.regsubreg(doc, page, gfx, "Ψ", "c,V")
                    Output.regsubreg(doc, page, gfx, "Ψ", "h,V")
                    Output.regsubreg(doc, page, gfx, "V", "b")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "c", "a1")
                    ' CAper is the edge distance after any reduction in ConcSh11, and all
                    ' perpendicular terms below are based on it.
                    Output.reg(doc, page, gfx, "= " & Format(CAper, "0.00") & " in.")
                    If red_ca1_per Then Output.reg(doc, page, gfx, " (reduced for the side edges and member thickness)")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "A", "Vc")
                    Output.reg(doc, page, gfx, "= " & Format(Wper, "0.00") & "×" & Format(Hper, "0.00") & " = " & Format(Wper * Hper, "0.00") & " sq.in.,")
                    Output.regsubreg(doc, page, gfx, "A", "Vco")
                    Output.regsubreg(doc, page, gfx, "= 4.5c", "a1")
                    Output.regsupreg(doc, page, gfx, "", "2")
                    ' A_Vco is recomputed from CAper in the same way ConcSh11 forms A1N1. For
                    ' example, CAper = 8 gives 4.5·64 = 288 sq.in.
                    Output.reg(doc, page, gfx, "= " & Format(4.5 * CAper ^ 2, "0.00") & " sq.in.")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "V", "b")
                    Output.reg(doc, page, gfx, "= " & Format(Vcbper, "0.00") & " kips,")
                    If N > 1 Then
                        Output.regsubreg(doc, page, gfx, "Ψ", "ec,V")
                        ' CHIecVper is stored before it is capped at 1, so the cap is applied
                        ' again for display.
                        Output.reg(doc, page, gfx, "= " & Format(Math.Min(CHIecVper, 1), "0.00") & ",")
                    End If
                    Output.regsubreg(doc, page, gfx, "Ψ", "ed,V")
                    Output.reg(doc, page, gfx, "= " & Format(CHIedVboth, "0.00") & ",")
                    Output.regsubreg(doc, page, gfx, "Ψ", "c,V")
                    Output.reg(doc, page, gfx, "= " & Format(CHICVboth, "0.00") & ",")
                    Output.regsubreg(doc, page, gfx, "Ψ", "h,V")
                    ' CHIhVper is stored before it is raised to 1, so it is raised again here to
                    ' show the factor actually used.
                    Output.reg(doc, page, gfx, "= " & Format(Math.Max(CHIhVper, 1), "0.00"))
                    Output.NewLine(doc, page, gfx, 1)
                    Output.reg(doc, page, gfx, "Shear on the anchor line nearest the edge = " & Format(Math.Abs(V_line), "0.00") & " kips")
                Else
                    Output.reg(doc, page, gfx, "Shear parallel to the edge:")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "ϕV", Mid(CHARVcb, 2))
                    Output.shift_x(115)
                    Output.regsubreg(doc, page, gfx, "= 2ϕ(A", "Vc")
                    Output.regsubreg(doc, page, gfx, "/ A", "Vco")
                    Output.reg(doc, page, gfx, ")")
                    Output.regsubreg(doc, page, gfx, "Ψ", "c,V")
                    Output.regsubreg(doc, page, gfx, "Ψ", "h,V")
                    Output.regsubreg(doc, page, gfx, "V", "b")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "c", "a1")
                    ' The same exact-equality test tells the first side line from the second. The
                    ' first wins if their strengths are equal.
                    If Vcb_gov = VcbgF21 Then
                        Output.reg(doc, page, gfx, "= " & Format(CApar1, "0.00") & " in.,")
                        Output.regsubreg(doc, page, gfx, "A", "Vc")
                        Output.reg(doc, page, gfx, "= " & Format(Wpar1 * Hpar1, "0.00") & " sq.in.,")
                        Output.regsubreg(doc, page, gfx, "V", "b")
                        Output.reg(doc, page, gfx, "= " & Format(Vcbpar1, "0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Shear on the anchor line nearest the edge = " & Format(Math.Abs(V_line21), "0.00") & " kips")
                    Else
                        Output.reg(doc, page, gfx, "= " & Format(CApar2, "0.00") & " in.,")
                        Output.regsubreg(doc, page, gfx, "A", "Vc")
                        Output.reg(doc, page, gfx, "= " & Format(Wpar2 * Hpar2, "0.00") & " sq.in.,")
                        Output.regsubreg(doc, page, gfx, "V", "b")
                        Output.reg(doc, page, gfx, "= " & Format(Vcbpar2, "0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Shear on the anchor line nearest the edge = " & Format(Math.Abs(V_line22), "0.00") & " kips")
                    End If
                End If
                Output.NewLine(doc, page, gfx, 1)
            End If
            Output.regsubreg(doc, page, gfx, "ϕV", Mid(CHARVcb, 2))
            ' The long # mask prints large strengths in full, without grouping separators.
            Output.reg(doc, page, gfx, "= " & Format(Vcbg, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Strength utilization ratio = " & Format(util, "0.00"))
            Output.NewLine(doc, page, gfx, 2)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "Design strength for shear in " & dname & "-Direction: ")
            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", Mid(CHARVcb, 2))
            Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcbg, "############0.00") & " kips")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "Strength utilization ratio = " & Format(util, "0.00"))
            Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
            ' The sketch of the governing X breakout is drawn at the right of the next 150 units.
            If axy = 1 And D629x <> "Yes" Then
                ' Room is reserved before the X breakout sketch is drawn from the governing data
                ' saved in the first pass: prntshearBO_x, ca1out and lineout. The 11-line advance
                ' afterward moves the text past the sketch.
                Output.CheckLine(doc, page, gfx, 11)
                Output.breakoutsurface_x(doc, page, gfx)
                Output.NewLine(doc, page, gfx, 11)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs shear_torsion and ConcSh11 for one shear sense and anchor line k counted from the
    ''' loaded edge. The sub-group starts at the corner anchor farthest from that edge and grows
    ''' toward it, so line k leaves out the k - 1 lines nearest the edge.
    ''' </summary>
    Private Sub BreakoutCase(ByVal dr As String, ByVal k As Integer)
        ' Both counts start at the full layout, so k = 1 rebuilds the whole group and only the
        ' counted dimension shrinks.
        Dim nrow1 As Integer = NROW, ncol1 As Integer = NCOL
        Dim last As Integer = anchAllAnchors.Count - 1
        ' For example, NCOL = 4 and k = 3 leave ncol1 = 2 columns. k must not exceed the line
        ' count, or the sub-group would have no lines.
        If dr.StartsWith("x") Then ncol1 = NCOL - k + 1 Else nrow1 = NROW - k + 1
        ' Anchor 1 and the last anchor are the two starting corners. The step sign of +1 or -1
        ' sets which way shear_torsion lays the sub-group out from that corner.
        If dr.EndsWith("pos") Then
            shear_torsion(nrow1, ncol1, anchAllAnchors(1).x, anchAllAnchors(1).y, 1, dr)
        Else
            shear_torsion(nrow1, ncol1, anchAllAnchors(last).x, anchAllAnchors(last).y, -1, dr)
        End If
        ' Every argument is a module field that shear_torsion has just set, so the two calls must
        ' run in this order. The caller then reads the results from util_V and Vcb_gov.
        ConcSh11(V_applied, gfactor, gfactor21, gfactor22, eccn, CA11, CA21, CA22, S2, NLine2, P1CA11, P1CA21, P1CA22, S11, NLine11, P2CA11, P2CA21, P2CA22, S12, NLine12)
    End Sub

End Module
