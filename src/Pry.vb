' Computes the concrete pryout shear strength of an anchor or anchor group for shear along X and
' along Y. It stores the factored strengths in Vcpx and Vcpy and the demand ratios in
' util_xstrength(3) and util_ystrength(3), then writes the working to two reports unless
' WriteOutput is 0. The work runs in two stages over the shared anchor list. A calculation loop
' over both directions fills local areas, factors and strengths, and a later printing loop reads
' those same locals, so the two must stay in this order within one call. The calculation
' temporarily flips the sign of each anchor's V_x or V_y and undoes the flip before either the
' early exit or the printing, so the list leaves with the signs it came in with. Projected areas
' are measured by marking cells of a 0.1-wide grid, not by closed-form geometry.
Imports System.Math

Public Module Pry
    ''' <summary>
    ''' Reads anchAllAnchors from index 1 to Count - 1 along with module-level inputs such as
    ''' Vuxtot, Vuytot, ifshearx, ifsheary, indexb, code, D529 and Tcb529, and the AnchorProperties
    ''' and MaterialProperties form controls. All of these must be set before the call. Besides its
    ''' locals it writes kc, tao, CHIcn, PHIseis, Vcpx, Vcpy and slot 3 of both utilization arrays,
    ''' and those values stay in place for whatever runs next.
    ''' </summary>
    Public Sub Pryout()

        Dim xcent As Single, ycent As Single
        Dim Vuxtotal As Single, Vuytotal As Single
        Dim ca1xneg As Single, ca1yneg As Single
        Dim eVx As Single, eVy As Single
        Dim ha2effx As Single, ha2effy As Single
        Dim areatempx As Single, areatempy As Single, areatemp2x As Single, areatemp2y As Single
        Dim Nbx As Single, Nby As Single
        Dim ANcox As Single, ANcoy As Single
        Dim Nba As Single, ANao As Single
        Dim ecNx As Single, ecNy As Single
        Dim edNx As Single, edNy As Single
        Dim cpNx As Single, cpNy As Single
        Dim ecNax As Single, ecNay As Single
        Dim edNax As Single, edNay As Single
        Dim cpNax As Single, cpNay As Single
        Dim Vcpgx As Single, Vcpgy As Single
        Dim Nagx As Single, Nagy As Single
        Dim Vcp As String
        Dim Ncp As String
        Dim Adjust As Integer
        ' Both signs start at 1. The restoring loop after the calculation multiplies every anchor
        ' by both signs, so a direction that was skipped, and never flipped, is multiplied by 1
        ' and left unchanged.
        Dim VsignX As Integer = 1
        Dim VsignY As Integer = 1
        ' Counts of anchors whose shear in that direction is strictly positive after the flip.
        ' They divide the coordinate sums into the centroid used for eccentricity.
        Dim Nloadedx As Integer, Nloadedy As Integer
        Dim xsum As Single = 0
        Dim ysum As Single = 0
        ' Running sums of the non-negative and the negative shear components. They are used only
        ' to pick the governing total shear for each direction.
        Dim D1x As Single, D2x As Single, D1y As Single, D2y As Single
        Dim xmax As Single, ymax As Single, xmin As Single, ymin As Single
        ' Upper bound 4 gives five slots, but only four edge distances are ever written. On the X
        ' pass the spare slot is still 0, and after the ascending sort that zero sits below any
        ' non-negative distance.
        Dim arrayct(4) As Single
        ' smax is the larger of SX and SY. One third of it is the lower bound for ha2effx and
        ' ha2effy.
        Dim smax As Single = Math.Max(SX, SY)
        ' Cell width and height of every counting grid. Each marked cell adds ESX * ESY = 0.01 to
        ' an area. Halving the step would quadruple both the array size and the loop count.
        Dim ESX As Single = 0.1
        Dim ESY As Single = ESX
        Dim TEMPbgx1 As Single, TEMPbgx2 As Single, TEMPbgy1 As Single, TEMPbgy2 As Single
        Dim CXLEFTbx As Single, CXRIGHTbx As Single, CYBOTTOMbx As Single, CYTOPbx As Single
        ' gridcol and gridrow are reused by all four grids. gridsize is recomputed before each
        ' Dim, so each grid is sized from its own box.
        Dim gridsize As Integer, gridcol As Integer, gridrow As Integer
        Dim xg As Single, yg As Single
        Dim Srx As Single
        Dim CDMIN As Single
        Dim axy As Integer
        Dim I As Integer

        ' Zeroed first so that a direction with no applied shear leaves its strength at 0 rather
        ' than at a value from an earlier call.
        Vcpx = 0
        Vcpy = 0

        '----Shear
        Vcp = "Vcp"
        If N > 1 Then Vcp = "Vcpg"
        Ncp = "Ncp" : If N > 1 Then Ncp = "Ncpg"
        ' Adjust multiplies every factored strength and is printed later as kcp. It is 2 when H is
        ' at least 2.5 and 1 otherwise. Example: H = 2.5 gives 2, and H = 2.4 gives 1.
        Adjust = 1
        If H >= 2.5 Then Adjust = 2

        ' kc is 24 for the three headed types whatever the cracking choice. For other types it
        ' takes kcr for "Yes" or kuncr for "No". If the crack combo holds neither text, kc keeps
        ' whatever value it already had.
        If AnchorProperties.AnchorType_Combo.Text = "Headed Stud" Or AnchorProperties.AnchorType_Combo.Text = "Headed Bolt" Or AnchorProperties.AnchorType_Combo.Text = "J or L Hook" Then
            kc = 24  'Headed anchors
        Else
            If MaterialProperties.ConCrack_Combo.Text = "Yes" Then kc = kcr
            If MaterialProperties.ConCrack_Combo.Text = "No" Then kc = kuncr
        End If

        ' Example: D = 0.5 and tuncr = 1100 give 10 × 0.5 × √1 = 5. With tuncr = 2200 the root is
        ' about 1.414, so CDMIN is about 7.07. It depends on neither direction, so it is computed
        ' once before the loop.
        CDMIN = 10 * D * Sqrt(tuncr / 1100)  'in inches

        ' Pass 1 handles shear along X and pass 2 shear along Y. A direction whose flag is False
        ' is skipped with Continue For. Its areas, factors and depth then keep their declared zero
        ' values, and Vcpx or Vcpy stays 0.
        For axy = 1 To 2
            If axy = 1 Then
                If ifshearx = False Then Continue For
            End If
            If axy = 2 Then
                If ifsheary = False Then Continue For
            End If

            ' The totals are gathered before this pass flips any sign. On the Y pass V_x has
            ' already been flipped by the X pass, but only D1y and D2y feed Vuytotal, so that flip
            ' does not reach the result.
            D1x = 0 : D2x = 0 : D1y = 0 : D2y = 0
            ' Every loop and direct index in this routine starts at 1, so entry 0 of
            ' anchAllAnchors is never read or changed.
            For I = 1 To anchAllAnchors.Count - 1
                If anchAllAnchors(I).V_x >= 0 Then D1x = D1x + anchAllAnchors(I).V_x
                If anchAllAnchors(I).V_x < 0 Then D2x = D2x + anchAllAnchors(I).V_x
                If anchAllAnchors(I).V_y >= 0 Then D1y = D1y + anchAllAnchors(I).V_y
                If anchAllAnchors(I).V_y < 0 Then D2y = D2y + anchAllAnchors(I).V_y
            Next I
            ' The governing total is the larger of the sum of non-negative components and the
            ' magnitude of the sum of negative ones. Example: V_x values 3, -2 and 4 give D1x = 7,
            ' D2x = -2 and Vuxtotal = 7.
            If axy = 1 Then
                Vuxtotal = Math.Max(D1x, Math.Abs(D2x))
            Else
                Vuytotal = Math.Max(D1y, Math.Abs(D2y))
            End If

            ' Reset on each pass so the Y centroid never includes sums gathered during the X pass.
            Nloadedx = 0 : Nloadedy = 0
            xsum = 0 : ysum = 0

            ' Sentinel extremes assume coordinates lie between -1000 and 1000. If no anchor is
            ' loaded in a direction, the extremes keep these values and the edge distances below
            ' are formed from them.
            xmax = -1000 : ymax = -1000 : xmin = 1000 : ymin = 1000

            If axy = 1 Then
                ' The sign of Vuxtot chooses the flip, and only anchors positive after the flip
                ' count as loaded. Example: with Vuxtot = -5, an anchor with V_x = -2 becomes 2
                ' and is loaded. One with V_x = 1 becomes -1 and is left out.
                If Vuxtot >= 0 Then VsignX = 1 Else VsignX = -1
                For I = 1 To anchAllAnchors.Count - 1
                    anchAllAnchors(I).V_x = VsignX * anchAllAnchors(I).V_x 'Change direction of V so that it is always (+)
                    ' The test is strict, so anchors with zero shear, or shear against the total,
                    ' are kept out of the count, the centroid sums, the extremes, the area grids
                    ' and the eccentricity sum.
                    If anchAllAnchors(I).V_x > 0 Then
                        Nloadedx = Nloadedx + 1
                        xsum = xsum + anchAllAnchors(I).x
                        ysum = ysum + anchAllAnchors(I).y
                        If anchAllAnchors(I).x >= xmax Then xmax = anchAllAnchors(I).x
                        If anchAllAnchors(I).y >= ymax Then ymax = anchAllAnchors(I).y
                        If anchAllAnchors(I).x < xmin Then xmin = anchAllAnchors(I).x
                        If anchAllAnchors(I).y < ymin Then ymin = anchAllAnchors(I).y
                    End If
                Next I

                ' One edge distance per side, measured from the outermost loaded anchor. Half of
                ' PLY or PLX appears in each term, so anchor coordinates are measured from the
                ' centre of that extent. ymax holds the largest y and ymin
                ' the smallest y, while xmax and xmin hold the largest and smallest x.
                arrayct(0) = PLY / 2 + PLCTOP - ymax
                arrayct(1) = PLY / 2 + PLCBOTTOM + ymin
                arrayct(2) = PLX / 2 + PLCRIGHT - xmax
                arrayct(3) = PLX / 2 + PLCLEFT + xmin
                ' After the ascending sort, slot 4 holds the largest value and slot 3 the next.
                ' The spare zero sorts into slot 0, so slot 1 is the smallest of four non-negative
                ' distances. Example: distances 10, 4, 18 and 7 plus the 0 sort to 0, 4, 7, 10,
                ' 18. That gives ca1xneg = 4, and the depth test starts from 18.
                Array.Sort(arrayct)
                ca1xneg = arrayct(1)

                ' The reduced depth is tested first against the largest distance divided by 1.5,
                ' then against the second largest. It never falls below smax / 3, and when both
                ' tests fail the full H is used. Example: with H = 10 and a largest distance of
                ' 12, 12 / 1.5 = 8 < 10. With SX = 6 and SY = 9, smax = 9 and the floor is 3, so
                ' ha2effx = 8.
                If arrayct(4) / 1.5 < H Then
                    ha2effx = Math.Max(arrayct(4) / 1.5, smax / 3)
                ElseIf arrayct(3) / 1.5 < H Then
                    ha2effx = Math.Max(arrayct(3) / 1.5, smax / 3)
                Else
                    ha2effx = H
                End If

                ' The box reaches from the first anchor minus the smaller of 1.5·ha2effx and
                ' CXLEFT to the last anchor plus the smaller of 1.5·ha2effx and CXRIGHT, and
                ' likewise in y with CYBOTTOM and CYTOP. It encloses every anchor only when the
                ' first list entry has the smallest x and y and the last entry the largest. Where
                ' an edge value is the smaller, squares are cut off at that line. Example: ha2effx
                ' = 8 and CXLEFT = 6 put the left bound 6 left of the first anchor, not 12. The
                ' reach in y also uses ha2effx.
                TEMPbgx1 = anchAllAnchors(1).x - Math.Min(1.5 * ha2effx, CXLEFT)
                TEMPbgx2 = anchAllAnchors(anchAllAnchors.Count - 1).x + Math.Min(1.5 * ha2effx, CXRIGHT)
                TEMPbgy1 = anchAllAnchors(1).y - Math.Min(1.5 * ha2effx, CYBOTTOM)
                TEMPbgy2 = anchAllAnchors(anchAllAnchors.Count - 1).y + Math.Min(1.5 * ha2effx, CYTOP)

                ' The same box built with CDMIN as the reach. Only the bond-area grid reads it,
                ' when indexb = 4, but it is computed on every pass.
                CXLEFTbx = anchAllAnchors(1).x - Math.Min(CDMIN, CXLEFT)
                CXRIGHTbx = anchAllAnchors(anchAllAnchors.Count - 1).x + Math.Min(CDMIN, CXRIGHT)
                CYBOTTOMbx = anchAllAnchors(1).y - Math.Min(CDMIN, CYBOTTOM)
                CYTOPbx = anchAllAnchors(anchAllAnchors.Count - 1).y + Math.Min(CDMIN, CYTOP)

                'x-direction projected area of the group
                gridsize = Math.Max(TEMPbgx2 - TEMPbgx1, TEMPbgy2 - TEMPbgy1) / ESX + 1
                ' gridsize is the number of cells along the longer side of the box plus one, converted
                ' to Integer with rounding. Dim takes upper bounds, so each side gets gridsize + 1
                ' slots, enough for the zero-based indexes gridcol - 1 and gridrow - 1. Example: a 30
                ' in. side gives 30 / 0.1 + 1 = 301, so the array is 302 × 302 × 2 Integers. Only
                ' layer 0 of the last dimension is used. The Dim runs again on each pass, so the
                ' grid starts all zero every time.
                Dim Projarea(gridsize, gridsize, 1) As Integer
                ' areatempx collects the union of the loaded anchors' squares, each of side
                ' 3·ha2effx, centred on its anchor and clipped to the box.
                areatempx = 0
                For I = 1 To anchAllAnchors.Count - 1
                    ' Only loaded anchors mark cells, but each one walks the whole box. The cost
                    ' grows with the number of loaded anchors times the number of cells.
                    If anchAllAnchors(I).V_x > 0 Then
                        gridcol = 1
                        gridrow = 1
                        ' The loop stops half a cell short of the far bound, so rounding that
                        ' builds up in the Single step cannot add a column or row beyond the box.
                        ' gridcol and gridrow are one-based column and row counters. They are reset
                        ' for each anchor so that all anchors address the same grid.
                        For xg = TEMPbgx1 To TEMPbgx2 - ESX / 2 Step ESX
                            For yg = TEMPbgy1 To TEMPbgy2 - ESY / 2 Step ESY
                                If Projarea(gridcol - 1, gridrow - 1, 0) <> 1 Then
                                    ' A cell counts when its centre lies in the half-open range
                                    ' (anchor − 1.5·ha2effx, anchor + 1.5·ha2effx] in both x and
                                    ' y. In this single-line form, both statements after the last
                                    ' Then run only when both tests pass. The flag stops a cell
                                    ' covered by two squares from being added twice. Example: one
                                    ' anchor clear of edges with ha2effx = 8 marks about 240 × 240
                                    ' cells, about 576, which is ANcox. With CXLEFT = 6 the left
                                    ' side is cut to 6, giving 18 × 24 = 432, a ratio of 0.75.
                                    If xg + ESX / 2 <= anchAllAnchors(I).x + 1.5 * ha2effx And xg + ESX / 2 > anchAllAnchors(I).x - 1.5 * ha2effx Then If yg + ESY / 2 <= anchAllAnchors(I).y + 1.5 * ha2effx And yg + ESY / 2 > anchAllAnchors(I).y - 1.5 * ha2effx Then areatempx = areatempx + ESX * ESY : Projarea(gridcol - 1, gridrow - 1, 0) = 1
                                End If
                                ' gridrow moves up one per y step and returns to 1 per column, so
                                ' (gridcol − 1, gridrow − 1) is always the zero-based cell the
                                ' current centre falls in.
                                gridrow = gridrow + 1
                            Next yg
                            gridrow = 1
                            gridcol = gridcol + 1
                        Next xg
                    End If
                Next I
                ' With indexb = 4, a second area is measured for bond. Each loaded anchor's square
                ' has half-width CDMIN instead of 1.5·ha2effx and is clipped to the CDMIN box.
                ' Example: CDMIN = 5 gives a 10 × 10 square of area 100, matching ANao for one
                ' anchor clear of edges.
                If indexb = 4 Then
                    gridsize = Math.Max(CXRIGHTbx - CXLEFTbx, CYTOPbx - CYBOTTOMbx) / ESX + 1
                    ' PRARX is sized by the same rule as Projarea but from the CDMIN box. Because
                    ' the Dim runs again on each pass, its flags start at zero every time.
                    Dim PRARX(gridsize, gridsize, 1) As Integer
                    areatemp2x = 0
                    For I = 1 To anchAllAnchors.Count - 1
                        If anchAllAnchors(I).V_x > 0 Then
                            gridcol = 1
                            gridrow = 1
                            For xg = CXLEFTbx To CXRIGHTbx - ESX / 2 Step ESX
                                For yg = CYBOTTOMbx To CYTOPbx - ESY / 2 Step ESY
                                    If PRARX(gridcol - 1, gridrow - 1, 0) <> 1 Then
                                        ' Same half-open cell-centre test and single-count flag as
                                        ' the breakout grid, with CDMIN as the reach.
                                        If xg + ESX / 2 <= anchAllAnchors(I).x + CDMIN And xg + ESX / 2 > anchAllAnchors(I).x - CDMIN Then If yg + ESY / 2 <= anchAllAnchors(I).y + CDMIN And yg + ESY / 2 > anchAllAnchors(I).y - CDMIN Then areatemp2x = areatemp2x + ESX * ESY : PRARX(gridcol - 1, gridrow - 1, 0) = 1
                                    End If
                                    gridrow = gridrow + 1
                                Next yg
                                gridrow = 1 : gridcol = gridcol + 1
                            Next xg
                        End If
                    Next I
                End If
                ' Mean y of the loaded anchors, used as the lever-arm origin for the X
                ' eccentricity. If no anchor has positive V_x, Nloadedx and ysum are both zero and
                ' the Single division gives NaN rather than raising an error. In that case the
                ' eccentricity loop adds nothing, so ycent is never read.
                ycent = ysum / Nloadedx
            End If

            ' The Y pass mirrors the X pass. It takes its flip from Vuytot, its depth ha2effy and
            ' its grids Projareay and PRARY, and in the eccentricity it swaps x for y.
            If axy = 2 Then
                If Vuytot >= 0 Then VsignY = 1 Else VsignY = -1

                ' Flipping V_y here leaves V_x as the X pass set it. Both are restored together
                ' after the direction loop.
                For I = 1 To anchAllAnchors.Count - 1
                    anchAllAnchors(I).V_y = VsignY * anchAllAnchors(I).V_y 'Change direction of V so that it is always (+)
                    If anchAllAnchors(I).V_y > 0 Then
                        Nloadedy = Nloadedy + 1
                        xsum = xsum + anchAllAnchors(I).x
                        ysum = ysum + anchAllAnchors(I).y
                        If anchAllAnchors(I).x >= xmax Then xmax = anchAllAnchors(I).x
                        If anchAllAnchors(I).y >= ymax Then ymax = anchAllAnchors(I).y
                        If anchAllAnchors(I).x < xmin Then xmin = anchAllAnchors(I).x
                        If anchAllAnchors(I).y < ymin Then ymin = anchAllAnchors(I).y
                    End If
                Next I

                arrayct(0) = PLY / 2 + PLCTOP - ymax
                arrayct(1) = PLY / 2 + PLCBOTTOM + ymin
                arrayct(2) = PLX / 2 + PLCRIGHT - xmax
                arrayct(3) = PLX / 2 + PLCLEFT + xmin
                ' The X pass's sort may have left its largest distance in the fifth slot.
                arrayct(4) = 0
                Array.Sort(arrayct)
                ' ca1yneg is chosen as ca1xneg was. With slot 4 zeroed, slot 1 is again the
                ' smallest of four non-negative distances.
                ca1yneg = arrayct(1)

                ' Same depth rule and smax / 3 floor as the X pass, fed by the distances measured
                ' from the anchors loaded in Y.
                If arrayct(4) / 1.5 < H Then
                    ha2effy = Math.Max(arrayct(4) / 1.5, smax / 3)
                ElseIf arrayct(3) / 1.5 < H Then
                    ha2effy = Math.Max(arrayct(3) / 1.5, smax / 3)
                Else
                    ha2effy = H
                End If

                ' The Y box uses ha2effy for the reach in both x and y, clipped by the same edge
                ' values as the X box.
                TEMPbgx1 = anchAllAnchors(1).x - Math.Min(1.5 * ha2effy, CXLEFT)
                TEMPbgx2 = anchAllAnchors(anchAllAnchors.Count - 1).x + Math.Min(1.5 * ha2effy, CXRIGHT)
                TEMPbgy1 = anchAllAnchors(1).y - Math.Min(1.5 * ha2effy, CYBOTTOM)
                TEMPbgy2 = anchAllAnchors(anchAllAnchors.Count - 1).y + Math.Min(1.5 * ha2effy, CYTOP)

                CXLEFTbx = anchAllAnchors(1).x - Math.Min(CDMIN, CXLEFT)
                CXRIGHTbx = anchAllAnchors(anchAllAnchors.Count - 1).x + Math.Min(CDMIN, CXRIGHT)
                CYBOTTOMbx = anchAllAnchors(1).y - Math.Min(CDMIN, CYBOTTOM)
                CYTOPbx = anchAllAnchors(anchAllAnchors.Count - 1).y + Math.Min(CDMIN, CYTOP)

                'y-direction projected area of the group
                gridsize = Math.Max(TEMPbgx2 - TEMPbgx1, TEMPbgy2 - TEMPbgy1) / ESX + 1
                ' Sized by the gridsize just computed from the Y box. It is separate from
                ' Projarea, so the Y area never sees cells marked on the X pass.
                Dim Projareay(gridsize, gridsize, 1) As Integer
                areatempy = 0
                For I = 1 To anchAllAnchors.Count - 1
                    If anchAllAnchors(I).V_y > 0 Then
                        gridcol = 1
                        gridrow = 1
                        For xg = TEMPbgx1 To TEMPbgx2 - ESX / 2 Step ESX
                            For yg = TEMPbgy1 To TEMPbgy2 - ESY / 2 Step ESY
                                If Projareay(gridcol - 1, gridrow - 1, 0) <> 1 Then
                                    If xg + ESX / 2 <= anchAllAnchors(I).x + 1.5 * ha2effy And xg + ESX / 2 > anchAllAnchors(I).x - 1.5 * ha2effy Then If yg + ESY / 2 <= anchAllAnchors(I).y + 1.5 * ha2effy And yg + ESY / 2 > anchAllAnchors(I).y - 1.5 * ha2effy Then areatempy = areatempy + ESX * ESY : Projareay(gridcol - 1, gridrow - 1, 0) = 1
                                End If
                                gridrow = gridrow + 1
                            Next yg
                            gridrow = 1
                            gridcol = gridcol + 1
                        Next xg
                    End If
                Next I
                ' Bond area for Y, built exactly like PRARX from the CDMIN box and the anchors
                ' loaded in Y.
                If indexb = 4 Then
                    gridsize = Math.Max(CXRIGHTbx - CXLEFTbx, CYTOPbx - CYBOTTOMbx) / ESX + 1
                    Dim PRARY(gridsize, gridsize, 1) As Integer
                    areatemp2y = 0
                    For I = 1 To anchAllAnchors.Count - 1
                        If anchAllAnchors(I).V_y > 0 Then
                            gridcol = 1
                            gridrow = 1
                            For xg = CXLEFTbx To CXRIGHTbx - ESX / 2 Step ESX
                                For yg = CYBOTTOMbx To CYTOPbx - ESY / 2 Step ESY
                                    If PRARY(gridcol - 1, gridrow - 1, 0) <> 1 Then
                                        If xg + ESX / 2 <= anchAllAnchors(I).x + CDMIN And xg + ESX / 2 > anchAllAnchors(I).x - CDMIN Then If yg + ESY / 2 <= anchAllAnchors(I).y + CDMIN And yg + ESY / 2 > anchAllAnchors(I).y - CDMIN Then areatemp2y = areatemp2y + ESX * ESY : PRARY(gridcol - 1, gridrow - 1, 0) = 1
                                    End If
                                    gridrow = gridrow + 1
                                Next yg
                                gridrow = 1 : gridcol = gridcol + 1
                            Next xg
                        End If
                    Next I
                End If
                ' xcent is the plain mean x of the loaded anchors, not a mean weighted by their
                ' shear.
                xcent = xsum / Nloadedy
            End If

            'Eccentricity of the shear load
            Srx = 0
            ' eVx is the sum of each loaded anchor's shear times its offset from the unweighted
            ' centroid, divided by Vuxtotal. Example: loaded anchors at y = 0 and y = 6 with V_x =
            ' 3 and 1 give ycent = 3 and Srx = 3·(−3) + 1·3 = −6. With Vuxtotal = 4 that makes eVx
            ' = −1.5, and only its magnitude is used later. A single loaded anchor sits on its own
            ' centroid, so its eVx is 0.
            If axy = 1 Then
                For I = 1 To anchAllAnchors.Count - 1
                    If anchAllAnchors(I).V_x > 0 Then Srx = Srx + anchAllAnchors(I).V_x * (anchAllAnchors(I).y - ycent)
                Next I
                eVx = Srx / Vuxtotal
            Else
                For I = 1 To anchAllAnchors.Count - 1
                    If anchAllAnchors(I).V_y > 0 Then Srx = Srx + anchAllAnchors(I).V_y * (anchAllAnchors(I).x - xcent)
                Next I
                eVy = Srx / Vuytotal
            End If

            ' Basic breakout strength of one anchor at the reduced depth. Headed studs and bolts
            ' with ha2effx from 11 to 25 inclusive use 16 and exponent 1.67, and every other case,
            ' J or L hooks included, uses kc and 1.5. Example: kc = 24, lamba = 1, Fc = 4000,
            ' ha2effx = 8 gives √4000 ≈ 63.25 and 8^1.5 ≈ 22.63. Then 24 × 63.25 × 22.63 / 1000 ≈
            ' 34.35.
            If axy = 1 Then
                If (AnchorProperties.AnchorType_Combo.Text = "Headed Stud" Or AnchorProperties.AnchorType_Combo.Text = "Headed Bolt") And (ha2effx >= 11 And ha2effx <= 25) Then
                    Nbx = (16 * lamba * Fc ^ 0.5 * ha2effx ^ 1.67) / 1000
                Else
                    Nbx = (kc * lamba * Fc ^ 0.5 * ha2effx ^ 1.5) / 1000
                End If
            Else
                If (AnchorProperties.AnchorType_Combo.Text = "Headed Stud" Or AnchorProperties.AnchorType_Combo.Text = "Headed Bolt") And (ha2effy >= 11 And ha2effy <= 25) Then
                    Nby = (16 * lamba * Fc ^ 0.5 * ha2effy ^ 1.67) / 1000
                Else
                    Nby = (kc * lamba * Fc ^ 0.5 * ha2effy ^ 1.5) / 1000
                End If
            End If

            ' Area of one anchor's full square, (3 * ha2effx)². So areatempx / ANcox is 1 for a
            ' single anchor clear of every edge. Example: ha2effx = 8 gives 9 × 64 = 576, which
            ' matches a 24 × 24 square.
            If axy = 1 Then ANcox = 9 * ha2effx ^ 2
            ' Same full-square area as ANcox, with ha2effy. Example: ha2effy = 6 gives 9 × 36 =
            ' 324, an 18 × 18 square.
            If axy = 2 Then ANcoy = 9 * ha2effy ^ 2

            tao = tcr 'critical bond stress
            ' Only the text "No" switches tao to tuncr. Any other text keeps tcr. tao is
            ' module-level, so the value remains after the call.
            If MaterialProperties.ConCrack_Combo.Text = "No" Then tao = tuncr
            ' Bond strength over the surface π·D·H, using the full H rather than the reduced
            ' depth. Example: lambabond = 1, tao = 1100, D = 0.5, H = 4 gives 1100 × 3.14159 × 0.5
            ' × 4 / 1000 ≈ 6.91.
            Nba = (lambabond * tao * 3.14159 * D * H) / 1000
            ' ANao is (2·CDMIN)², the area of one anchor's bond square. CDMIN = 5 gives 100. Nba
            ' and ANao are computed on every pass even when indexb is not 4.
            ANao = 4 * CDMIN ^ 2

            ' The factors are reset to 1 at the start of each pass. A branch below that sets no
            ' factor then leaves it neutral in the products rather than carrying a value over.
            If axy = 1 Then
                ecNx = 1
                ecNax = 1
                cpNx = 1
                cpNax = 1
            Else
                ecNy = 1
                ecNay = 1
                cpNy = 1
                cpNay = 1
            End If

            If axy = 1 Then
                ' Example: eVx = 4 and ha2effx = 8 give 2 × 4 / 24 ≈ 0.333, so ecNx = 1 / 1.333 =
                ' 0.75. A zero eccentricity gives 1.
                ecNx = Math.Min(1 / (1 + 2 * Math.Abs(eVx) / (3 * ha2effx)), 1.0)
                ' Bond eccentricity factor. Example: eVx = 4 and CDMIN = 5 give 1 / 1.8 ≈ 0.56.
                ' When indexb is not 4 it stays 1 from the reset.
                If indexb = 4 Then ecNax = Math.Min(1 / (1 + Math.Abs(eVx) / CDMIN), 1.0)
            Else
                ecNy = Math.Min(1 / (1 + 2 * Math.Abs(eVy) / (3 * ha2effy)), 1.0)
                If indexb = 4 Then ecNay = Math.Min(1 / (1 + Math.Abs(eVy) / CDMIN), 1.0)
            End If

            If axy = 1 Then
                ' edNx reaches its cap of 1 once ca1xneg is at least 1.5·ha2effx. Example: ca1xneg
                ' = 6 and ha2effx = 8 give 0.7 + 0.3 × 0.5 = 0.85. The bond version with CDMIN = 5
                ' and ca1xneg = 4 gives 0.7 + 0.24 = 0.94.
                edNx = Math.Min(0.7 + 0.3 * (ca1xneg / (1.5 * ha2effx)), 1)
                If indexb = 4 Then edNax = Math.Min(0.7 + 0.3 * (ca1xneg / CDMIN), 1)
            Else
                edNy = Math.Min(0.7 + 0.3 * (ca1yneg / (1.5 * ha2effy)), 1)
                If indexb = 4 Then edNay = Math.Min(0.7 + 0.3 * (ca1yneg / CDMIN), 1)
            End If

            ' CHIcn is 1.25 only for uncracked concrete with the three headed types, and 1 for
            ' every other combination. It is module-level and feeds both directions.
            If MaterialProperties.ConCrack_Combo.Text = "No" Then
                If AnchorProperties.AnchorType_Combo.Text = "Headed Stud" Or AnchorProperties.AnchorType_Combo.Text = "Headed Bolt" Or AnchorProperties.AnchorType_Combo.Text = "J or L Hook" Then
                    CHIcn = 1.25
                Else : CHIcn = 1.0
                End If
            Else : CHIcn = 1
            End If

            ' The splitting factor falls below 1 only for the four listed anchor types, and only
            ' when the concrete is uncracked, the Tension combo reads "No" and EdgeOption1 is
            ' checked. Example: cac = 20, ca1xneg = 6, ha2effx = 8 give Max(6, 12) / 20 = 0.6. The
            ' bond version with CDMIN = 5 gives Max(6, 5) / 20 = 0.3. For other types the Else
            ' sets cpNx and cpNy to 1, and the bond factors are already 1 from the reset.
            If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Or AnchorProperties.AnchorType_Combo.Text = "Undercut" Or AnchorProperties.AnchorType_Combo.Text = "Expansion" Or AnchorProperties.AnchorType_Combo.Text = "Screw" Then
                If MaterialProperties.ConCrack_Combo.Text = "No" And MaterialProperties.Tension_Combo.Text = "No" And MaterialProperties.EdgeOption1.Checked = True Then
                    If axy = 1 Then
                        ' In this single-line form both assignments after Then run only when
                        ' ca1xneg is at least cac.
                        If ca1xneg >= cac Then cpNx = 1 : cpNax = 1
                        If ca1xneg < cac Then
                            cpNx = Math.Max(ca1xneg, 1.5 * ha2effx) / cac
                            If indexb = 4 Then cpNax = Math.Max(ca1xneg, CDMIN) / cac
                        End If
                    Else
                        If ca1yneg >= cac Then cpNy = 1 : cpNay = 1
                        If ca1yneg < cac Then
                            cpNy = Math.Max(ca1yneg, 1.5 * ha2effy) / cac
                            If indexb = 4 Then cpNay = Math.Max(ca1yneg, CDMIN) / cac
                        End If
                    End If
                End If
            Else : cpNx = 1 : cpNy = 1
            End If

            'Concrete breakout strength and bond strength used for pryout
            If axy = 1 Then
                ' Example using the figures above: 432 / 576 = 0.75, times edNx 0.85, ecNx 0.75,
                ' CHIcn 1, cpNx 1 and Nbx 34.35, gives about 16.42.
                Vcpgx = areatempx / ANcox * edNx * ecNx * CHIcn * cpNx * Nbx
                ' The bond strength leaves out CHIcn. Example: bond area 100 / 100 with all
                ' factors 1 and Nba = 6.91 gives Nagx = 6.91.
                If indexb = 4 Then Nagx = areatemp2x / ANao * edNax * ecNax * cpNax * Nba
            End If
            If axy = 2 Then
                Vcpgy = areatempy / ANcoy * edNy * ecNy * CHIcn * cpNy * Nby
                If indexb = 4 Then Nagy = areatemp2y / ANao * edNay * ecNay * cpNay * Nba
            End If

            ' PHIseis is forced to 1.0 for these three code strings. For any other code it keeps
            ' the value it came in with, and the value set here stays in the shared variable after
            ' the call.
            If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then PHIseis = 1.0
            If axy = 1 Then
                If indexb <> 4 Then
                    ' When D529 is "Yes", the computed Vcpgx is replaced by Tcb529 / 0.75 before
                    ' factoring, so the breakout working above does not reach Vcpx. Example:
                    ' Tcb529 = 12 gives 16.
                    If D529 = "Yes" Then
                        Vcpgx = Tcb529 / 0.75
                    End If
                    ' Example: PHIseis 1, say PHIcvp 0.7, Adjust 2 and Vcpgx 16.42 give Vcpx ≈
                    ' 22.99.
                    Vcpx = PHIseis * PHIcvp * Adjust * Vcpgx
                End If
                If indexb = 4 Then
                    If D529 = "Yes" Then
                        Vcpgx = Tcb529 / 0.75
                    End If
                    ' For indexb = 4 the lesser of breakout and bond strength is factored.
                    ' Example: Min(16.42, 6.91) = 6.91, and × 0.7 × 2 that gives about 9.67.
                    Vcpx = PHIseis * PHIcvp * Adjust * Math.Min(Vcpgx, Nagx)
                End If
                ' Demand over design strength. Example: Vuxtotal 7 over Vcpx 22.99 gives about
                ' 0.30.
                util_xstrength(3) = Vuxtotal / Vcpx
            End If

            If axy = 2 Then
                If indexb <> 4 Then
                    If D529 = "Yes" Then
                        Vcpgy = Tcb529 / 0.75
                    End If
                    Vcpy = PHIseis * PHIcvp * Adjust * Vcpgy
                End If
                If indexb = 4 Then
                    If D529 = "Yes" Then
                        Vcpgy = Tcb529 / 0.75
                    End If
                    Vcpy = PHIseis * PHIcvp * Adjust * Math.Min(Vcpgy, Nagy)
                End If
                ' Same demand-over-strength ratio for Y, from Vuytotal and Vcpy.
                util_ystrength(3) = Vuytotal / Vcpy
            End If
        Next axy

        ' This runs before the WriteOutput exit, so the caller always gets V_x and V_y back with
        ' their entry signs. Multiplying by ±1 twice returns each value exactly.
        For I = 1 To anchAllAnchors.Count - 1
            anchAllAnchors(I).V_x = VsignX * anchAllAnchors(I).V_x
            anchAllAnchors(I).V_y = VsignY * anchAllAnchors(I).V_y
        Next I

        ' With WriteOutput = 0 the results stay stored in the shared variables and nothing is
        ' printed.
        If WriteOutput = 0 Then Exit Sub
        Vcp = "Vcp"
        If N > 1 Then Vcp = "Vcpg"
        Ncp = "Ncp" : If N > 1 Then Ncp = "Ncpg"
        ' The section heading goes to both the simpdoc report and the doc report. Its subscript is
        ' cp when N = 1 and cpg otherwise.
        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Call Output.simp_bold(simpdoc, simppage, simp_gfx, "7. CONCRETE PRYOUT STRENGTH OF ANCHOR IN SHEAR, ")
        If N = 1 Then
            Call Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cp")
        Else
            Call Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cpg")
        End If
        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)

        Call Output.NewLine(doc, page, gfx, 1)
        Call Output.CheckLine(doc, page, gfx, 4)
        Call Output.bold(doc, page, gfx, "7. CONCRETE PRYOUT STRENGTH OF ANCHOR IN SHEAR, ")
        If N = 1 Then
            Call Output.bold_regsubreg(doc, page, gfx, "ϕV", "cp")
        Else
            Call Output.bold_regsubreg(doc, page, gfx, "ϕV", "cpg")
        End If
        Call Output.NewLine(doc, page, gfx, 2)
        ' A leading 0.75 is printed only when code is none of the three strings and PHIseis equals
        ' 0.75. Otherwise plain ϕ is shown. Every strength line below uses the same test, so the
        ' formula line and the numbers agree.
        If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
            If N = 1 Then
                Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                Call Output.regsubreg(doc, page, gfx, "= 0.75ϕk", "cp")
                Call Output.regsubreg(doc, page, gfx, "N", "cp")
                Call Output.NewLine(doc, page, gfx, 2)
            Else
                Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                Call Output.regsubreg(doc, page, gfx, "= 0.75ϕk", "cp")
                Call Output.regsubreg(doc, page, gfx, "N", "cpg")
                Call Output.NewLine(doc, page, gfx, 2)
            End If
        Else
            If N = 1 Then
                Call Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                Call Output.regsubreg(doc, page, gfx, "= ϕk", "cp")
                Call Output.regsubreg(doc, page, gfx, "N", "cp")
                Call Output.NewLine(doc, page, gfx, 2)
            Else
                Call Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                Call Output.regsubreg(doc, page, gfx, "= ϕk", "cp")
                Call Output.regsubreg(doc, page, gfx, "N", "cpg")
                Call Output.NewLine(doc, page, gfx, 2)
            End If
        End If

        ' The printed kcp uses the same H >= 2.5 test as Adjust, so it reads 2.0 exactly when
        ' Adjust is 2.
        If H >= 2.5 Then
            Call Output.regsubreg(doc, page, gfx, "h", "ef ")
            Call Output.under(doc, page, gfx, ">")
            Call Output.reg(doc, page, gfx, " 2.5 in. ......")
            Call Output.regsubreg(doc, page, gfx, "k", "cp")
            Call Output.reg(doc, page, gfx, "= 2.0")
            Call Output.NewLine(doc, page, gfx, 1)
        Else
            Call Output.regsubreg(doc, page, gfx, "h", "ef")
            Call Output.reg(doc, page, gfx, "< 2.5 In. ......")
            Call Output.regsubreg(doc, page, gfx, "k", "cp")
            Call Output.reg(doc, page, gfx, "= 1.0")
            Call Output.NewLine(doc, page, gfx, 1)
        End If

        If N = 1 Then
            Call Output.regsubreg(doc, page, gfx, "N", "cp")
        Else : Call Output.regsubreg(doc, page, gfx, "N", "cpg")
        End If

        ' For indexb = 4 the text names the lesser of bond and breakout strength, matching the
        ' Math.Min used in the calculation.
        If N = 1 Then
            If indexb <> 4 Then
                Call Output.regsubreg(doc, page, gfx, "= N", "cb")
                Call Output.NewLine(doc, page, gfx, 2)
            Else
                Call Output.reg(doc, page, gfx, "= Lesser Of ")
                Call Output.regsubreg(doc, page, gfx, "N", "a")
                Call Output.regsubreg(doc, page, gfx, "And N", "cb")
                Call Output.NewLine(doc, page, gfx, 2)
            End If
        Else
            If indexb <> 4 Then
                Call Output.regsubreg(doc, page, gfx, "= N", "cbg")
                Call Output.NewLine(doc, page, gfx, 1)
                ' With D529 "Yes", the text shows Tcb529 and Tcb529 / 0.75 to two decimals, the
                ' same value that replaced the computed breakout strength.
                If D529 = "Yes" Then
                    Call Output.CheckLine(doc, page, gfx, 2)
                    Call Output.reg(doc, page, gfx, "where ")
                    Call Output.regsubreg(doc, page, gfx, "N", "cbg")
                    Call Output.reg(doc, page, gfx, "= " & Format(Tcb529, "0.00") & "/0.75 = " & Format(Tcb529 / 0.75, "0.00") & " kips (since anchor reinforcement For tension Is provided In accordance With " & secD529 & ".")
                    Call Output.NewLine(doc, page, gfx, 2)
                Else
                    Call Output.CheckLine(doc, page, gfx, 2)
                    Call Output.reg(doc, page, gfx, "where ")
                    Call Output.regsubreg(doc, page, gfx, "N", "cbg")
                    Call Output.reg(doc, page, gfx, "is determined for anchors carrying shear in the direction of the applied shear force (see Anchor Forces table) assuming ")
                    Call Output.regsubreg(doc, page, gfx, "e'", "N")
                    Call Output.regsubreg(doc, page, gfx, "= e'", "V")
                    Call Output.NewLine(doc, page, gfx, 2)
                End If
            Else
                Call Output.reg(doc, page, gfx, "= Lesser of ")
                Call Output.regsubreg(doc, page, gfx, "N", "ag")
                Call Output.regsubreg(doc, page, gfx, "and N", "cbg")
                Call Output.NewLine(doc, page, gfx, 1)
                If D529 = "Yes" Then
                    Call Output.CheckLine(doc, page, gfx, 3)
                    Call Output.reg(doc, page, gfx, "where ")
                    Call Output.regsubreg(doc, page, gfx, "N", "cbg")
                    Call Output.reg(doc, page, gfx, "= " & Format(Tcb529, "0.00") & "/0.75 = " & Format(Tcb529 / 0.75, "0.00") & " kips (since anchor reinforcement for tension is provided in accordance with " & secD529 & ") and ")
                    Call Output.regsubreg(doc, page, gfx, "N", "ag")
                    Call Output.reg(doc, page, gfx, "is determined for anchors carrying shear in the direction of the applied shear force (see Anchor Forces table) assuming ")
                    Call Output.regsubreg(doc, page, gfx, "e'", "N")
                    Call Output.regsubreg(doc, page, gfx, "= e'", "V")
                    Call Output.NewLine(doc, page, gfx, 2)
                Else
                    Call Output.CheckLine(doc, page, gfx, 2)
                    Call Output.reg(doc, page, gfx, "where ")
                    Call Output.regsubreg(doc, page, gfx, "N", "ag")
                    Call Output.regsubreg(doc, page, gfx, "and N", "cbg")
                    Call Output.reg(doc, page, gfx, "are determined for anchors carrying shear in the direction of the applied shear force (see Anchor Forces table) assuming ")
                    Call Output.regsubreg(doc, page, gfx, "e'", "N")
                    Call Output.regsubreg(doc, page, gfx, "= e'", "V")
                    Call Output.NewLine(doc, page, gfx, 2)
                End If
            End If
        End If

        ' The directions are printed in the same order as they were computed, reading the locals
        ' the calculation loop left behind. A skipped direction prints its notice to both reports
        ' and jumps with GoTo 1000 to the Next at the end of the loop body.
        For axy = 1 To 2
            If axy = 1 Then
                Call Output.CheckLine(doc, page, gfx, 2)
                Call Output.reg(doc, page, gfx, "Shear in X-Direction")
                Call Output.NewLine(doc, page, gfx, 1)
                Call Output.reg(doc, page, gfx, "------------------------------------------------")
                Call Output.NewLine(doc, page, gfx, 1)
                If ifshearx = False Then
                    Call Output.reg(doc, page, gfx, "No applied shear in X-direction; concrete pryout strength calculation of anchor in shear for X-direction is skipped.")
                    Call Output.NewLine(doc, page, gfx, 2)
                    Call Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in X-direction; concrete pryout strength calculation of anchor in shear for X-direction is skipped.")
                    Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    GoTo 1000
                End If
                Call Output.simp_reg(simpdoc, simppage, simp_gfx, "Design strength for shear in X-Direction: ")
            End If

            If axy = 2 Then
                Call Output.CheckLine(doc, page, gfx, 2)
                Call Output.reg(doc, page, gfx, "Shear in Y-Direction")
                Call Output.NewLine(doc, page, gfx, 1)
                Call Output.reg(doc, page, gfx, "------------------------------------------------")
                Call Output.NewLine(doc, page, gfx, 1)
                If ifsheary = False Then
                    Call Output.reg(doc, page, gfx, "No applied shear in Y-direction; concrete pryout strength calculation of anchor in shear for Y-direction is skipped.")
                    Call Output.NewLine(doc, page, gfx, 2)
                    Call Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in Y-direction; concrete pryout strength calculation of anchor in shear for Y-direction is skipped.")
                    Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    GoTo 1000
                End If
                Call Output.simp_reg(simpdoc, simppage, simp_gfx, "Design strength for shear in Y-Direction: ")
            End If

            ' The same PHIseis forcing as in the calculation, so the later tests on PHIseis = 0.75
            ' see the value that was factored in.
            If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then PHIseis = 1.0

            If axy = 1 Then
                ' Vcpx is recomputed from the same PHIseis, PHIcvp, Adjust and Vcpgx as in the
                ' calculation loop, so the printed value matches the stored one.
                If indexb <> 4 Then
                    If D529 = "Yes" Then
                        Vcpgx = Tcb529 / 0.75
                    End If
                    Vcpx = PHIseis * PHIcvp * Adjust * Vcpgx
                    ' The breakout working is printed only when D529 is "No". With "Yes" only the
                    ' factored line appears, built on the substituted Vcpgx.
                    If D529 = "No" Then
                        If N > 1 Then
                            Call Output.regsubreg(doc, page, gfx, "N", "cbg")
                            Call Output.shift_x(115)
                            Call Output.regsubreg(doc, page, gfx, "= (A", "Nc")
                            Call Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Call Output.regsubreg(doc, page, gfx, ") Ψ", "ec,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "ed,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
                            Call Output.regsubreg(doc, page, gfx, "N", "b")
                            Call Output.NewLine(doc, page, gfx, 1)
                        End If
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "ϕN", "cb")
                            Call Output.shift_x(115)
                            Call Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
                            Call Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Call Output.regsubreg(doc, page, gfx, ") Ψ", "ed,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
                            Call Output.regsubreg(doc, page, gfx, "N", "b")
                            Call Output.NewLine(doc, page, gfx, 1)
                        End If
                        Call Output.shift_x(115)
                        ' The area numerator, denominator and factors print in the order they were
                        ' multiplied. The format "############0.00" always gives at least one
                        ' digit before the point and two after it.
                        Call Output.reg(doc, page, gfx, "= (" & Format(areatempx, "############0.00") & "/" & Format(ANcox, "############0.00") & ")×")
                        ' ecNx is printed only for N > 1, but it is part of the product in Vcpgx
                        ' in every case.
                        If N > 1 Then Call Output.reg(doc, page, gfx, Format(ecNx, "0.00") & "×")
                        Call Output.reg(doc, page, gfx, Format(edNx, "0.00") & "×" & Format(CHIcn, "0.00") & "×" & Format(cpNx, "0.00") & "×" & Format(Nbx, "############0.00"))
                        Call Output.NewLine(doc, page, gfx, 1)
                        Call Output.shift_x(115)
                        Call Output.reg(doc, page, gfx, "= " & Format(Vcpgx, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                        If N > 1 Then
                            Call Output.regsubreg(doc, page, gfx, "N", "cpg")
                            Call Output.regsubreg(doc, page, gfx, "= N", "cbg")
                            Call Output.reg(doc, page, gfx, "= " & Format(Vcpgx, "############0.00") & " kips")
                            Call Output.NewLine(doc, page, gfx, 2)
                        End If
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "N", "cp")
                            Call Output.regsubreg(doc, page, gfx, "= N", "cb")
                            Call Output.reg(doc, page, gfx, "= " & Format(Vcpgx, "############0.00") & " kips")
                            Call Output.NewLine(doc, page, gfx, 2)
                        End If
                    End If
                    ' In the 0.75 branch the full report shows no utilization ratio. The other
                    ' branch prints util_xstrength(3) as computed in the calculation loop.
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                        Else
                            Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                        End If
                        ' PHIcvp and Adjust are joined with default number formatting, while the
                        ' strengths use the fixed two-decimal format.
                        Call Output.reg(doc, page, gfx, "= 0.75×" & PHIcvp & "×" & Adjust & "×" & Format(Vcpgx, "############0.00") & " = " & Format(Vcpx, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    Else
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                        Else
                            Call Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                        End If
                        Call Output.reg(doc, page, gfx, "= " & PHIcvp & "×" & Adjust & "×" & Format(Vcpgx, "############0.00") & " = " & Format(Vcpx, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 1)
                        Call Output.reg(doc, page, gfx, "Strength utilization ratio = ")
                        Call Output.reg(doc, page, gfx, Format(util_xstrength(3), "0.00"))
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If

                    ' simpdoc receives only the final factored strength and, outside the 0.75
                    ' case, the utilization ratio.
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "0.75ϕV", "cp")
                        Else
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "0.75ϕV", "cpg")
                        End If
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcpx, "############0.00") & " kips")
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    Else
                        If N = 1 Then
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cp")
                        Else
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cpg")
                        End If
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcpx, "############0.00") & " kips")
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "Strength utilization ratio = ")
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, Format(util_xstrength(3), "0.00"))
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    End If
                End If
                ' For indexb = 4 in X, Vcpx is not recomputed here. It keeps the Math.Min value
                ' set in the calculation loop.
                If indexb = 4 Then
                    If N > 1 Then
                        Call Output.regsubreg(doc, page, gfx, "N", "ag")
                        Call Output.shift_x(115)
                        Call Output.regsubreg(doc, page, gfx, "= (A", "Na")
                        Call Output.regsubreg(doc, page, gfx, "/ A", "Nao")
                        Call Output.regsubreg(doc, page, gfx, ") Ψ", "ec,Na")
                        Call Output.regsubreg(doc, page, gfx, "Ψ", "ed,Na")
                        Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,Na")
                        Call Output.regsubreg(doc, page, gfx, "N", "ba")
                        Call Output.NewLine(doc, page, gfx, 1)
                    End If
                    If N = 1 Then
                        Call Output.regsubreg(doc, page, gfx, "N", "a")
                        Call Output.shift_x(115)
                        Call Output.regsubreg(doc, page, gfx, "= (A", "Na")
                        Call Output.regsubreg(doc, page, gfx, "/ A", "Nao")
                        Call Output.regsubreg(doc, page, gfx, ") Ψ", "ed,Na")
                        Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,Na")
                        Call Output.regsubreg(doc, page, gfx, "N", "ba")
                        Call Output.NewLine(doc, page, gfx, 1)
                    End If
                    ' Bond working line: areatemp2x over ANao, then the bond factors. ecNax
                    ' appears only for N > 1.
                    Call Output.shift_x(115)
                    Call Output.reg(doc, page, gfx, "= (" & Format(areatemp2x, "############0.00") & "/" & Format(ANao, "############0.00") & ")×")
                    If N > 1 Then Call Output.reg(doc, page, gfx, Format(ecNax, "0.00") & "×")
                    Call Output.reg(doc, page, gfx, Format(edNax, "0.00") & "×" & Format(cpNax, "0.00") & "×" & Format(Nba, "############0.00"))
                    Call Output.NewLine(doc, page, gfx, 1)
                    Call Output.shift_x(115)
                    Call Output.reg(doc, page, gfx, "= " & Format(Nagx, "############0.00") & " kips")
                    Call Output.NewLine(doc, page, gfx, 2)

                    ' The breakout working for indexb = 4 is also printed only when D529 is "No".
                    ' Either way the min line below uses the Vcpgx that was actually factored.
                    If D529 = "No" Then
                        If N > 1 Then
                            Call Output.regsubreg(doc, page, gfx, "N", "cbg")
                            Call Output.shift_x(115)
                            Call Output.regsubreg(doc, page, gfx, "= (A", "Nc")
                            Call Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Call Output.regsubreg(doc, page, gfx, ") Ψ", "ec,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "ed,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
                            Call Output.regsubreg(doc, page, gfx, "N", "b")
                            Call Output.NewLine(doc, page, gfx, 1)
                        End If
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "ϕN", "cb")
                            Call Output.shift_x(115)
                            Call Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
                            Call Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Call Output.regsubreg(doc, page, gfx, ") Ψ", "ed,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
                            Call Output.regsubreg(doc, page, gfx, "N", "b")
                            Call Output.NewLine(doc, page, gfx, 1)
                        End If
                        Call Output.shift_x(115)
                        Call Output.reg(doc, page, gfx, "= (" & Format(areatempx, "############0.00") & "/" & Format(ANcox, "############0.00") & ")×")
                        If N > 1 Then Call Output.reg(doc, page, gfx, Format(ecNx, "0.00") & "×")
                        Call Output.reg(doc, page, gfx, Format(edNx, "0.00") & "×" & Format(CHIcn, "0.00") & "×" & Format(cpNx, "0.00") & "×" & Format(Nbx, "############0.00"))
                        Call Output.NewLine(doc, page, gfx, 1)
                        Call Output.shift_x(115)
                        Call Output.reg(doc, page, gfx, "= " & Format(Vcpgx, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If
                    ' The value printed is Math.Min(Vcpgx, Nagx), the same quantity the
                    ' calculation loop multiplied into Vcpx.
                    If N > 1 Then
                        Call Output.regsubreg(doc, page, gfx, "N", "cpg")
                        Call Output.reg(doc, page, gfx, "= min{")
                        Call Output.regsubreg(doc, page, gfx, "N", "ag")
                        Call Output.regsubreg(doc, page, gfx, ", N", "cbg")
                        Call Output.reg(doc, page, gfx, "} = " & Format(Math.Min(Vcpgx, Nagx), "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If
                    If N = 1 Then
                        Call Output.regsubreg(doc, page, gfx, "N", "cp")
                        Call Output.reg(doc, page, gfx, "= min{")
                        Call Output.regsubreg(doc, page, gfx, "N", "a")
                        Call Output.regsubreg(doc, page, gfx, ", N", "cb")
                        Call Output.reg(doc, page, gfx, "} = " & Format(Math.Min(Vcpgx, Nagx), "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If
                    ' The same 0.75 test as the other branches decides whether the utilization
                    ' ratio line appears.
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                        Else
                            Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                        End If
                        Call Output.reg(doc, page, gfx, "= 0.75×" & PHIcvp & "×" & Adjust & "×" & Format(Math.Min(Vcpgx, Nagx), "############0.00") & " = " & Format(Vcpx, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    Else
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                        Else
                            Call Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                        End If
                        Call Output.reg(doc, page, gfx, "= " & PHIcvp & "×" & Adjust & "×" & Format(Math.Min(Vcpgx, Nagx), "############0.00") & " = " & Format(Vcpx, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 1)
                        Call Output.reg(doc, page, gfx, "Strength utilization ratio = ")
                        Call Output.reg(doc, page, gfx, Format(util_xstrength(3), "0.00"))
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If

                    ' Summary lines for indexb = 4 in X. They read Vcpx and util_xstrength(3) as
                    ' stored by the calculation loop.
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "0.75ϕV", "cp")
                        Else
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "0.75ϕV", "cpg")
                        End If
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcpx, "############0.00") & " kips")
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    Else
                        If N = 1 Then
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cp")
                        Else
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cpg")
                        End If
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcpx, "############0.00") & " kips")
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "Strength utilization ratio = ")
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, Format(util_xstrength(3), "0.00"))
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    End If
                End If
            End If

            ' Forced again before the Y branch. It has no further effect because the value was
            ' already set on the X iteration or the loop's first pass.
            If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then PHIseis = 1.0

            ' The Y branch mirrors X, reading Vcpgy, Nagy, areatempy, ANcoy and util_ystrength(3).
            If axy = 2 Then
                If indexb <> 4 Then
                    If D529 = "Yes" Then
                        Vcpgy = Tcb529 / 0.75
                    End If
                    ' Recomputed from the values the calculation loop used, so the printed Vcpy
                    ' matches the stored one.
                    Vcpy = PHIseis * PHIcvp * Adjust * Vcpgy
                    If D529 = "No" Then
                        If N > 1 Then
                            Call Output.regsubreg(doc, page, gfx, "N", "cbg")
                            Call Output.shift_x(115)
                            Call Output.regsubreg(doc, page, gfx, "= (A", "Nc")
                            Call Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Call Output.regsubreg(doc, page, gfx, ") Ψ", "ec,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "ed,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
                            Call Output.regsubreg(doc, page, gfx, "N", "b")
                            Call Output.NewLine(doc, page, gfx, 1)
                        End If
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "ϕN", "cb")
                            Call Output.shift_x(115)
                            Call Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
                            Call Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Call Output.regsubreg(doc, page, gfx, ") Ψ", "ed,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
                            Call Output.regsubreg(doc, page, gfx, "N", "b")
                            Call Output.NewLine(doc, page, gfx, 1)
                        End If
                        Call Output.shift_x(115)
                        Call Output.reg(doc, page, gfx, "= (" & Format(areatempy, "############0.00") & "/" & Format(ANcoy, "############0.00") & ")×")
                        If N > 1 Then Call Output.reg(doc, page, gfx, Format(ecNy, "0.00") & "×")
                        Call Output.reg(doc, page, gfx, Format(edNy, "0.00") & "×" & Format(CHIcn, "0.00") & "×" & Format(cpNy, "0.00") & "×" & Format(Nby, "############0.00"))
                        Call Output.NewLine(doc, page, gfx, 1)
                        Call Output.shift_x(115)
                        Call Output.reg(doc, page, gfx, "= " & Format(Vcpgy, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                        If N > 1 Then
                            Call Output.regsubreg(doc, page, gfx, "N", "cpg")
                            Call Output.regsubreg(doc, page, gfx, "= N", "cbg")
                            Call Output.reg(doc, page, gfx, "= " & Format(Vcpgy, "############0.00") & " kips")
                            Call Output.NewLine(doc, page, gfx, 2)
                        End If
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "N", "cp")
                            Call Output.regsubreg(doc, page, gfx, "= N", "cb")
                            Call Output.reg(doc, page, gfx, "= " & Format(Vcpgy, "############0.00") & " kips")
                            Call Output.NewLine(doc, page, gfx, 2)
                        End If
                    End If
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                        Else
                            Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                        End If
                        Call Output.reg(doc, page, gfx, "= 0.75×" & PHIcvp & "×" & Adjust & "×" & Format(Vcpgy, "############0.00") & " = " & Format(Vcpy, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    Else
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                        Else
                            Call Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                        End If
                        Call Output.reg(doc, page, gfx, "= " & PHIcvp & "×" & Adjust & "×" & Format(Vcpgy, "############0.00") & " = " & Format(Vcpy, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 1)
                        Call Output.reg(doc, page, gfx, "Strength utilization ratio = ")
                        Call Output.reg(doc, page, gfx, Format(util_ystrength(3), "0.00"))
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "0.75ϕV", "cp")
                        Else
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "0.75ϕV", "cpg")
                        End If
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcpy, "############0.00") & " kips")
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    Else
                        If N = 1 Then
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cp")
                        Else
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cpg")
                        End If
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcpy, "############0.00") & " kips")
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "Strength utilization ratio = ")
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, Format(util_ystrength(3), "0.00"))
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    End If
                End If
                ' Unlike the X branch for indexb = 4, this one recomputes Vcpy, applying the D529
                ' substitution first. The result equals the value from the calculation loop.
                If indexb = 4 Then
                    If D529 = "Yes" Then
                        Vcpgy = Tcb529 / 0.75
                    End If
                    Vcpy = PHIseis * PHIcvp * Adjust * Math.Min(Vcpgy, Nagy)
                    If N > 1 Then
                        Call Output.regsubreg(doc, page, gfx, "N", "ag")
                        Call Output.shift_x(115)
                        Call Output.regsubreg(doc, page, gfx, "= (A", "Na")
                        Call Output.regsubreg(doc, page, gfx, "/ A", "Nao")
                        Call Output.regsubreg(doc, page, gfx, ") Ψ", "ec,Na")
                        Call Output.regsubreg(doc, page, gfx, "Ψ", "ed,Na")
                        Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,Na")
                        Call Output.regsubreg(doc, page, gfx, "N", "ba")
                        Call Output.NewLine(doc, page, gfx, 1)
                    End If
                    If N = 1 Then
                        Call Output.regsubreg(doc, page, gfx, "N", "a")
                        Call Output.shift_x(115)
                        Call Output.regsubreg(doc, page, gfx, "= (A", "Na")
                        Call Output.regsubreg(doc, page, gfx, "/ A", "Nao")
                        Call Output.regsubreg(doc, page, gfx, ") Ψ", "ed,Na")
                        Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,Na")
                        Call Output.regsubreg(doc, page, gfx, "N", "ba")
                        Call Output.NewLine(doc, page, gfx, 1)
                    End If
                    Call Output.shift_x(115)
                    ' Bond working for Y: areatemp2y over ANao with ecNay, edNay, cpNay and Nba.
                    ' ecNay is printed only for N > 1.
                    Call Output.reg(doc, page, gfx, "= (" & Format(areatemp2y, "############0.00") & "/" & Format(ANao, "############0.00") & ")×")
                    If N > 1 Then Call Output.reg(doc, page, gfx, Format(ecNay, "0.00") & "×")
                    Call Output.reg(doc, page, gfx, Format(edNay, "0.00") & "×" & Format(cpNay, "0.00") & "×" & Format(Nba, "############0.00"))
                    Call Output.NewLine(doc, page, gfx, 1)
                    Call Output.shift_x(115)
                    Call Output.reg(doc, page, gfx, "= " & Format(Nagy, "############0.00") & " kips")
                    Call Output.NewLine(doc, page, gfx, 2)

                    If D529 = "No" Then
                        If N > 1 Then
                            Call Output.regsubreg(doc, page, gfx, "N", "cbg")
                            Call Output.shift_x(115)
                            Call Output.regsubreg(doc, page, gfx, "= (A", "Nc")
                            Call Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Call Output.regsubreg(doc, page, gfx, ") Ψ", "ec,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "ed,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
                            Call Output.regsubreg(doc, page, gfx, "N", "b")
                            Call Output.NewLine(doc, page, gfx, 1)
                        End If
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "ϕN", "cb")
                            Call Output.shift_x(115)
                            Call Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
                            Call Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Call Output.regsubreg(doc, page, gfx, ") Ψ", "ed,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "c,N")
                            Call Output.regsubreg(doc, page, gfx, "Ψ", "cp,N")
                            Call Output.regsubreg(doc, page, gfx, "N", "b")
                            Call Output.NewLine(doc, page, gfx, 1)
                        End If
                        Call Output.shift_x(115)
                        Call Output.reg(doc, page, gfx, "= (" & Format(areatempy, "############0.00") & "/" & Format(ANcoy, "############0.00") & ")×")
                        If N > 1 Then Call Output.reg(doc, page, gfx, Format(ecNy, "0.00") & "×")
                        Call Output.reg(doc, page, gfx, Format(edNy, "0.00") & "×" & Format(CHIcn, "0.00") & "×" & Format(cpNy, "0.00") & "×" & Format(Nby, "############0.00"))
                        Call Output.NewLine(doc, page, gfx, 1)
                        Call Output.shift_x(115)
                        Call Output.reg(doc, page, gfx, "= " & Format(Vcpgy, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If

                    ' Prints Math.Min(Vcpgy, Nagy), the quantity factored into Vcpy.
                    If N > 1 Then
                        Call Output.regsubreg(doc, page, gfx, "N", "cpg")
                        Call Output.reg(doc, page, gfx, "= min{")
                        Call Output.regsubreg(doc, page, gfx, "N", "ag")
                        Call Output.regsubreg(doc, page, gfx, ", N", "cbg")
                        Call Output.reg(doc, page, gfx, "} = " & Format(Math.Min(Vcpgy, Nagy), "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If
                    If N = 1 Then
                        Call Output.regsubreg(doc, page, gfx, "N", "cp")
                        Call Output.reg(doc, page, gfx, "= min{")
                        Call Output.regsubreg(doc, page, gfx, "N", "a")
                        Call Output.regsubreg(doc, page, gfx, ", N", "cb")
                        Call Output.reg(doc, page, gfx, "} = " & Format(Math.Min(Vcpgy, Nagy), "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If
                    ' The same 0.75 test as the X branches decides between the 0.75ϕ form without
                    ' a ratio and the ϕ form with the utilization ratio.
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                        Else
                            Call Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                        End If
                        Call Output.reg(doc, page, gfx, "= 0.75×" & PHIcvp & "×" & Adjust & "×" & Format(Math.Min(Vcpgy, Nagy), "############0.00") & " = " & Format(Vcpy, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 2)
                    Else
                        If N = 1 Then
                            Call Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                        Else
                            Call Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                        End If
                        Call Output.reg(doc, page, gfx, "= " & PHIcvp & "×" & Adjust & "×" & Format(Math.Min(Vcpgy, Nagy), "############0.00") & " = " & Format(Vcpy, "############0.00") & " kips")
                        Call Output.NewLine(doc, page, gfx, 1)
                        Call Output.reg(doc, page, gfx, "Strength utilization ratio = ")
                        Call Output.reg(doc, page, gfx, Format(util_ystrength(3), "0.00"))
                        Call Output.NewLine(doc, page, gfx, 2)
                    End If
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And code <> "ACI 318-19" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "0.75ϕV", "cp")
                        Else
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "0.75ϕV", "cpg")
                        End If
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcpy, "############0.00") & " kips")
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    Else
                        If N = 1 Then
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cp")
                        Else
                            Call Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "cpg")
                        End If
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcpy, "############0.00") & " kips")
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, "Strength utilization ratio = ")
                        Call Output.simp_reg(simpdoc, simppage, simp_gfx, Format(util_ystrength(3), "0.00"))
                        Call Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    End If
                End If
            End If
1000:
        Next axy
    End Sub
End Module
