' Computes the concrete side-face blowout check for headed anchors in tension, stores the
' utilization in util_strength(3) and, in seismic cases, util_duct(3), then writes the working to
' a full and a simplified PDF report. sidefaceBNew either treats the plate as a single anchor or
' calls the four edge scanners in turn: left, right, top, bottom. Each scanner fills shared module
' fields with the anchors in the line nearest its edge, their summed tension and their edge
' distances. sidefaceBNew turns those fields into a strength for that line and keeps the edge with
' the highest tension-to-strength ratio in the Cr fields. The report reads only those saved
' values, so a scanner must run before its fields are read.
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Runtime.InteropServices


Module SideFaceNew
    ''' <summary>
    ''' BOLTnum is the anchor number a scanner computes for a grid position. ACTBOLTcnt counts the
    ''' qualifying anchors in the current edge line; each scanner resets it to 0.
    ''' </summary>
    Private BOLTnum, ACTBOLTcnt As Integer
    Private CHARNsb As String
    Private ACTBOLTarr(50), ACTBoltLabel(50) As Integer
    ''' <summary>
    ''' Tension in kips that the current edge line must resist. Each scanner resets it, then adds
    ''' the negated T/1000 of every qualifying anchor.
    ''' </summary>
    Private Tprop As Single = 0
    ''' <summary>
    ''' Smallest distances from the anchors to the concrete edges: CMINX over left and right, CMINY
    ''' over top and bottom, and CAMIN over both.
    ''' </summary>
    Private CAMIN, CMINX, CMINY As Single
    ''' <summary>
    ''' Cr-prefixed fields copy the governing edge's values when its ratio becomes the largest so
    ''' far. lowers1 is the gap between the first two anchors of a line, and S1 is the span between
    ''' its end anchors; both are set by the scanners.
    ''' </summary>
    Private Crlowers, lowers1, CrS, S1 As Single
    ''' <summary>
    ''' Ca1 is the distance from the current line to its edge and Ca2 the orthogonal edge distance;
    ''' Ca2_1 and Ca2_2 are the two orthogonal candidates for a lone anchor. Scanners do not reset
    ''' Ca2, lowers1 or the factor fields, so each keeps an earlier value whenever the current
    ''' branch does not write it.
    ''' </summary>
    Private CrCa1, Ca1, CrCa2, Ca2, Ca2_1, Ca2_2, CredgeF, edgeF_1, CrgroupF, groupF_1 As Single
    ''' <summary>
    ''' Number of qualifying anchors on the governing edge. The report uses the value 1 to choose
    ''' the single-anchor text.
    ''' </summary>
    Private CrACTBOLTcnt As Integer
    ''' <summary>
    ''' Resets the results, computes the governing side-face strength and, when WriteOutput is
    ''' nonzero, writes the report. Every early exit jumps to label 162, so the report can still
    ''' state why the check was skipped.
    ''' </summary>
    Public Sub sidefaceBNew()

        BOLTnum = 1
        ACTBOLTcnt = 0
        ' Both utilizations start at 0. They stay 0 when the check is skipped, and in the edge
        ' loop a ratio must exceed 0 to be recorded.
        util_strength(3) = 0
        util_duct(3) = 0
        edgeF_1 = 1
        Dim Tsfb(4), edge, edge_min, Nsbg_edge As Single
        Dim govEdge As String
        edge = 0
        edge_min = 0

        Tsb = 0

        CHARNsb = "Nsb"
        If NinT > 1 Then CHARNsb = "Nsbg"
        'NEW_CA_ARR(0) y top, (1) y bottom.  (2) x left  (3) right
        If indexb > 2 Then GoTo 162
        ' Following the report text, 0.4·H is H/2.5: when the smallest tension edge distance
        ' reaches it, blowout is not checked. An indexb above 2 is reported as anchors without
        ' heads.
        If ca_min_T >= 0.4 * H Then GoTo 162

        ' NEW_CA_ARR holds edge distances in the order noted above. For example, left 4, right 10,
        ' top 6 and bottom 9 give CMINX 4, CMINY 6 and CAMIN 4.
        CMINX = Math.Min(NEW_CA_ARR(2), NEW_CA_ARR(3))
        CMINY = Math.Min(NEW_CA_ARR(0), NEW_CA_ARR(1))
        CAMIN = Math.Min(CMINX, CMINY)

        '---start calculation-----

        If NinT = 1 Then 'when the plate acts as a one piece
            ' The smaller distance becomes ca1 and the larger becomes ca2. When the two are equal,
            ' both tests pass and assign the same values.
            If CMINX <= CMINY Then
                CrCa1 = CMINX
                CrCa2 = CMINY
            End If
            If CMINY <= CMINX Then
                CrCa1 = CMINY
                CrCa2 = CMINX
            End If
            ' Single-anchor strength ϕ·160·ca1·√Abrg·λ·√f'c in pounds, divided by 1000 to give
            ' kips, with PHIseis·PHIct as the ϕ product. Example: ca1 2, Abrg 1, lamba 1, Fc 4000
            ' and both factors 1 give 160·2·63.25/1000 ≈ 20.24 kips.
            edge = (PHIseis * PHIct) * 160 * CrCa1 * Abrg ^ 0.5 * lamba * Fc ^ 0.5 / 1000 'in kips

            Tsb = edge
            ' A near orthogonal edge scales strength by (1 + ca2/ca1)/4, with no clamp in this
            ' branch. Example: ca1 2 and ca2 4 give 3/4 = 0.75, so 20.24 kips becomes 15.18 kips.
            If CrCa2 < 3 * CrCa1 Then
                edge_min = Tsb * (1 + CrCa2 / CrCa1) / 4
                Tsb = edge_min 'check edge effect for the governing
            End If
            'update------------------
            util_strength(3) = -T_anchors / Tsb
            ' The single-piece case skips the edge loop entirely. Its utilization is the negated
            ' total T_anchors divided by the possibly reduced Tsb.
            GoTo 162 'exit from all calculation if NinT=1
        End If

        ' With several anchors in tension, the whole check is skipped when even the closest edge
        ' distance CAMIN is at least 0.4·H.
        If CAMIN >= 0.4 * H Then GoTo 162

        ' xy selects the edge: 1 left, 2 right, 3 top, 4 bottom. Each scanner overwrites the
        ' shared fields, so all code below in the loop reads the line just scanned.
        For xy = 1 To 4
            If xy = 1 Then CalculateTsfbL()
            If xy = 2 Then CalculateTsfbR()
            If xy = 3 Then CalculateTsfbT()
            If xy = 4 Then CalculateTsfbB()

            ' Label 138 sits just before Next, so a line with no qualifying anchor moves straight
            ' on to the next edge.
            If ACTBOLTcnt = 0 Then GoTo 138
            'Calculate individual anchor capacity-----------------
            'assume seismic
            Dim Nsb = (PHIseis * PHIct) * 160 * Ca1 * Abrg ^ 0.5 * lamba * Fc ^ 0.5 / 1000 'in kips

            ' Nsbg starts as the per-anchor strength at the line's Ca1. The branches below scale
            ' it by an edge or group factor, or replace it with an end-anchor value.
            Dim Nsbg As Object
            Nsbg = Nsb
            If ACTBOLTcnt = 1 Then
                edgeF_1 = 1
                If Ca2 < 3 * Ca1 Then
                    ' Factor for a lone anchor, 0.25(1 + ca2/ca1), clamped to the range 0.5 to 1.
                    ' Example: ca1 3 and ca2 6 give 0.75, while ca2 0 gives 0.25, which is raised
                    ' to 0.5.
                    edgeF_1 = Math.Max(0.5, Math.Min(0.25 * (1 + Ca2 / Ca1), 1))
                    Nsbg_edge = Nsbg * edgeF_1
                    Nsbg = Nsbg_edge
                End If
            End If

            ' For several anchors, the first gap lowers1 decides whether they act together: up to
            ' 6·ca1 they are treated as a group.
            If ACTBOLTcnt > 1 Then
                If lowers1 <= 6 * Ca1 Then
                    ' Group factor 1 + s/(6ca1), where s is the span between the end anchors.
                    ' Example: ca1 2 and s 6 give 1.5, so the line's summed tension is checked
                    ' against 1.5 single-anchor strengths. edgeF_1 is not set in this branch.
                    groupF_1 = 1 + S1 / (6 * Ca1)
                    Nsbg = Nsb * groupF_1
                End If
                ' Wider spacing means the anchors are checked individually, but only the first and
                ' last anchors in the line, each with its own orthogonal edge distance.
                If lowers1 > 6 * Ca1 Then

                    ' ACTBoltLabel(ACTBOLTcnt) is the anchor number of the last entry. Its T is
                    ' negated and divided by 1000, giving kips as in Tprop.
                    Dim T_last = -anchAllAnchors(ACTBoltLabel(ACTBOLTcnt)).T / 1000
                    Dim pos_last, pos_first As Integer
                    Dim ca2_last, edgeF_last, edgeF_first, Nsbg_first, Nsbg_last, ca2_first As Single
                    Dim T_first As Double
                    ' An end anchor with no orthogonal edge within 3 ca1 keeps the full strength.
                    Nsbg_last = Nsb : Nsbg_first = Nsb : edgeF_last = 1 : edgeF_first = 1
                    ' pos_last is the highest row (left and right edges) or column (top and
                    ' bottom) in the line. Its orthogonal distance is therefore measured to the
                    ' top or right edge: the remaining rows or columns times the spacing, plus
                    ' that edge distance.
                    pos_last = ACTBOLTarr(ACTBOLTcnt)

                    If xy = 1 Or xy = 2 Then ca2_last = CYTOP + (NROW - pos_last) * SY
                    If xy = 3 Or xy = 4 Then ca2_last = CXRIGHT + (NCOL - pos_last) * SX
                    If ca2_last < 3 * Ca1 Then
                        edgeF_last = Math.Max(0.5, Math.Min(0.25 * (1 + ca2_last / Ca1), 1))
                        Nsbg_last = Nsb * edgeF_last
                    End If

                    T_first = -anchAllAnchors(ACTBoltLabel(1)).T / 1000
                    pos_first = ACTBOLTarr(1)

                    ' The first entry has the lowest index, so its distance runs to the bottom or
                    ' left edge. Example: pos_first 2, CYBOTTOM 5 and SY 6 give 11.
                    If xy = 1 Or xy = 2 Then ca2_first = CYBOTTOM + (pos_first - 1) * SY
                    If xy = 3 Or xy = 4 Then ca2_first = CXLEFT + (pos_first - 1) * SX

                    If ca2_first < 3 * Ca1 Then
                        edgeF_first = Math.Max(0.5, Math.Min(0.25 * (1 + ca2_first / Ca1), 1))
                        Nsbg_first = Nsb * edgeF_first
                    End If
                    ' The end anchor with the larger tension-to-strength ratio governs. A tie
                    ' picks the last anchor, because this test uses >=.
                    If T_last / Nsbg_last >= T_first / Nsbg_first Then
                        Tprop = T_last
                        Nsbg = Nsbg_last
                        Ca2 = ca2_last
                        edgeF_1 = edgeF_last
                    End If
                    If T_last / Nsbg_last < T_first / Nsbg_first Then
                        Tprop = T_first
                        Nsbg = Nsbg_first
                        Ca2 = ca2_first
                        edgeF_1 = edgeF_first
                    End If

                End If
            End If


            ' Tprop holds the summed kip tension of every qualifying anchor in the line for the
            ' group and single cases, but the end-anchor branch above replaces it with that
            ' anchor's own tension in kips. The ratio then compares that anchor with its own
            ' reduced strength.
            Tsfb(xy) = Tprop / Nsbg
            ' A strict comparison keeps the earlier edge on a tie, in the order left, right, top,
            ' bottom. The winning line's values are copied for the report, and Tsb takes its
            ' reduced strength as ϕNsb.
            If Tsfb(xy) > util_strength(3) Then
                CrACTBOLTcnt = ACTBOLTcnt
                util_strength(3) = Tsfb(xy)
                edge = Nsb
                ' Nsbg_edge is assigned only in the lone-anchor branch, so for any other line it
                ' carries whatever value it held before.
                edge_min = Nsbg_edge
                Tsb = Nsbg
                CrCa1 = Ca1
                CrCa2 = Ca2
                CredgeF = edgeF_1
                CrgroupF = groupF_1
                Crlowers = lowers1
                CrS = S1
                ' govEdge names the edge for the report: x-neg is left, x-pos right, y-pos top,
                ' y-neg bottom.
                If xy = 1 Then govEdge = "x-neg"
                If xy = 2 Then govEdge = "x-pos"
                If xy = 3 Then govEdge = "y-pos"
                If xy = 4 Then govEdge = "y-neg"

            End If
            ' Recomputes util_duct(3) from the running maximum after each edge. The same rule runs
            ' again after the report at label 163.
            If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then util_duct(3) = util_strength(3) * (PHIct * PHIseis) 'add those limits too for brittleness calculated in anchor-------------
138:
        Next


162:    'exit from sigle anchor case----------------------

        ' With WriteOutput = 0, only the numbers are updated and no report is written.
        If WriteOutput = 0 Then Exit Sub
        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx) 'leave the space so there are two spaces from the previous one.
        ' Each part of the section goes to two documents: simp_ calls take simpdoc, simppage and
        ' simp_gfx for the simplified report, and the other calls take doc, page and gfx for the
        ' full report.
        Call Output.simp_bold(simpdoc, simppage, simp_gfx, "3. STRENGTH IN CONCRETE SIDE FACE BLOWOUT FOR HEADED ANCHOR IN")
        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        ' The heading subscript follows NinT: sbg for several anchors in tension, sb for one.
        If NinT > 1 Then Call Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "TENSION, ϕN", "sbg") Else Call Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "TENSION, ϕN", "sb")

        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx)


        Call Output.NewLine(doc, page, gfx)
        Call Output.CheckLine(doc, page, gfx, 4)

        Call Output.bold(doc, page, gfx, "3. STRENGTH IN CONCRETE SIDE FACE BLOWOUT FOR HEADED ANCHOR IN ")
        If NinT > 1 Then Call Output.bold_regsubreg(doc, page, gfx, "TENSION, ϕN", "sbg") Else Call Output.bold_regsubreg(doc, page, gfx, "TENSION, ϕN", "sb")
        Call Output.NewLine(doc, page, gfx, 2)

        ' These tests repeat the two skip tests from the start of the method, in the same order,
        ' so the message printed matches the reason the calculation stopped.
        If indexb > 2 Then
            Call Output.simp_reg(simpdoc, simppage, simp_gfx, "Concrete side-face blowout does not apply for anchors without heads.")
            Call Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            Call Output.reg(doc, page, gfx, "Concrete side-face blowout does not apply for anchors without heads.")
            Call Output.NewLine(doc, page, gfx)
            GoTo 1111
        End If


        If ca_min_T >= 0.4 * H Then
            Call Output.CheckLine(doc, page, gfx, 2)
            Call Output.reg(doc, page, gfx, "Anchor embedment depth is less than or equal to 2.5 times the minimum edge distance. Sideface blowout does not apply.")
            Call Output.NewLine(doc, page, gfx)
            Call Output.simp_reg(simpdoc, simppage, simp_gfx, "Anchor embedment depth is less than or equal to 2.5 times the minimum edge distance. Sideface blowout does not apply.")
            Call Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            GoTo 1111
        End If

        ' Single-piece report: prints the formula in symbols, then with numbers substituted, then
        ' the value stored in edge, which excludes any edge factor.
        If NinT = 1 Then
            Call Output.reg(doc, page, gfx, "Minimum edge distance, ")
            Call Output.regsubreg(doc, page, gfx, "c", "a1")
            Call Output.reg(doc, page, gfx, "= " & Format(CrCa1, "0.00") & " in.")
            Call Output.NewLine(doc, page, gfx, 2)

            Call Output.reg(doc, page, gfx, "For a single anchor:")
            Call Output.NewLine(doc, page, gfx)
            ' The 0.75 prefix is written when PHIseis equals 0.75. The same test controls the
            ' 0.75× term in the substituted line below.
            If PHIseis = 0.75 Then Call Output.reg(doc, page, gfx, "0.75")
            Call Output.regsubreg(doc, page, gfx, "ϕN", "sb")

            ' shift_x(115) comes before both continuation lines, so they start at the same offset.
            Call Output.shift_x(115)
            Call Output.reg(doc, page, gfx, "= ")
            If PHIseis = 0.75 Then Call Output.reg(doc, page, gfx, "0.75")
            Call Output.regsubreg(doc, page, gfx, "= ϕ(160 c", "a1")
            Call Output.reg(doc, page, gfx, "")
            Call Output.regsubreg_sqrt(doc, page, gfx, "A", "brg")
            Call Output.regsubreg(doc, page, gfx, ") λ", "a")
            Call Output.reg(doc, page, gfx, "")
            Call Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
            Call Output.NewLine(doc, page, gfx)

            Call Output.shift_x(115)
            Call Output.reg(doc, page, gfx, "= " & If(PHIseis = 0.75, "0.75×", "") & PHIct & "×" & "(160" & "×" & Format(CrCa1, "0.00") & "×" & "")
            Call Output.reg_sqrt(doc, page, gfx, Format(Abrg, "0.00"))
            Call Output.reg(doc, page, gfx, ")×" & lamba & "×" & "")
            Call Output.reg_sqrt(doc, page, gfx, Fc)
            Call Output.reg(doc, page, gfx, " lbs = " & Format(edge, "############0.00") & " kips") : Call Output.NewLine(doc, page, gfx, 2)

            ' Uses the same ca2 < 3ca1 test as the calculation, so the factor text appears exactly
            ' when Tsb was reduced. The factor shown is recomputed from CrCa1 and CrCa2.
            If CrCa2 < 3 * CrCa1 Then
                Call Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction, ") : Call Output.regsubreg(doc, page, gfx, "c", "a2")
                Call Output.reg(doc, page, gfx, "= " & Format(CrCa2, "0.00") & " in. < ") : Call Output.regsubreg(doc, page, gfx, "3c", "a1") : Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Edge factor of (1 + ") : Call Output.regsubreg(doc, page, gfx, "c", "a2") : Call Output.regsubreg(doc, page, gfx, "/ c", "a1")
                Call Output.reg(doc, page, gfx, ") / 4 = " & Format((1 + CrCa2 / CrCa1) / 4, "0.00") & " is applied.") : Call Output.NewLine(doc, page, gfx, 2)
            End If
            ' The simplified report receives only ϕNsb and the utilization, not the working.
            If PHIseis = 0.75 Then Call Output.simp_reg(simpdoc, simppage, simp_gfx, "0.75")
            If PHIseis = 0.75 Then Call Output.reg(doc, page, gfx, "0.75")
            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", "sb")
            Call Output.simp_reg(simpdoc, simppage, simp_gfx, " = " & Format(Tsb, "############0.00") & " kips") : Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)
            Call Output.simp_reg(simpdoc, simppage, simp_gfx, " Strength Utilization = " & Format(util_strength(3), "############0.000")) : Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)

            Call Output.regsubreg(doc, page, gfx, "ϕN", "sb")
            Call Output.reg(doc, page, gfx, " = " & Format(Tsb, "############0.00") & " kips") : Call Output.NewLine(doc, page, gfx, 2)
            Call Output.reg(doc, page, gfx, " Strength Utilization = " & Format(util_strength(3), "############0.000")) : Call Output.NewLine(doc, page, gfx, 2)

            ' Label 163 skips the multi-anchor section and goes on to the seismic ratio.
            GoTo 163
        End If
        ' Multi-anchor report, built from the Cr fields, edge, Tsb and govEdge saved for the
        ' governing edge.
        Call Output.CheckLine(doc, page, gfx, 2)
        Call Output.reg(doc, page, gfx, "Side-Face Blowout will take place along the ")
        If govEdge = "x-pos" Then Call Output.reg(doc, page, gfx, "right")
        If govEdge = "x-neg" Then Call Output.reg(doc, page, gfx, "left")
        If govEdge = "y-pos" Then Call Output.reg(doc, page, gfx, "top")
        If govEdge = "y-neg" Then Call Output.reg(doc, page, gfx, "bottom")
        Call Output.reg(doc, page, gfx, " edge of concrete") : Call Output.NewLine(doc, page, gfx)



        Call Output.reg(doc, page, gfx, "----------------------------------------------------------------------") : Call Output.NewLine(doc, page, gfx)

        Call Output.reg(doc, page, gfx, "Governing edge distance, ") : Call Output.regsubreg(doc, page, gfx, "c", "a1")
        Call Output.reg(doc, page, gfx, "= " & Format(CrCa1, "##0.00") & " in. ") : Call Output.regsubreg(doc, page, gfx, "< h", "ef")
        Call Output.reg(doc, page, gfx, "/2.5. Therefore, sideface blowout applies.") : Call Output.NewLine(doc, page, gfx, 2)

        Call Output.reg(doc, page, gfx, "For a single anchor:")
        Call Output.NewLine(doc, page, gfx)
        If PHIseis = 0.75 Then Call Output.reg(doc, page, gfx, "0.75")
        Call Output.regsubreg(doc, page, gfx, "ϕN", "sb")
        Call Output.shift_x(130)
        Call Output.reg(doc, page, gfx, "= ")
        If PHIseis = 0.75 Then Call Output.reg(doc, page, gfx, "0.75")
        Call Output.regsubreg(doc, page, gfx, "ϕ(160 c", "a1")
        Call Output.reg(doc, page, gfx, "")
        Call Output.regsubreg_sqrt(doc, page, gfx, "A", "brg")
        Call Output.regsubreg(doc, page, gfx, ") λ", "a")
        Call Output.reg(doc, page, gfx, "")
        Call Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
        Call Output.NewLine(doc, page, gfx)

        Call Output.shift_x(130)
        Call Output.reg(doc, page, gfx, "= " & If(PHIseis = 0.75, "0.75×", "") & PHIct & "×" & "(160" & "×" & Format(CrCa1, "0.00") & "×" & "")
        Call Output.reg_sqrt(doc, page, gfx, Format(Abrg, "0.00"))
        Call Output.reg(doc, page, gfx, ")×" & lamba & "×" & "")
        Call Output.reg_sqrt(doc, page, gfx, Fc)
        ' edge holds Nsb of the governing line: the per-anchor strength before any edge or group
        ' factor.
        Call Output.reg(doc, page, gfx, " lbs = " & Format(edge, "############0.00") & " kips") : Call Output.NewLine(doc, page, gfx, 2)

        ' A governing line with one qualifying anchor is reported with its factor CredgeF. The
        ' text branch tests CredgeF < 1 instead of comparing ca2 with 3ca1 again.
        If CrACTBOLTcnt = 1 Then
            Call Output.reg(doc, page, gfx, "Only one anchor is close to the governing edge. So, this is treated as a 'single anchor' case.")
            Call Output.NewLine(doc, page, gfx)

            If CredgeF < 1 Then
                Call Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction, ") : Call Output.regsubreg(doc, page, gfx, "c", "a2")
                Call Output.reg(doc, page, gfx, "= " & Format(CrCa2, "##0.00") & " in. < ") : Call Output.regsubreg(doc, page, gfx, "3c", "a1") : Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Edge factor of (1 + ") : Call Output.regsubreg(doc, page, gfx, "c", "a2") : Call Output.regsubreg(doc, page, gfx, "/ c", "a1")
                Call Output.reg(doc, page, gfx, ") / 4 = " & Format(CredgeF, "##0.00") & " is applied.") : Call Output.NewLine(doc, page, gfx, 2)
            Else
                Call Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction, ") : Call Output.regsubreg(doc, page, gfx, "c", "a2")
                ' CredgeF is 1 when the lone anchor's ca2 was at least 3ca1, so the full strength
                ' applies.
                Call Output.reg(doc, page, gfx, "= " & Format(CrCa2, "##0.00") & " in.  ") : Call Output.under(doc, page, gfx, ">") : Call Output.regsubreg(doc, page, gfx, "3c", "a1") : Call Output.NewLine(doc, page, gfx, 2)
                Call Output.reg(doc, page, gfx, "Therefore, edge factor = 1.0.") : Call Output.NewLine(doc, page, gfx, 2)
            End If

            If PHIseis = 0.75 Then Call Output.simp_reg(simpdoc, simppage, simp_gfx, "0.75")
            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", "sb")
            Call Output.simp_reg(simpdoc, simppage, simp_gfx, " = " & Format(Tsb, "############0.00") & " kips") : Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)
            Call Output.simp_reg(simpdoc, simppage, simp_gfx, " Strength Utilization = " & Format(util_strength(3), "############0.000")) : Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)

            If PHIseis = 0.75 Then Call Output.reg(doc, page, gfx, "0.75")
            Call Output.regsubreg(doc, page, gfx, "ϕN", "sb")
            Call Output.reg(doc, page, gfx, " = " & Format(Tsb, "############0.00") & " kips") : Call Output.NewLine(doc, page, gfx, 2)
            Call Output.reg(doc, page, gfx, " Strength Utilization = " & Format(util_strength(3), "############0.000")) : Call Output.NewLine(doc, page, gfx, 2)

            GoTo 163
        End If

        '****************Calculate the group part*************************************

        If Crlowers <= 6 * CrCa1 Then
            ' The group test uses Crlowers, the first gap of the governing line, matching the
            ' calculation. CrS and CrgroupF print the span and factor that were used there.
            Call Output.CheckLine(doc, page, gfx, 2)
            Call Output.reg(doc, page, gfx, "Spacing of anchors in the line close to the governing edge is less than or equal to ") : Call Output.regsubreg(doc, page, gfx, "6c", "a1")
            Call Output.reg(doc, page, gfx, ". So, the anchors act as a group.") : Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "s = distance between outer anchors in this line = " & Format(CrS, "##0.00")) : Call Output.NewLine(doc, page, gfx)
            Call Output.reg(doc, page, gfx, "Group factor of (1 + s / ") : Call Output.regsubreg(doc, page, gfx, "6c", "a1")
            Call Output.reg(doc, page, gfx, ") = " & Format(CrgroupF, "0.00") & " is applied.") : Call Output.NewLine(doc, page, gfx, 2)
        End If

        If Crlowers > 6 * CrCa1 Then
            Call Output.CheckLine(doc, page, gfx, 2)
            Call Output.reg(doc, page, gfx, "Spacing of anchors in the line close to the governing edge is more than ") : Call Output.regsubreg(doc, page, gfx, "6c", "a1")
            Call Output.reg(doc, page, gfx, ". So, the anchors are not in a group. Only the two end anchors are investigated separately, and the governing one is shown below.") : Call Output.NewLine(doc, page, gfx, 2)

            ' Here CredgeF is the factor of whichever end anchor governed, and CrCa2 is that
            ' anchor's orthogonal distance.
            If CredgeF < 1 Then
                Call Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction, ") : Call Output.regsubreg(doc, page, gfx, "c", "a2")
                Call Output.reg(doc, page, gfx, "= " & Format(CrCa2, "##0.00") & " in. < ") : Call Output.regsubreg(doc, page, gfx, "3c", "a1") : Call Output.NewLine(doc, page, gfx)
                Call Output.reg(doc, page, gfx, "Edge factor of (1 + ") : Call Output.regsubreg(doc, page, gfx, "c", "a2") : Call Output.regsubreg(doc, page, gfx, "/ c", "a1")
                Call Output.reg(doc, page, gfx, ") / 4 = " & Format(CredgeF, "##0.00") & " is applied.") : Call Output.NewLine(doc, page, gfx, 2)

            Else
                Call Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction, ") : Call Output.regsubreg(doc, page, gfx, "c", "a2")
                Call Output.reg(doc, page, gfx, "= " & Format(CrCa2, "##0.00") & " in. ") : Call Output.under(doc, page, gfx, "> ") : Call Output.regsubreg(doc, page, gfx, "3c", "a1") : Call Output.NewLine(doc, page, gfx, 2)
                Call Output.reg(doc, page, gfx, "Therefore, edge factor = 1.0.") : Call Output.NewLine(doc, page, gfx, 2)
            End If
        End If


        ' Tsb is the governing line's reduced strength Nsbg, reported as ϕNsb for both the group
        ' case and the end-anchor case.
        If PHIseis = 0.75 Then Call Output.simp_reg(simpdoc, simppage, simp_gfx, "0.75")
        Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", "sb")
        Call Output.simp_reg(simpdoc, simppage, simp_gfx, " = " & Format(Tsb, "############0.00") & " kips") : Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)
        Call Output.simp_reg(simpdoc, simppage, simp_gfx, " Strength Utilization = " & Format(util_strength(3), "############0.000")) : Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)

        If PHIseis = 0.75 Then Call Output.reg(doc, page, gfx, "0.75")
        Call Output.regsubreg(doc, page, gfx, "ϕN", "sb")
        Call Output.reg(doc, page, gfx, " = " & Format(Tsb, "############0.00") & " kips") : Call Output.NewLine(doc, page, gfx, 2)
        Call Output.reg(doc, page, gfx, "Strength Utilization = " & Format(util_strength(3), "############0.000")) : Call Output.NewLine(doc, page, gfx, 2)


163:

        ' Applies for design category C or higher under the listed ACI editions when
        ' T_anchors_seis exceeds 0.2. util_strength(3) is load over ϕ-reduced strength, so
        ' multiplying by PHIct·PHIseis gives load over nominal strength, as the printed line says.
        ' Example: 0.8 × 0.75 × 0.75 = 0.45.
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19") And T_anchors_seis > 0.2 Then 'add those limits too for brittleness calculated in anchor-------------
            util_duct(3) = util_strength(3) * (PHIct * PHIseis)
            ' secD3342 and secD3343a supply the section references placed in this text.
            Call Output.reg(doc, page, gfx, "Strength utilization ratio [for preventing brittle failure of anchors, see " & secD3342 & " and " & secD3343a & "]:") : Call Output.NewLine(doc, page, gfx)
            Call Output.shift_x(100)
            Call Output.reg(doc, page, gfx, "= " & "Applied load / Nominal concrete strength" & " = " & Format(util_duct(3), "#####0.00")) : Call Output.NewLine(doc, page, gfx, 2)


        End If

1111:

    End Sub
    'used for sideface calculation only----
    Public Sub CalculateTsfbL()

        ' Scans columns from the left edge inward and stops at the first column holding a
        ' qualifying anchor. It leaves that column's rows and anchor numbers in ascending order,
        ' their kip tension in Tprop, ca1 in Ca1, and either Ca2 for a lone anchor or S1 and
        ' lowers1 for several. At least one anchor must qualify, or col keeps rising past NCOL.
        Dim row, col As Integer

        ACTBOLTcnt = 0
        col = 1

        Tprop = 0
        S1 = 0

        Do
            For row = 1 To NROW
                If arrtype = "Grid" Then
                    ' Grid numbering is row by row: column + (row − 1)·NCOL, so NCOL = 3, row 2,
                    ' column 1 gives 4. Other layouts hold anchors on the perimeter only, so each
                    ' position has its own formula and an inner position, holding none, is skipped.
                    BOLTnum = col + (row - 1) * NCOL
                Else
                    ' Perimeter numbering runs along row 1, then two anchors per middle row (left,
                    ' then right), then along row NROW. Example for NCOL 3 and NROW 3: row 1 is 1,
                    ' 2, 3, row 2 is 4, 5 and row 3 is 6, 7, 8. Here row 3 gives 1 + 6 − 1·1 = 6.
                    If col = 1 Then
                        BOLTnum = col + (row - 1) * NCOL - Math.Max(0, row - 2) * (NCOL - 2)
                    ElseIf col > 1 And col < NCOL Then
                        If row = 1 Then
                            BOLTnum = col
                        ElseIf row = NROW Then
                            ' Middle column in the last row. Example: NCOL 3, NROW 3 and col 2
                            ' give 2·3 + 1 = 7.
                            BOLTnum = 2 * (col + NROW - 2) + (NCOL - col)
                        Else
                            Continue For
                        End If
                    ElseIf col = NCOL Then
                        ' Right column: col + 2(row − 1), so row 2 of a three-wide layout gives 5.
                        ' The last row's right anchor is the final number, N.
                        If row < NROW Then
                            BOLTnum = col + 2 * (row - 1)
                        Else
                            BOLTnum = N
                        End If
                    End If
                End If
                ' When T_anchors is zero or positive, every scanned anchor counts; otherwise only
                ' anchors flagged intension count.
                If T_anchors >= 0 Or anchAllAnchors(BOLTnum).intension = True Then
                    ACTBOLTcnt = ACTBOLTcnt + 1

                    ' Distance of this column from the left edge, the same for every anchor in it.
                    ' Example: CXLEFT 4, SX 6 and column 2 give 10.
                    Ca1 = CXLEFT + (col - 1) * SX
                    ' Rows are stored in ascending order, so entries 1 and ACTBOLTcnt are the end
                    ' anchors used for S1 and the end-anchor check. ACTBoltLabel and ACTBOLTarr
                    ' have indices 0 to 50, with one entry per qualifying anchor from index 1.
                    ACTBOLTarr(ACTBOLTcnt) = row
                    ACTBoltLabel(ACTBOLTcnt) = BOLTnum
                    ' T is negated and divided by 1000, so a tensile anchor adds positive kips.
                    Tprop = Tprop - anchAllAnchors(BOLTnum).T / 1000
                End If
            Next
            ' An empty column moves the scan one column inward. The loop ends once a column holds
            ' an anchor.
            If ACTBOLTcnt = 0 Then
                col = col + 1
            Else
                Exit Do
            End If
        Loop
        ' For a lone anchor, ca2 is the nearer of its distances to the top and bottom edges.
        ' Example: NROW 3, row 2, CYTOP 5, CYBOTTOM 8 and SY 6 give 11 and 14, so Ca2 is 11.
        If ACTBOLTcnt = 1 Then
            row = ACTBOLTarr(1)
            Ca2_1 = CYTOP + (NROW - row) * SY
            Ca2_2 = CYBOTTOM + (row - 1) * SY

            Ca2 = Math.Min(Ca2_1, Ca2_2)
        End If

        If ACTBOLTcnt > 1 Then
            ' S1 spans the end anchors and lowers1 is the first gap. Example: rows 1, 2 and 3 with
            ' SY 6 give S1 = 12 and lowers1 = 6.
            S1 = (ACTBOLTarr(ACTBOLTcnt) - ACTBOLTarr(1)) * SY
            lowers1 = (ACTBOLTarr(2) - ACTBOLTarr(1)) * SY
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the left scanner for the right edge: starts at column NCOL and steps left,
    ''' measuring ca1 from CXRIGHT plus the columns between the line and NCOL.
    ''' </summary>
    Public Sub CalculateTsfbR()

        Dim row, col As Integer

        ACTBOLTcnt = 0
        col = NCOL

        Tprop = 0
        S1 = 0

        Do
            For row = 1 To NROW

                If arrtype = "Grid" Then
                    BOLTnum = col + (row - 1) * NCOL
                Else
                    If col = 1 Then
                        BOLTnum = col + (row - 1) * NCOL - Math.Max(0, row - 2) * (NCOL - 2)
                    ElseIf col > 1 And col < NCOL Then
                        If row = 1 Then
                            BOLTnum = col
                        ElseIf row = NROW Then
                            BOLTnum = 2 * (col + NROW - 2) + (NCOL - col)
                        Else
                            Continue For
                        End If
                    ElseIf col = NCOL Then
                        If row < NROW Then
                            BOLTnum = col + 2 * (row - 1)
                        Else
                            BOLTnum = N
                        End If
                    End If
                End If

                If T_anchors >= 0 Or anchAllAnchors(BOLTnum).intension = True Then
                    ACTBOLTcnt = ACTBOLTcnt + 1

                    ' Example: column NCOL − 1 with CXRIGHT 3 and SX 6 gives ca1 = 9.
                    Ca1 = CXRIGHT + (NCOL - col) * SX
                    ACTBOLTarr(ACTBOLTcnt) = row
                    ACTBoltLabel(ACTBOLTcnt) = BOLTnum
                    Tprop = Tprop - anchAllAnchors(BOLTnum).T / 1000
                End If
            Next

            If ACTBOLTcnt = 0 Then
                col = col - 1
            Else
                Exit Do
            End If
        Loop
        If ACTBOLTcnt = 1 Then
            row = ACTBOLTarr(1)
            Ca2_1 = CYTOP + (NROW - row) * SY
            Ca2_2 = CYBOTTOM + (row - 1) * SY

            Ca2 = Math.Min(Ca2_1, Ca2_2)
        End If

        If ACTBOLTcnt > 1 Then
            S1 = (ACTBOLTarr(ACTBOLTcnt) - ACTBOLTarr(1)) * SY
            lowers1 = (ACTBOLTarr(2) - ACTBOLTarr(1)) * SY
        End If

    End Sub
    ''' <summary>
    ''' Scans rows from the bottom edge, row 1, upward and records columns in ascending order. It
    ''' fills the same fields as the column scanners, with SX as the spacing along the line.
    ''' </summary>
    Public Sub CalculateTsfbB()

        Dim row, col As Integer

        ACTBOLTcnt = 0
        row = 1

        Tprop = 0
        S1 = 0

        Do
            For col = 1 To NCOL
                If arrtype = "Grid" Then
                    BOLTnum = col + (row - 1) * NCOL
                Else
                    ' Perimeter numbering by row. Row 1 is 1 to NCOL; a middle row holds NCOL +
                    ' 2(row − 2) + 1 on the left and + 2 on the right; the last row continues from
                    ' NCOL + 2(NROW − 2). Example for NCOL 3 and NROW 3: row 2 gives 4 and 5.
                    If row = 1 Then
                        BOLTnum = col
                    ElseIf row > 1 And row < NROW Then
                        If col = 1 Then
                            BOLTnum = NCOL + 2 * (row - 2) + 1
                        ElseIf col = NCOL Then
                            BOLTnum = NCOL + 2 * (row - 2) + 2
                        Else
                            Continue For
                        End If
                    ElseIf row = NROW Then
                        BOLTnum = NCOL + 2 * (NROW - 2) + col
                    End If
                End If
                If T_anchors >= 0 Or anchAllAnchors(BOLTnum).intension = True Then
                    ACTBOLTcnt = ACTBOLTcnt + 1

                    ' ca1 grows by SY for each row away from the bottom edge.
                    Ca1 = CYBOTTOM + (row - 1) * SY
                    ACTBOLTarr(ACTBOLTcnt) = col
                    ACTBoltLabel(ACTBOLTcnt) = BOLTnum
                    Tprop = Tprop - anchAllAnchors(BOLTnum).T / 1000
                End If
            Next
            If ACTBOLTcnt = 0 Then
                row = row + 1
            Else
                Exit Do
            End If
        Loop
        If ACTBOLTcnt = 1 Then
            col = ACTBOLTarr(1)
            ' A lone anchor's ca2 is the nearer of its right and left edge distances.
            Ca2_1 = CXRIGHT + (NCOL - col) * SX
            Ca2_2 = CXLEFT + (col - 1) * SX

            Ca2 = Math.Min(Ca2_1, Ca2_2)
        End If

        If ACTBOLTcnt > 1 Then
            ' Positions are columns, so both S1 and lowers1 are column differences times SX.
            S1 = (ACTBOLTarr(ACTBOLTcnt) - ACTBOLTarr(1)) * SX
            lowers1 = (ACTBOLTarr(2) - ACTBOLTarr(1)) * SX
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the bottom scanner for the top edge: starts at row NROW and steps down, with ca1 =
    ''' CYTOP + (NROW − row)·SY.
    ''' </summary>
    Public Sub CalculateTsfbT()

        Dim row, col As Integer

        ACTBOLTcnt = 0
        row = NROW

        Tprop = 0
        S1 = 0

        Do
            For col = 1 To NCOL
                If arrtype = "Grid" Then
                    BOLTnum = col + (row - 1) * NCOL
                Else
                    If row = 1 Then
                        BOLTnum = col
                    ElseIf row > 1 And row < NROW Then
                        If col = 1 Then
                            BOLTnum = NCOL + 2 * (row - 2) + 1
                        ElseIf col = NCOL Then
                            BOLTnum = NCOL + 2 * (row - 2) + 2
                        Else
                            Continue For
                        End If
                    ElseIf row = NROW Then
                        BOLTnum = NCOL + 2 * (NROW - 2) + col
                    End If
                End If
                If T_anchors >= 0 Or anchAllAnchors(BOLTnum).intension = True Then
                    ACTBOLTcnt = ACTBOLTcnt + 1

                    Ca1 = CYTOP + (NROW - row) * SY
                    ACTBOLTarr(ACTBOLTcnt) = col
                    ACTBoltLabel(ACTBOLTcnt) = BOLTnum
                    Tprop = Tprop - anchAllAnchors(BOLTnum).T / 1000
                End If
            Next
            If ACTBOLTcnt = 0 Then
                ' An empty row moves the scan one row down, away from the top edge.
                row = row - 1
            Else
                Exit Do
            End If
        Loop
        If ACTBOLTcnt = 1 Then
            col = ACTBOLTarr(1)
            Ca2_1 = CXRIGHT + (NCOL - col) * SX
            Ca2_2 = CXLEFT + (col - 1) * SX

            Ca2 = Math.Min(Ca2_1, Ca2_2)
        End If

        If ACTBOLTcnt > 1 Then
            S1 = (ACTBOLTarr(ACTBOLTcnt) - ACTBOLTarr(1)) * SX
            lowers1 = (ACTBOLTarr(2) - ACTBOLTarr(1)) * SX
        End If

    End Sub
End Module
