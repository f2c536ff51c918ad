''' <summary>
''' Works out how an anchored base plate shares axial load, two-way bending and shear between the
''' bearing concrete and its anchors, then derives the tension eccentricities and projected areas
''' around the anchors in tension. TestingIteration_2 lays out the anchors and solves a linear
''' strain plane under the plate through Find_e1_e2_e3, once for the seismic loads when
''' withoverstrength is 0 and once for the total loads, following each solve with
''' Calculate_shear_forces. After the total-load solve it runs Determine_NA, Final_ex_ey and
''' calcualte_A_N in that order. The plane is set by the strains at three plate corners, which the
''' searches adjust until the integrated concrete stress plus the anchor forces match the required
''' P, Mx and My within tolerance. Results pass through module-level fields rather than return
''' values, so each step depends on earlier steps having written them, and any integration that
''' finds concrete crushing or anchor rupture sets CompAbort and unwinds.
''' </summary>
Module PlateCalculations

    ''' <summary>
    ''' Per-anchor record, filled only at indexes 1 and up of the anchor arrays. T and f_s are
    ''' negative for tension, and intension is set only when T &lt; 0. V_x, V_y and V_ttl hold the
    ''' shear split made by Calculate_shear_forces, and V_dist and V_angle are the radius and angle
    ''' from the anchor centroid that it uses for torsion.
    ''' </summary>
    Public Structure strAnchors
        Dim x As Double
        Dim y As Double
        Dim A_s As Double
        Dim T As Double
        Dim f_s As Double
        Dim d As Double 'depth of these anchors
        Dim e_stl As Double
        Dim intension As Boolean
        Dim V_angle As Double
        Dim V_dist As Double
        Dim V_x As Double
        Dim V_y As Double
        Dim V_trsn As Double
        Dim V_ttl As Double
        Dim V_xpos As Boolean
        Dim V_ypos As Boolean
    End Structure
    ''' <summary>
    ''' Inputs to Concrete_fc_from_ec: strain is positive in compression, e_c0 is the strain at
    ''' which the curve reaches fp_c, and e_cu is the crushing limit the integrators check first.
    ''' </summary>
    Public Structure strConcrete
        Dim fp_c As Double
        Dim e_c0 As Double
        Dim e_cu As Double
    End Structure
    ''' <summary>
    ''' Steel stress is Es times strain, with a floor of -Fy applied by Steel_fs_from_es.
    ''' </summary>
    Public Structure strSteel
        Dim Es As Double
        Dim Fy As Double
    End Structure
    ''' <summary>
    ''' Cells along each plate side in the midpoint integration, so each force or moment sum visits
    ''' 30 × 30 = 900 cells.
    ''' </summary>
    Const m_intStep As Integer = 30
    ''' <summary>
    ''' Picks the step rule in the FindNew_e_* routines: "Linear" uses a secant step, and any other
    ''' text uses a fixed ±1e-5 nudge. The first step of every search passes "Nudge" explicitly.
    ''' </summary>
    Dim m_IterationMethod As String = "Linear"
    ''' <summary>
    ''' Acceptance band for the searches. A computed value must be at least the required one and no
    ''' more than 0.5% above it, tested as calc / required in [1, 1.005]. Because the test is a
    ''' ratio, a negative requirement is met by a negative result of slightly larger size.
    ''' </summary>
    Const dblM_tolerance As Double = 1.005
    Const dblP_tolerance As Double = 1.005
    ''' <summary>
    ''' Shared strain-plane state. e_1 to e_3 are the strains at corners (-B/2,-N/2), (B/2,-N/2) and
    ''' (B/2,N/2), and e_4 is the plane's strain at (-B/2,N/2). A, B and D_factor are the plane
    ''' coefficients from which Determine_NA finds the zero-strain line from NA_x1,NA_y1 to
    ''' NA_x2,NA_y2.
    ''' </summary>
    Public e_1, e_2, e_3, e_4, A_factor, B_factor, D_factor, NA_x1, NA_y1, NA_x2, NA_y2 As Double
    ''' <summary>
    ''' Anchors of the current layout at indexes 1 to Count - 1. Index 0 is left empty by ReDim and
    ''' every loop skips it.
    ''' </summary>
    Public anchAllAnchors() As strAnchors
    Public anchshearBO() As strAnchors
    Public prntshearBO_x() As strAnchors
    Public prntshearBO_y() As strAnchors
    ''' <summary>
    ''' Plain mean of the anchor coordinates, rounded to two decimals. BasePlate_My uses it as its
    ''' moment axis, and Calculate_shear_forces uses it as the centre of rotation for torsion.
    ''' </summary>
    Public anc_cnt_x, anc_cnt_y As Double
    Public T_anchors As Double 'total tension anchors
    Public Tseis_All As Double 'total tension in all anchors seismic condition
    Public Vxseis_All As Double 'total shear x in all anchors seismic condition
    Public Vyseis_All As Double 'total shear y in all anchors seismic condition
    ''' <summary>
    ''' Seismic-to-total ratio of anchor tension, set at the end of TestingIteration_2 only when
    ''' iftension is True.
    ''' </summary>
    Public T_anchors_seis As Double
    ''' <summary>
    ''' Most negative scaled anchor force (the largest tension) from the last BasePlate_C pass, with
    ''' its index. It restarts at 0 each pass, so with no anchor in tension the id keeps its earlier
    ''' value.
    ''' </summary>
    Public T_max_anc As Double
    Public T_max_ancid As Integer
    Public final_T_ex, final_T_ey, final_anc_ex, final_anc_ey As Double
    ''' <summary>
    ''' Count of anchors flagged intension after the total-load solve.
    ''' </summary>
    Public NinT As Integer
    'Components of shear in anchors
    Public Vxpos_max As Double
    Public Vxneg_max As Double
    Public Vypos_max As Double
    Public Vyneg_max As Double
    ''' <summary>
    ''' Indexes of the anchors holding the extreme components. Each is written only when its maximum
    ''' moves away from zero, so otherwise it keeps the value from an earlier call.
    ''' </summary>
    Public Vxpos_max_id As Integer
    Public Vxneg_max_id As Integer
    Public Vypos_max_id As Integer
    Public Vyneg_max_id As Integer
    ''' <summary>
    ''' Sums of the positive and of the negative shear components over all anchors; a zero component
    ''' is counted with the positives.
    ''' </summary>
    Public Vxpos_tot As Double
    Public Vxneg_tot As Double
    Public Vypos_tot As Double
    Public Vyneg_tot As Double
    ''' <summary>
    ''' Net shear components, the positive and negative sums added together.
    ''' </summary>
    Public Vx_anchors As Double
    Public Vy_anchors As Double
    Public Vx_anchors_seis As Double
    Public Vy_anchors_seis As Double
    ''' <summary>
    ''' Projected areas from calcualte_A_N. ANC_A_NC uses a reach of 1.5·NEW_hef around the anchors
    ''' and ANC_A_NA uses WA_min.
    ''' </summary>
    Public ANC_A_NC As Double
    Public ANC_A_NA As Double
    Public NEW_hef As Double
    ''' <summary>
    ''' Edge distances in the order top, bottom, right, left, copied before calcualte_A_N sorts its
    ''' own array.
    ''' </summary>
    Public NEW_CA_ARR(4) As Double
    ''' <summary>
    ''' Smallest of the four edge distances, taken after sorting.
    ''' </summary>
    Public ca_min_T As Double
    ''' <summary>
    ''' Runs the whole base-plate check. The layout and centroid come first because every later step
    ''' reads them. The seismic solve must precede the total-load solve since both write T_anchors
    ''' and the anchor records, so Tseis_All, Vxseis_All and Vyseis_All copy the seismic results
    ''' before they are overwritten. The neutral axis, tension eccentricity, shear split and areas
    ''' are then derived from the total-load state, and the method returns early whenever a solve
    ''' sets CompAbort.
    ''' </summary>
    Sub TestingIteration_2()
        'testing new iteration methods
        Dim num As Integer
        Dim dblPLX, dblPLY As Double
        Dim cncConcrete As strConcrete
        Dim strSteel1 As strSteel
        Dim sngV_rx As Double
        Dim sngV_ry As Double
        Dim sngM_rz As Double
        Dim sngM_rzx As Double
        Dim sngM_rzy As Double
        dblPLX = PLX
        dblPLY = PLY
        strSteel1.Fy = Futa
        ' Modulus for the steel law. The rupture checks in BasePlate_C, _Mx and _My use the same
        ' literal directly.
        strSteel1.Es = 29000000.0#
        ' Anchor count: a grid has NROW × NCOL anchors, and a perimeter layout drops the interior
        ' (NROW - 2) × (NCOL - 2). For 3 rows by 4 columns that is 12 - 1 × 2 = 10.
        If arrtype = "Grid" Then
            num = NROW * NCOL
        ElseIf arrtype = "Perimeter" Then
            num = NROW * NCOL - (NROW - 2) * (NCOL - 2)
        End If
        ' Holds indexes 0..num, and only 1..num are filled.
        ReDim anchAllAnchors(num)
        ' Write cursor into anchAllAnchors. In the perimeter layout it advances only for edge
        ' anchors, so the array stays packed with no gaps.
        Dim intAnchorCount As Integer = 1
        Dim r, c As Integer
        Dim sngTotalX, sngTotalY As Double
        If arrtype = "Perimeter" Then
            For r = 1 To NROW
                For c = 1 To NCOL
                    ' The bottom and top rows keep every column; other rows keep only their first
                    ' and last column.
                    If r = 1 Or r = NROW Then
                        'x or y corner - half plate - half anchor spacing = position of anchors
                        anchAllAnchors(intAnchorCount).x = CXLEFT - PLCLEFT - dblPLX / 2 + (c - 1) * SX
                        anchAllAnchors(intAnchorCount).y = CYBOTTOM - PLCBOTTOM - dblPLY / 2 + (r - 1) * SY
                    ElseIf c = 1 Or c = NCOL Then
                        'x or y corner - half plate - half anchor spacing = position of anchors
                        anchAllAnchors(intAnchorCount).x = CXLEFT - PLCLEFT - dblPLX / 2 + (c - 1) * SX
                        anchAllAnchors(intAnchorCount).y = CYBOTTOM - PLCBOTTOM - dblPLY / 2 + (r - 1) * SY
                    Else
                        ' Interior positions are skipped before any field is written and without
                        ' advancing the cursor.
                        GoTo skip_to_next_anchor
                    End If
                    anchAllAnchors(intAnchorCount).A_s = Ase
                    anchAllAnchors(intAnchorCount).d = D
                    intAnchorCount = intAnchorCount + 1
skip_to_next_anchor:
                Next
            Next
        Else
            For r = 1 To NROW
                For c = 1 To NCOL
                    'x or y corner - half plate - half anchor spacing = position of anchors
                    anchAllAnchors(intAnchorCount).x = CXLEFT - PLCLEFT - dblPLX / 2 + (c - 1) * SX
                    anchAllAnchors(intAnchorCount).y = CYBOTTOM - PLCBOTTOM - dblPLY / 2 + (r - 1) * SY
                    anchAllAnchors(intAnchorCount).A_s = Ase
                    anchAllAnchors(intAnchorCount).d = D
                    intAnchorCount = intAnchorCount + 1
                Next
            Next
        End If
        sngTotalX = 0
        sngTotalY = 0
        anc_cnt_x = 0
        anc_cnt_y = 0
        ' Centroid of the anchor group as the plain mean of positions, not weighted by area.
        For intAnchorCount = 1 To anchAllAnchors.Count - 1
            sngTotalX = sngTotalX + anchAllAnchors(intAnchorCount).x
            sngTotalY = sngTotalY + anchAllAnchors(intAnchorCount).y
        Next
        ' With four anchors at x = 0, 0, 6, 6 the sum is 12, giving anc_cnt_x = 3.
        anc_cnt_x = Math.Round(sngTotalX / (anchAllAnchors.Count - 1), 2)
        anc_cnt_y = Math.Round(sngTotalY / (anchAllAnchors.Count - 1), 2)
        cncConcrete.fp_c = Fc
        cncConcrete.e_c0 = epsc0
        cncConcrete.e_cu = epscu
        ' The seismic strain solve runs only when withoverstrength is 0; otherwise Tseis_All keeps
        ' its earlier value.
        If withoverstrength = 0 Then
            'Negated, because Nuseism should be positive, but Fax in N saved as negative
            Dim Nu As Double = -Nuseism
            ' The axial force times PRECCY is added to Mux, and times PRECCX to Muy. For Nu = 10
            ' and PRECCY = 2 this adds 20.
            Dim Mux As Double = Muxseism + Nu * PRECCY
            Dim Muy As Double = Muyseism + Nu * PRECCX
            ' e_1 to D_factor are the module fields passed ByRef, so the solution stays in them.
            ' The anchor array is passed ByVal, but that copies only the reference, so element
            ' writes made during the solve reach the module array.
            Find_e1_e2_e3(dblPLY, dblPLX, Nu, Mux, Muy, cncConcrete, anchAllAnchors, strSteel1, e_1, e_2, e_3, e_4, A_factor, B_factor, D_factor)

            If CompAbort = True Then
                Exit Sub
            End If
            ' T_anchors holds the sum written by the last BasePlate_C call, which is the seismic
            ' anchor tension here. It is copied now because the field solve below overwrites it.
            Tseis_All = T_anchors
        End If
        sngV_rx = Vuxseism
        sngV_ry = Vuyseism
        ' Torsion about the anchor centroid is added only when N exceeds 1; otherwise the anchors
        ' get direct shear alone.
        If N > 1 Then
            ' Torque is Tuseism minus Vx times the y offset (PRECCY - anc_cnt_y), plus Vy times
            ' the x offset (PRECCX - anc_cnt_x). For T = 50, Vx = 10, Vy = 4, a y offset of 2 and
            ' an x offset of 3: 50 - 20 + 12 = 42.
            sngM_rzx = Tuseism - sngV_rx * (PRECCY - anc_cnt_y)
            sngM_rzy = sngV_ry * (PRECCX - anc_cnt_x)
            sngM_rz = sngM_rzx + sngM_rzy
        Else
            sngM_rz = 0
        End If
        'Calculate shear forces in the anchors (Vx, Vy, Tz)
        Calculate_shear_forces(anchAllAnchors, sngM_rz, sngV_rx, sngV_ry)
        ' Calculate_shear_forces returns its sums through Vx_anchors and Vy_anchors, so the
        ' seismic values are copied before the field call replaces them.
        Vxseis_All = Math.Round(Vx_anchors, 2)
        Vyseis_All = Math.Round(Vy_anchors, 2)
        'Reset NA locations:
        e_1 = 0
        e_2 = 0
        e_3 = 0
        e_4 = 0
        A_factor = 0
        B_factor = 0
        D_factor = 0
        ' Same sign flip and eccentricity moments as the seismic case, now applied to the total
        ' loads.
        Dim Nu_Field As Double = -Nutot
        Dim Mux_Field As Double = Muxtot + Nu_Field * PRECCY
        Dim Muy_Field As Double = Muytot + Nu_Field * PRECCX
        sngV_rx = Vuxtot
        sngV_ry = Vuytot
        ' Same torque rule as above, using the total shears.
        If N > 1 Then
            sngM_rzx = Tutot - sngV_rx * (PRECCY - anc_cnt_y)
            sngM_rzy = sngV_ry * (PRECCX - anc_cnt_x)
            sngM_rz = sngM_rzx + sngM_rzy
        Else
            sngM_rz = 0
        End If
        ' Leaves the anchor records, T_anchors and the intension flags in the total-load state
        ' that every step below reads.
        Find_e1_e2_e3(dblPLY, dblPLX, Nu_Field, Mux_Field, Muy_Field, cncConcrete, anchAllAnchors, strSteel1, e_1, e_2, e_3, e_4, A_factor, B_factor, D_factor)
        If CompAbort = True Then
            Exit Sub
        End If
        ' Uses the corner strains and factors just produced by the total-load solve.
        Determine_NA(dblPLY, dblPLX, e_1, e_2, e_3, e_4, A_factor, B_factor, D_factor, NA_x1, NA_y1, NA_x2, NA_y2)
        'Calculate centroid of the anchors in tension:
        Final_ex_ey(anchAllAnchors, T_anchors, final_anc_ex, final_anc_ey, final_T_ex, final_T_ey)
        'Calculate shear forces in the anchors (Vx, Vy, Tz)
        Calculate_shear_forces(anchAllAnchors, sngM_rz, sngV_rx, sngV_ry)
        ' Runs after Final_ex_ey because it overwrites final_T_ex and final_T_ey with 0 when
        ' T_anchors is not negative. It also reads the intension flags and T_anchors left by the
        ' total-load solve.
        calcualte_A_N() 'A_Nc and A_Na calculation
        'Calculate number of anchors in tension:
        NinT = 0
        ' Reuses num as the loop index; the count matches the local one kept by Final_ex_ey.
        For num = 1 To anchAllAnchors.Count - 1
            If Not anchAllAnchors(num).intension Then
            Else
                NinT = NinT + 1
            End If
        Next
        ' Seismic results are expressed as fractions of the total-load results, each only when its
        ' flag is set. For Tseis_All = -8 and T_anchors = -20 the ratio is 0.4.
        If iftension = True Then
            T_anchors_seis = Tseis_All / T_anchors
        End If
        If ifshearx = True Then
            Vx_anchors_seis = Vxseis_All / Vx_anchors
        End If
        If ifsheary = True Then
            Vy_anchors_seis = Vyseis_All / Vy_anchors
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Parabolic rise to fp_c at e_c0, then a flat plateau. At e_conc = e_c0/2 the factor is 2·0.5
    ''' - 0.25 = 0.75, giving 0.75·fp_c. Tensile (negative) strain makes the parabola negative, and
    ''' Math.Max turns that into 0, so concrete carries no tension.
    ''' </summary>
    Private Function Concrete_fc_from_ec(ByVal cncConcrete As strConcrete, ByVal e_conc As Double) As Double

        If e_conc <= cncConcrete.e_c0 Then
            Concrete_fc_from_ec = Math.Max(cncConcrete.fp_c * (2 * e_conc / cncConcrete.e_c0 - (e_conc / cncConcrete.e_c0) ^ 2), 0)
        Else
            Concrete_fc_from_ec = cncConcrete.fp_c
        End If

    End Function
    ''' <summary>
    ''' Linear steel with a floor of -Fy. Callers pass only strains at or below zero, so the stress
    ''' lies between -Fy and 0. No return type is declared, so the result is returned as Object.
    ''' </summary>
    Private Function Steel_fs_from_es(ByVal stlSteel As strSteel, ByVal e_steel As Double)

        Return Math.Max(e_steel * stlSteel.Es, -stlSteel.Fy)

    End Function
    ''' <summary>
    ''' Returns e at (x, y) on the plane through (x_1,y_1,e_1), (x_2,y_2,e_2) and (x_3,y_3,e_3). A,
    ''' B, C and D are the coefficients of A·x + B·y + C·e + D = 0, and the equation is solved for
    ''' e. C is twice the signed triangle area; for the plate corners used here it equals B·N. With
    ''' e_1 = e_2 = e_3 = k, A and B are 0 and D = -k·C, so every point returns k.
    ''' </summary>
    Public Function z_plane(ByVal e_1, ByVal e_2, ByVal e_3, ByVal x_1, ByVal y_1, ByVal x_2, ByVal y_2, ByVal x_3, ByVal y_3, ByVal x, ByVal y)

        Dim A As Double = y_1 * (e_2 - e_3) + y_2 * (e_3 - e_1) + y_3 * (e_1 - e_2)
        Dim B As Double = e_1 * (x_2 - x_3) + e_2 * (x_3 - x_1) + e_3 * (x_1 - x_2)
        Dim C As Double = x_1 * (y_2 - y_3) + x_2 * (y_3 - y_1) + x_3 * (y_1 - y_2)
        Dim D As Double = -(x_1 * (y_2 * e_3 - y_3 * e_2) + x_2 * (y_3 * e_1 - y_1 * e_3) + x_3 * (y_1 * e_2 - y_2 * e_1))

        Return -(A * x + B * y + D) / C

    End Function
    ''' <summary>
    ''' Returns the net axial force for the current plane. Concrete compression is integrated by the
    ''' midpoint rule over an intStep × intStep grid of the B × N plate, and the anchor forces
    ''' (negative in tension) are added. It also writes each anchor's e_stl, f_s, T and intension,
    ''' plus T_anchors, T_max_anc and T_max_ancid. The moment functions update none of these flags
    ''' or totals, so this function must run on each pass. Sums are divided by 1000, but the anchor
    ''' T is stored unscaled.
    ''' </summary>
    Private Function BasePlate_C(ByVal cncConcrete As strConcrete, ByVal e_1 As Double, ByVal e_2 As Double, ByVal e_3 As Double, ByVal x_1 As Double, ByVal y_1 As Double, _
                                ByVal x_2 As Double, ByVal y_2 As Double, ByVal x_3 As Double, ByVal y_3 As Double, ByVal N As Double, ByVal B As Double, ByVal intStep As Integer, _
                                ByRef anchAnchors() As strAnchors, ByVal stlSteelMaterial As strSteel)

        Dim P As Double = 0
        Dim e_conc, f_conc, LX_mesh, LY_mesh As Double

        'Integrate the concrete compression under plate (P and Mu forces)

        LX_mesh = B / intStep
        LY_mesh = N / intStep

        ' The upper bound is pulled back by 1/8 cell so rounding in the stepped variable cannot
        ' add a row past the edge. With B = 30 and 30 steps, x runs -15, -14, …, 14, and each cell
        ' is sampled at its centre.
        For x = -B / 2 To B / 2 - LX_mesh / 8 Step LX_mesh
            For y = -N / 2 To N / 2 - LY_mesh / 8 Step LY_mesh

                e_conc = z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, x + LX_mesh / 2, y + LY_mesh / 2)

                ' Strain beyond e_cu in any cell aborts, and the function then returns its default
                ' value. Callers must therefore test CompAbort rather than the result.
                If e_conc > cncConcrete.e_cu Then
                    MessageBox.Show("Concrete crushes under the base plate. Computation aborted!")
                    CompAbort = True
                    Exit Function
                End If

                f_conc = Concrete_fc_from_ec(cncConcrete, e_conc)
                ' Stress times cell area, scaled by 1/1000.
                P = P + f_conc * LX_mesh * LY_mesh / 1000

            Next
        Next

        'Integrate anchor forces (P and Mu forces)
        T_anchors = 0
        T_max_anc = 0
        Dim e_stl, T_tmp As Double
        Dim i As Integer
        For i = 1 To anchAnchors.Count - 1

            ' Only the tensile side of the plane is kept. Compressive strain at an anchor becomes
            ' 0, so anchors never carry compression.
            e_stl = Math.Min(z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, anchAnchors(i).x, anchAnchors(i).y), 0)

            ' Rupture check on the elastic stress with a fixed modulus of 29,000,000 against Futa,
            ' made before the -Fy floor is applied.
            If Math.Abs(e_stl * 29000000.0#) > Futa Then
                MessageBox.Show("Tension in one (or more) of the anchors exceeds the anchor tensile strength. Computation aborted!")
                CompAbort = True
                Exit Function
            End If

            anchAnchors(i).e_stl = e_stl
            anchAnchors(i).f_s = Steel_fs_from_es(stlSteelMaterial, e_stl)
            T_tmp = anchAnchors(i).f_s * anchAnchors(i).A_s
            anchAnchors(i).T = T_tmp
            ' A negative force means tension; an anchor at zero strain is not counted as in
            ' tension.
            If anchAnchors(i).T < 0 Then
                anchAnchors(i).intension = True
            Else
                anchAnchors(i).intension = False
            End If
            T_anchors = T_anchors + T_tmp / 1000
            ' T_max_anc starts at 0 and keeps the most negative scaled force, which belongs to the
            ' anchor with the largest tension.
            If T_max_anc > T_tmp / 1000 Then
                T_max_anc = T_tmp / 1000
                T_max_ancid = i
            End If
        Next

        ' Concrete compression is positive and anchor tension negative, so the sum is the net
        ' axial force the plane carries.
        Return P + T_anchors

    End Function
    ''' <summary>
    ''' Moment about the line y = 0 through the plate centre. Each concrete cell adds its scaled
    ''' force times its centre y, and each anchor adds its scaled force times its y. It repeats
    ''' BasePlate_C's strain checks and rewrites the same e_stl, f_s and T, but leaves intension and
    ''' the module totals alone.
    ''' </summary>
    Private Function BasePlate_Mx(ByVal cncConcrete As strConcrete, ByVal e_1 As Double, ByVal e_2 As Double, ByVal e_3 As Double, ByVal x_1 As Double, ByVal y_1 As Double, _
                                  ByVal x_2 As Double, ByVal y_2 As Double, ByVal x_3 As Double, ByVal y_3 As Double, ByVal N As Double, ByVal B As Double, _
                                  ByVal intStep As Integer, ByRef anchAnchors() As strAnchors, ByVal stlSteelMaterial As strSteel)


        Dim Mx As Double = 0
        Dim e_conc, f_conc, LX_mesh, LY_mesh As Double

        'Integrate the concrete compression under plate (P and Mu forces)

        LX_mesh = B / intStep
        LY_mesh = N / intStep

        For x = -B / 2 To B / 2 - LX_mesh / 8 Step LX_mesh
            For y = -N / 2 To N / 2 - LY_mesh / 8 Step LY_mesh

                e_conc = z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, x + LX_mesh / 2, y + LY_mesh / 2)

                If e_conc > cncConcrete.e_cu Then
                    MessageBox.Show("Concrete crushes under the base plate. Computation aborted!")
                    CompAbort = True
                    Exit Function
                End If

                f_conc = Concrete_fc_from_ec(cncConcrete, e_conc)
                Mx = Mx + f_conc * LX_mesh * LY_mesh / 1000 * (y + LY_mesh / 2)

            Next
        Next

        'Integrate anchor forces (P and Mu forces)
        Dim T_moment As Double = 0
        Dim e_stl, T_tmp As Double
        Dim i As Integer
        For i = 1 To anchAnchors.Count - 1

            e_stl = Math.Min(z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, anchAnchors(i).x, anchAnchors(i).y), 0)

            If (Math.Abs(e_stl * 29000000.0#) > Futa) Then
                MessageBox.Show("Tension in one (or more) of the anchors exceeds the anchor tensile strength. Computation aborted!")
                CompAbort = True
                Exit Function
            End If

            anchAnchors(i).e_stl = e_stl
            anchAnchors(i).f_s = Steel_fs_from_es(stlSteelMaterial, e_stl)
            T_tmp = anchAnchors(i).f_s * anchAnchors(i).A_s
            anchAnchors(i).T = T_tmp
            ' The anchor y serves directly as the lever arm, in the same frame as the cell
            ' centres.
            T_moment = T_moment + T_tmp / 1000 * anchAnchors(i).y

        Next

        Return Mx + T_moment

    End Function
    ''' <summary>
    ''' Moment about the line x = anc_cnt_x. Concrete cells and anchors both use (x - anc_cnt_x) as
    ''' the lever arm, whereas BasePlate_Mx takes its axis at y = 0. It needs anc_cnt_x set by
    ''' TestingIteration_2, and it makes the same checks and anchor writes as BasePlate_Mx.
    ''' </summary>
    Private Function BasePlate_My(ByVal cncConcrete As strConcrete, ByVal e_1 As Double, ByVal e_2 As Double, ByVal e_3 As Double, ByVal x_1 As Double, ByVal y_1 As Double, _
                                  ByVal x_2 As Double, ByVal y_2 As Double, ByVal x_3 As Double, ByVal y_3 As Double, ByVal N As Double, ByVal B As Double, _
                                  ByVal intStep As Integer, ByRef anchAnchors() As strAnchors, ByVal stlSteelMaterial As strSteel)


        Dim My As Double = 0
        Dim e_conc, f_conc, LX_mesh, LY_mesh As Double

        'Integrate the concrete compression under plate (P and Mu forces)

        LX_mesh = B / intStep
        LY_mesh = N / intStep

        For x = -B / 2 To B / 2 - LX_mesh / 8 Step LX_mesh
            For y = -N / 2 To N / 2 - LY_mesh / 8 Step LY_mesh

                e_conc = z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, x + LX_mesh / 2, y + LY_mesh / 2)

                If e_conc > cncConcrete.e_cu Then
                    MessageBox.Show("Concrete crushes under the base plate. Computation aborted!")
                    CompAbort = True
                    Exit Function
                End If

                f_conc = Concrete_fc_from_ec(cncConcrete, e_conc)
                My = My + f_conc * LX_mesh * LY_mesh / 1000 * (x + LX_mesh / 2 - anc_cnt_x)

            Next
        Next

        'Integrate anchor forces (P and Mu forces)
        Dim T_moment As Double = 0
        Dim e_stl, T_tmp As Double
        Dim i As Integer
        For i = 1 To anchAnchors.Count - 1

            e_stl = Math.Min(z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, anchAnchors(i).x, anchAnchors(i).y), 0)

            If Math.Abs(e_stl * 29000000.0#) > Futa Then
                MessageBox.Show("Tension in one (or more) of the anchors exceeds the anchor tensile strength. Computation aborted!")
                CompAbort = True
                Exit Function
            End If

            anchAnchors(i).e_stl = e_stl
            anchAnchors(i).f_s = Steel_fs_from_es(stlSteelMaterial, e_stl)
            T_tmp = anchAnchors(i).f_s * anchAnchors(i).A_s
            anchAnchors(i).T = T_tmp
            T_moment = T_moment + T_tmp / 1000 * (anchAnchors(i).x - anc_cnt_x)

        Next

        Return My + T_moment

    End Function
    ''' <summary>
    ''' Solves for the corner strains whose plane balances the required axial force sngP_r and the
    ''' moments sngM_rx and sngM_ry on a plate sngB wide (x) and sngN deep (y). It starts from zero
    ''' strain and picks a loop according to which moments are zero. Each loop alternates a
    ''' uniform-shift search for P with a tilt search for a moment until both ratios are in band
    ''' together, since correcting one disturbs the other. On success it derives e_4 and the plane
    ''' coefficients for Determine_NA.
    ''' </summary>
    Public Sub Find_e1_e2_e3(ByVal sngN As Double, _
                             ByVal sngB As Double, _
                             ByVal sngP_r As Double, _
                             ByVal sngM_rx As Double, _
                             ByVal sngM_ry As Double, _
                             ByVal cncConcrete As strConcrete, _
                             ByVal anchAllAnchors() As strAnchors, _
                             ByVal stlSteel As strSteel, _
                             ByRef e_1 As Double, _
                             ByRef e_2 As Double, _
                             ByRef e_3 As Double, _
                             ByRef e_4 As Double, _
                             ByRef A_factor As Double, _
                             ByRef B_factor As Double, _
                             ByRef D_factor As Double)
        ' Three corners define the plane: bottom-left, bottom-right and top-right. The top-left
        ' corner is only evaluated afterwards.
        Dim x_1 As Double = -sngB / 2
        Dim y_1 As Double = -sngN / 2
        Dim x_2 As Double = sngB / 2
        Dim y_2 As Double = -sngN / 2
        Dim x_3 As Double = sngB / 2
        Dim y_3 As Double = sngN / 2
        e_1 = 0
        e_2 = 0
        e_3 = 0
        Dim P_calc, Mx_calc, My_calc As Double
        Dim x_4 As Double = -sngB / 2
        Dim y_4 As Double = sngN / 2
        e_4 = 0
        ' A zero axial requirement is replaced by 0.1 so that the ratio P_calc / sngP_r is
        ' defined.
        If sngP_r = 0 Then
            sngP_r = 0.1
        End If
        ' Mx only. Mx_calc and P_calc start at 0, so the test fails and the loop runs at least
        ' once. It repeats after both searches because the Mx tilt can move P out of its band.
        If sngM_ry = 0 And sngM_rx <> 0 Then
            While Not (((Mx_calc / sngM_rx <= dblM_tolerance And Mx_calc / sngM_rx >= 1) And _
           (P_calc / sngP_r <= dblP_tolerance And P_calc / sngP_r >= 1)))
                Find_e1_e2_e3_P(sngN, sngB, sngP_r, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, _
                                P_calc, Mx_calc, My_calc, stlSteel)
                If CompAbort = True Then Exit Sub
                Find_e1_e2_e3_Mx(sngN, sngB, sngM_rx, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, _
                                 P_calc, Mx_calc, My_calc, stlSteel)
                If CompAbort = True Then Exit Sub
            End While
            e_4 = z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, x_4, y_4)
            ' The same coefficients as z_plane's A, B and D for these corners. C (= sngB·sngN) is
            ' not stored.
            A_factor = y_1 * (e_2 - e_3) + y_2 * (e_3 - e_1) + y_3 * (e_1 - e_2)
            B_factor = e_1 * (x_2 - x_3) + e_2 * (x_3 - x_1) + e_3 * (x_1 - x_2)
            D_factor = -(x_1 * (y_2 * e_3 - y_3 * e_2) + x_2 * (y_3 * e_1 - y_1 * e_3) + x_3 * (y_1 * e_2 - y_2 * e_1))
        ElseIf sngM_ry <> 0 And sngM_rx = 0 Then
            While Not (((My_calc / sngM_ry <= dblM_tolerance And My_calc / sngM_ry >= 1) And _
              (P_calc / sngP_r <= dblP_tolerance And P_calc / sngP_r >= 1)))
                Find_e1_e2_e3_P(sngN, sngB, sngP_r, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, _
                                P_calc, Mx_calc, My_calc, stlSteel)
                If CompAbort = True Then Exit Sub
                Find_e1_e2_e3_My(sngN, sngB, sngM_ry, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, _
                                 P_calc, Mx_calc, My_calc, stlSteel)
                If CompAbort = True Then Exit Sub
            End While
            e_4 = z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, x_4, y_4)
            A_factor = y_1 * (e_2 - e_3) + y_2 * (e_3 - e_1) + y_3 * (e_1 - e_2)
            B_factor = e_1 * (x_2 - x_3) + e_2 * (x_3 - x_1) + e_3 * (x_1 - x_2)
            D_factor = -(x_1 * (y_2 * e_3 - y_3 * e_2) + x_2 * (y_3 * e_1 - y_1 * e_3) + x_3 * (y_1 * e_2 - y_2 * e_1))
        ElseIf sngM_ry = 0 And sngM_rx = 0 Then
            Find_e1_e2_e3_P(sngN, sngB, sngP_r, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, _
                            P_calc, Mx_calc, My_calc, stlSteel)
            If CompAbort = True Then Exit Sub
            e_4 = z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, x_4, y_4)
            A_factor = y_1 * (e_2 - e_3) + y_2 * (e_3 - e_1) + y_3 * (e_1 - e_2)
            B_factor = e_1 * (x_2 - x_3) + e_2 * (x_3 - x_1) + e_3 * (x_1 - x_2)
            D_factor = -(x_1 * (y_2 * e_3 - y_3 * e_2) + x_2 * (y_3 * e_1 - y_1 * e_3) + x_3 * (y_1 * e_2 - y_2 * e_1))
        Else
            ' Both moments. The outer loop repeats the Mx pair and then the My pair until P, Mx
            ' and My all sit in band after one pass, because a tilt about one axis can change the
            ' other moment.
            While Not (((Mx_calc / sngM_rx <= dblM_tolerance And Mx_calc / sngM_rx >= 1) And _
               (P_calc / sngP_r <= dblP_tolerance And P_calc / sngP_r >= 1) And _
                (My_calc / sngM_ry <= dblM_tolerance And My_calc / sngM_ry >= 1)))
                While Not (((Mx_calc / sngM_rx <= dblM_tolerance And Mx_calc / sngM_rx >= 1) And _
                    (P_calc / sngP_r <= dblP_tolerance And P_calc / sngP_r >= 1)))
                    Find_e1_e2_e3_P(sngN, sngB, sngP_r, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, P_calc, Mx_calc, My_calc, stlSteel)
                    If CompAbort = True Then Exit Sub
                    Find_e1_e2_e3_Mx(sngN, sngB, sngM_rx, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, _
                                        P_calc, Mx_calc, My_calc, stlSteel)
                    If CompAbort = True Then Exit Sub
                End While
                While Not (((My_calc / sngM_ry <= dblM_tolerance And My_calc / sngM_ry >= 1) And _
                            (P_calc / sngP_r <= dblP_tolerance And P_calc / sngP_r >= 1)))
                    Find_e1_e2_e3_P(sngN, sngB, sngP_r, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, P_calc, Mx_calc, My_calc, stlSteel)
                    If CompAbort = True Then Exit Sub
                    Find_e1_e2_e3_My(sngN, sngB, sngM_ry, cncConcrete, anchAllAnchors, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, _
                                        P_calc, Mx_calc, My_calc, stlSteel)
                    If CompAbort = True Then Exit Sub
                End While
            End While
            e_4 = z_plane(e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, x_4, y_4)
            A_factor = y_1 * (e_2 - e_3) + y_2 * (e_3 - e_1) + y_3 * (e_1 - e_2)
            B_factor = e_1 * (x_2 - x_3) + e_2 * (x_3 - x_1) + e_3 * (x_1 - x_2)
            D_factor = -(x_1 * (y_2 * e_3 - y_3 * e_2) + x_2 * (y_3 * e_1 - y_1 * e_3) + x_3 * (y_1 * e_2 - y_2 * e_1))
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Shifts all three corner strains by the same amount until P_calc / sngP_r is in band, leaving
    ''' the tilt unchanged; e_1 to e_3 are ByRef, so the caller continues from the shifted plane.
    ''' The first step is a fixed nudge because e_delta_prev starts at 0, and a secant step scaled
    ''' by it would also be 0. Mx_calc and My_calc are refreshed alongside so the caller's tests see
    ''' the same plane.
    ''' </summary>
    Private Sub Find_e1_e2_e3_P(ByVal sngN As Double, _
                               ByVal sngB As Double, _
                               ByVal sngP_r As Double, _
                               ByVal cncConcrete As strConcrete, _
                               ByVal anchAllAnchors() As strAnchors, _
                               ByRef e_1 As Double, _
                               ByRef e_2 As Double, _
                               ByRef e_3 As Double, _
                               ByVal x_1 As Double, _
                               ByVal y_1 As Double, _
                               ByVal x_2 As Double, _
                               ByVal y_2 As Double, _
                               ByVal x_3 As Double, _
                               ByVal y_3 As Double, _
                               ByRef P_calc As Double, _
                               ByRef Mx_calc As Double, _
                               ByRef My_calc As Double, _
                               ByVal stlSteel As strSteel)

        P_calc = BasePlate_C(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        If CompAbort = True Then Exit Sub
        Mx_calc = BasePlate_Mx(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        My_calc = BasePlate_My(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        If (P_calc / sngP_r <= dblP_tolerance And P_calc / sngP_r >= 1) Then
            Exit Sub
        End If
        'enter processing loop at least once
        Dim P_calc_prev As Double
        Dim e_delta_prev As Double
        Dim e_1new As Double
        Dim e_2new As Double
        Dim e_3new As Double
        FindNew_e_P(e_1, e_2, e_3, e_delta_prev, _
                   e_1new, e_2new, e_3new, _
                   P_calc, P_calc_prev, _
                   sngP_r, _
                   dblP_tolerance, _
                   "Nudge")
        ' Records the force measured before the nudge, so the first secant step divides by the
        ' change that the nudge caused.
        P_calc_prev = P_calc
        While Not (P_calc / sngP_r <= dblP_tolerance And P_calc / sngP_r >= 1)
            e_1 = e_1new
            e_2 = e_2new
            e_3 = e_3new
            ' BasePlate_C runs first so that intension and T_anchors always match the latest
            ' plane.
            P_calc = BasePlate_C(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            Mx_calc = BasePlate_Mx(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            My_calc = BasePlate_My(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            FindNew_e_P(e_1, e_2, e_3, e_delta_prev, _
                        e_1new, e_2new, e_3new, _
                        P_calc, P_calc_prev, _
                        sngP_r, _
                        dblP_tolerance, _
                        m_IterationMethod)
            P_calc_prev = P_calc
        End While
    End Sub
    ''' <summary>
    ''' Proposes new corner strains for the axial search. The step used is kept in e_delta_prev,
    ''' which the caller holds between calls as the base of the next secant step.
    ''' </summary>
    Private Sub FindNew_e_P(ByVal e_1 As Double, _
                            ByVal e_2 As Double, _
                            ByVal e_3 As Double, _
                            ByRef e_delta_prev As Double, _
                            ByRef e_1new As Double, _
                            ByRef e_2new As Double, _
                            ByRef e_3new As Double, _
                            ByVal P_calc As Double, _
                            ByVal P_calc_prev As Double, _
                            ByVal P_r As Double, _
                            ByVal dbP_tolerance As Double, _
                            ByVal strMethod As String)
        Dim e_delta As Double
        Select Case strMethod
            Case "Linear"
                ' Secant step: the last delta and the change it caused in P give the slope, and
                ' the step aims at the middle of the accepted band, P_r·(1 + tol) / 2. Example:
                ' P_r = 100 aims at 100.25. If a step of 1e-5 moved P from 90 to 95, the next step
                ' is 1e-5 / 5 × 5.25 = 1.05e-5. Equal values would make the secant divide by zero,
                ' so the fixed nudge is used instead.
                If P_calc <> P_calc_prev Then
                    e_delta = e_delta_prev / (P_calc - P_calc_prev) * ((P_r * ((dbP_tolerance + 1) / 2) - P_calc))
                Else
                    ' Fallback when P did not change. A positive step raises compression
                    ' everywhere when P is below the target, and a negative step lowers it.
                    If P_calc < P_r Then
                        e_delta = 0.00001
                    Else
                        e_delta = -0.00001
                    End If
                End If
            Case Else
                If P_calc < P_r Then
                    e_delta = 0.00001
                Else
                    e_delta = -0.00001
                End If
        End Select
        ' The same delta at all three corners moves the plane up or down without tilting it. With
        ' e_delta = 1e-5, every point of the plate gains 1e-5 strain.
        e_1new = e_1 + e_delta
        e_2new = e_2 + e_delta
        e_3new = e_3 + e_delta
        e_delta_prev = e_delta
    End Sub
    ''' <summary>
    ''' Tilt search for Mx, built like Find_e1_e2_e3_P but testing Mx_calc / sngM_rx and opening
    ''' with a nudge for the same reason. Inside the loop Mx is computed first, then P and My, so
    ''' the caller's band tests see current values. BasePlate_C still runs on every pass, keeping
    ''' the anchor flags and T_anchors in step.
    ''' </summary>
    Private Sub Find_e1_e2_e3_Mx(ByVal sngN As Double, _
                               ByVal sngB As Double, _
                               ByVal sngM_rx As Double, _
                               ByVal cncConcrete As strConcrete, _
                               ByVal anchAllAnchors() As strAnchors, _
                               ByRef e_1 As Double, _
                               ByRef e_2 As Double, _
                               ByRef e_3 As Double, _
                               ByVal x_1 As Double, _
                               ByVal y_1 As Double, _
                               ByVal x_2 As Double, _
                               ByVal y_2 As Double, _
                               ByVal x_3 As Double, _
                               ByVal y_3 As Double, _
                               ByRef P_calc As Double, _
                               ByRef Mx_calc As Double, _
                               ByRef My_calc As Double, _
                               ByVal stlSteel As strSteel)

        P_calc = BasePlate_C(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        Mx_calc = BasePlate_Mx(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        My_calc = BasePlate_My(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        If (Mx_calc / sngM_rx <= dblM_tolerance And Mx_calc / sngM_rx >= 1) Then
            Exit Sub
        End If
        'enter processing loop at least once
        Dim Mx_calc_prev As Double
        Dim e_delta_prev As Double
        Dim e_1new As Double
        Dim e_2new As Double
        Dim e_3new As Double
        FindNew_e_Mx(e_1, e_2, e_3, e_delta_prev, _
                   e_1new, e_2new, e_3new, _
                   Mx_calc, Mx_calc_prev, _
                   sngM_rx, _
                   dblM_tolerance, _
                   "Nudge")
        ' Baseline for the first secant step.
        Mx_calc_prev = Mx_calc
        While Not (Mx_calc / sngM_rx <= dblM_tolerance And Mx_calc / sngM_rx >= 1)
            e_1 = e_1new
            e_2 = e_2new
            e_3 = e_3new
            Mx_calc = BasePlate_Mx(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            P_calc = BasePlate_C(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            My_calc = BasePlate_My(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            FindNew_e_Mx(e_1, e_2, e_3, e_delta_prev, _
                         e_1new, e_2new, e_3new, _
                         Mx_calc, Mx_calc_prev, _
                         sngM_rx, _
                         dblM_tolerance, _
                         m_IterationMethod)
            Mx_calc_prev = Mx_calc
        End While
    End Sub
    ''' <summary>
    ''' The same step rule as FindNew_e_P, applied to Mx against M_rx.
    ''' </summary>
    Private Sub FindNew_e_Mx(ByVal e_1 As Double, _
                            ByVal e_2 As Double, _
                            ByVal e_3 As Double, _
                            ByRef e_delta_prev As Double, _
                            ByRef e_1new As Double, _
                            ByRef e_2new As Double, _
                            ByRef e_3new As Double, _
                            ByVal Mx_calc As Double, _
                            ByVal Mx_calc_prev As Double, _
                            ByVal M_rx As Double, _
                            ByVal dbM_tolerance As Double, _
                            ByVal strMethod As String)
        Dim e_delta As Double
        Select Case strMethod
            Case "Linear"
                If Mx_calc <> Mx_calc_prev Then
                    e_delta = e_delta_prev / (Mx_calc - Mx_calc_prev) * ((M_rx * ((dbM_tolerance + 1) / 2) - Mx_calc))
                Else
                    If Mx_calc < M_rx Then
                        e_delta = 0.00001
                    Else
                        e_delta = -0.00001
                    End If
                End If
            Case Else
                If Mx_calc < M_rx Then
                    e_delta = 0.00001
                Else
                    e_delta = -0.00001
                End If
        End Select
        ' The bottom corners (y = -N/2) drop by e_delta and the top-right corner rises. The
        ' derived top-left strain e_4 = e_1 + e_3 - e_2 also rises by e_delta, so the plane turns
        ' about y = 0 and the centre strain is unchanged. With e_delta = 1e-5, strain along the
        ' top edge rises by 1e-5 and along the bottom edge falls by 1e-5.
        e_1new = e_1 - e_delta
        e_2new = e_2 - e_delta
        e_3new = e_3 + e_delta
        e_delta_prev = e_delta
    End Sub
    ''' <summary>
    ''' Tilt search for My, with the same structure as the Mx search; My is computed first inside
    ''' the loop.
    ''' </summary>
    Private Sub Find_e1_e2_e3_My(ByVal sngN As Double, _
                               ByVal sngB As Double, _
                               ByVal sngM_ry As Double, _
                               ByVal cncConcrete As strConcrete, _
                               ByVal anchAllAnchors() As strAnchors, _
                               ByRef e_1 As Double, _
                               ByRef e_2 As Double, _
                               ByRef e_3 As Double, _
                               ByVal x_1 As Double, _
                               ByVal y_1 As Double, _
                               ByVal x_2 As Double, _
                               ByVal y_2 As Double, _
                               ByVal x_3 As Double, _
                               ByVal y_3 As Double, _
                               ByRef P_calc As Double, _
                               ByRef Mx_calc As Double, _
                               ByRef My_calc As Double, _
                               ByVal stlSteel As strSteel)

        P_calc = BasePlate_C(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        Mx_calc = BasePlate_Mx(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        My_calc = BasePlate_My(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
        If (My_calc / sngM_ry <= dblM_tolerance And My_calc / sngM_ry >= 1) Then
            Exit Sub
        End If
        'enter processing loop at least once
        Dim My_calc_prev As Double
        Dim e_delta_prev As Double
        Dim e_1new As Double
        Dim e_2new As Double
        Dim e_3new As Double
        FindNew_e_My(e_1, e_2, e_3, e_delta_prev, _
                   e_1new, e_2new, e_3new, _
                   My_calc, My_calc_prev, _
                   sngM_ry, _
                   dblM_tolerance, _
                   "Nudge")
        My_calc_prev = My_calc
        While Not (My_calc / sngM_ry <= dblM_tolerance And My_calc / sngM_ry >= 1)
            e_1 = e_1new
            e_2 = e_2new
            e_3 = e_3new
            My_calc = BasePlate_My(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            P_calc = BasePlate_C(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            Mx_calc = BasePlate_Mx(cncConcrete, e_1, e_2, e_3, x_1, y_1, x_2, y_2, x_3, y_3, sngN, sngB, m_intStep, anchAllAnchors, stlSteel)
            If CompAbort = True Then Exit Sub
            FindNew_e_My(e_1, e_2, e_3, e_delta_prev, _
                         e_1new, e_2new, e_3new, _
                         My_calc, My_calc_prev, _
                         sngM_ry, _
                         dblM_tolerance, _
                         m_IterationMethod)
            My_calc_prev = My_calc
        End While
    End Sub
    ''' <summary>
    ''' The same step rule, applied to My against M_ry.
    ''' </summary>
    Private Sub FindNew_e_My(ByVal e_1 As Double, _
                            ByVal e_2 As Double, _
                            ByVal e_3 As Double, _
                            ByRef e_delta_prev As Double, _
                            ByRef e_1new As Double, _
                            ByRef e_2new As Double, _
                            ByRef e_3new As Double, _
                            ByVal My_calc As Double, _
                            ByVal My_calc_prev As Double, _
                            ByVal M_ry As Double, _
                            ByVal dbM_tolerance As Double, _
                            ByVal strMethod As String)
        Dim e_delta As Double
        Select Case strMethod
            Case "Linear"
                If My_calc <> My_calc_prev Then
                    e_delta = e_delta_prev / (My_calc - My_calc_prev) * ((M_ry * ((dbM_tolerance + 1) / 2) - My_calc))
                Else
                    If My_calc < M_ry Then
                        e_delta = 0.00001
                    Else
                        e_delta = -0.00001
                    End If
                End If
            Case Else
                If My_calc < M_ry Then
                    e_delta = 0.00001
                Else
                    e_delta = -0.00001
                End If
        End Select
        ' The left corner e_1 and the derived e_4 drop by e_delta while the right corners e_2 and
        ' e_3 rise. This turns the plane about x = 0 and leaves the centre strain unchanged.
        e_1new = e_1 - e_delta
        e_2new = e_2 + e_delta
        e_3new = e_3 + e_delta
        e_delta_prev = e_delta
    End Sub
    ''' <summary>
    ''' Finds where the plane's zero-strain line crosses the plate edges. Setting e = 0 in A·x + B·y
    ''' + C·e + D = 0 gives y = -(A·x + D)/B on a vertical edge and x = -(B·y + D)/A on a horizontal
    ''' edge. The branch depends on the signs of the four corner strains. Math.Sign returns -1, 0 or
    ''' 1, so a corner at exactly zero strain counts as a sign of its own.
    ''' </summary>
    Public Sub Determine_NA(ByVal sngN As Double, ByVal sngB As Double, ByRef e_1 As Double, ByRef e_2 As Double, ByRef e_3 As Double, ByRef e_4 As Double, _
                            ByRef A_factor As Double, ByRef B_factor As Double, ByRef D_factor As Double, ByRef NA_x1 As Double, ByRef NA_y1 As Double, _
                            ByRef NA_x2 As Double, ByRef NA_y2 As Double)

        Dim x_1 As Double = -sngB / 2
        Dim y_1 As Double = -sngN / 2
        Dim x_2 As Double = sngB / 2
        Dim y_2 As Double = -sngN / 2
        Dim x_3 As Double = sngB / 2
        Dim y_3 As Double = sngN / 2
        Dim x_4 As Double = -sngB / 2
        Dim y_4 As Double = sngN / 2

        ' All corners share a sign, so no crossing exists, and both end points are set to corner
        ' 1.
        If Math.Sign(e_1) = Math.Sign(e_2) And Math.Sign(e_1) = Math.Sign(e_3) And Math.Sign(e_1) = Math.Sign(e_4) Then
            NA_x1 = x_1
            NA_y1 = y_1
            NA_x2 = x_1
            NA_y2 = y_1
        ElseIf Math.Sign(e_1) = Math.Sign(e_2) And Math.Sign(e_1) = Math.Sign(e_3) Then
            NA_x1 = x_1
            NA_y1 = -(A_factor * x_1 + D_factor) / B_factor
            NA_x2 = -(B_factor * y_3 + D_factor) / A_factor
            NA_y2 = y_3
        ElseIf Math.Sign(e_1) = Math.Sign(e_2) And Math.Sign(e_1) = Math.Sign(e_4) Then
            NA_x1 = x_2
            NA_y1 = -(A_factor * x_2 + D_factor) / B_factor
            NA_x2 = -(B_factor * y_3 + D_factor) / A_factor
            NA_y2 = y_3
        ElseIf Math.Sign(e_1) = Math.Sign(e_4) And Math.Sign(e_1) = Math.Sign(e_3) Then
            NA_x1 = x_2
            NA_y1 = -(A_factor * x_2 + D_factor) / B_factor
            NA_x2 = -(B_factor * y_1 + D_factor) / A_factor
            NA_y2 = y_1
        ElseIf Math.Sign(e_1) = Math.Sign(e_2) Then
            NA_x1 = x_1
            NA_y1 = -(A_factor * x_1 + D_factor) / B_factor
            NA_x2 = x_2
            NA_y2 = -(A_factor * x_2 + D_factor) / B_factor
        ElseIf Math.Sign(e_1) = Math.Sign(e_4) Then
            NA_x1 = -(B_factor * y_3 + D_factor) / A_factor
            NA_y1 = y_3
            NA_x2 = -(B_factor * y_1 + D_factor) / A_factor
            NA_y2 = y_1
        Else
            NA_x1 = x_1
            NA_y1 = -(A_factor * x_1 + D_factor) / B_factor
            NA_x2 = -(B_factor * y_1 + D_factor) / A_factor
            NA_y2 = y_1
        End If

    End Sub
    ''' <summary>
    ''' Over the anchors in tension only, finds their plain centroid (final_anc_ex, final_anc_ey)
    ''' and the offset of the tension resultant from it (final_T_ex, final_T_ey). T is unscaled
    ''' while T_anchors is scaled by 1/1000, and anchors not in tension have T = 0, so dividing
    ''' again by 1000 makes Tx / T_anchors a force-weighted mean. For anchors at y = 2 and 4 with T
    ''' = -3 and -1: (-6 - 4)/(-4) = 2.5 against a centroid of 3, so final_T_ey = -0.5.
    ''' </summary>
    Public Sub Final_ex_ey(ByRef anchAnchors() As strAnchors, ByRef T_anchors As Double, ByRef final_anc_ex As Double, ByRef final_anc_ey As Double, ByRef final_T_ex As Double, ByRef final_T_ey As Double)
        Dim j As Integer
        ' A local count that hides the module's NinT; the module value is set separately in
        ' TestingIteration_2.
        Dim NinT As Integer = 0
        Dim x_anchor, y_anchor, Ty, Tx As Double
        x_anchor = 0
        y_anchor = 0
        Ty = 0
        Tx = 0
        For j = 1 To anchAnchors.Count - 1
            If anchAnchors(j).intension Then
                NinT = NinT + 1
                x_anchor = x_anchor + anchAnchors(j).x
                y_anchor = y_anchor + anchAnchors(j).y
                Ty = Ty + anchAnchors(j).T * anchAnchors(j).y
                Tx = Tx + anchAnchors(j).T * anchAnchors(j).x
            End If
        Next
        ' With no anchor in tension NinT is 0. In that case T_anchors is not negative, so
        ' calcualte_A_N later sets final_T_ex and final_T_ey to 0.
        final_anc_ex = x_anchor / NinT
        final_anc_ey = y_anchor / NinT
        final_T_ey = Ty / T_anchors / 1000 - final_anc_ey
        final_T_ex = Tx / T_anchors / 1000 - final_anc_ex
        Exit Sub
    End Sub
    ''' <summary>
    ''' Splits the shears sngV_rx and sngV_ry equally over all anchors, then adds the torque
    ''' sngM_rz, shared in proportion to each anchor's distance from (anc_cnt_x, anc_cnt_y) and
    ''' acting across its radius. Anchor i gets M·d_i / Σd². Results go into each record and into
    ''' the module sums and extremes; the ByRef arguments are left unchanged.
    ''' </summary>
    Public Sub Calculate_shear_forces(ByRef anchAllAnchors() As strAnchors, ByRef sngM_rz As Double, ByRef sngV_rx As Double, ByRef sngV_ry As Double)
        Dim i As Integer
        Dim Mrz_x_pos As Double = 0
        Dim Mrz_x_neg As Double = 0
        Dim Mrz_y_pos As Double = 0
        Dim Mrz_y_neg As Double = 0
        'Start by calculating the shear components (force/number of anchors). If there is no moment, no additional
        'components and shears will added; otherwise this initial shear component will be added to the calculated shear
        'component from the moment.
        For i = 1 To anchAllAnchors.Count - 1
            ' For example, sngV_rx = 12 over 4 anchors gives 3 each before torsion.
            anchAllAnchors(i).V_x = sngV_rx / (anchAllAnchors.Count - 1)
            anchAllAnchors(i).V_y = sngV_ry / (anchAllAnchors.Count - 1)
        Next
        'Now, do the moment calculation.
        'Determine the distance from the centroid of the anchor group and the moment of inertia.
        Dim I_anch As Double = 0
        For i = 1 To anchAllAnchors.Count - 1
            anchAllAnchors(i).V_dist = Math.Sqrt(Math.Abs(anc_cnt_x - anchAllAnchors(i).x) ^ 2 + Math.Abs(anc_cnt_y - anchAllAnchors(i).y) ^ 2)
            ' An anchor exactly at the centroid gets a tiny radius, so the later ratios to anchor
            ' 1's distance never divide by zero.
            If anchAllAnchors(i).V_dist = 0 Then
                anchAllAnchors(i).V_dist = 0.00000001
            End If
            ' Accumulates Σd_i² / d_1, so dividing the torque by it gives the torsional force on
            ' anchor 1. For four anchors at distance 5 this is 100 / 5 = 20; a torque of 100 then
            ' puts 5 on each, and 4 × 5 × 5 = 100 recovers the torque.
            I_anch = I_anch + anchAllAnchors(i).V_dist * (anchAllAnchors(i).V_dist / anchAllAnchors(1).V_dist)
            ' With V_angle = π/2 - atan(|dy|/|dx|), sin(V_angle) = |dx|/d and cos(V_angle) =
            ' |dy|/d, the y and x shares of a force across the radius. On the centroid's row dy
            ' becomes 1e-8, so nearly all torsion goes to V_y. When dx is 0 the Double division
            ' gives infinity, and V_angle becomes 0.
            If Math.Abs(anc_cnt_y - anchAllAnchors(i).y) = 0 Then
                anchAllAnchors(i).V_angle = (Math.PI / 2) - Math.Atan(0.00000001 / Math.Abs(anc_cnt_x - anchAllAnchors(i).x))
            Else
                anchAllAnchors(i).V_angle = (Math.PI / 2) - Math.Atan(Math.Abs(anc_cnt_y - anchAllAnchors(i).y) / Math.Abs(anc_cnt_x - anchAllAnchors(i).x))
            End If
        Next

        Vxpos_tot = 0
        Vxneg_tot = 0
        Vypos_tot = 0
        Vyneg_tot = 0
        Vxpos_max = 0
        Vxneg_max = 0
        Vypos_max = 0
        Vyneg_max = 0
        For i = 1 To anchAllAnchors.Count - 1
            'Determine the moment direction, assuming immediately positive:
            '90deg: + ; 0deg: -x
            If sngM_rz = 0 Then
            Else
                'Moment in anchors = distance to c.o.r.
                If i = 1 Then
                    ' Anchor 1 sets the scale and the others are scaled from it by distance ratio,
                    ' so anchor 1 must be handled first.
                    anchAllAnchors(i).V_trsn = sngM_rz / I_anch
                Else
                    anchAllAnchors(i).V_trsn = anchAllAnchors(1).V_trsn * (anchAllAnchors(i).V_dist / anchAllAnchors(1).V_dist)
                End If
                ' A positive torque acts counterclockwise. Anchors right of the centroid gain +y
                ' and those left lose it; anchors above gain -x and those below +x. An anchor
                ' lying on a centroid line gets no torsion in that direction.
                If anchAllAnchors(i).x > anc_cnt_x Then
                    anchAllAnchors(i).V_y = anchAllAnchors(i).V_y + (anchAllAnchors(i).V_trsn * Math.Sin(anchAllAnchors(i).V_angle))
                ElseIf anchAllAnchors(i).x < anc_cnt_x Then
                    anchAllAnchors(i).V_y = anchAllAnchors(i).V_y - (anchAllAnchors(i).V_trsn * Math.Sin(anchAllAnchors(i).V_angle))
                End If
                If anchAllAnchors(i).y > anc_cnt_y Then
                    anchAllAnchors(i).V_x = anchAllAnchors(i).V_x - (anchAllAnchors(i).V_trsn * Math.Cos(anchAllAnchors(i).V_angle))
                ElseIf anchAllAnchors(i).y < anc_cnt_y Then
                    anchAllAnchors(i).V_x = anchAllAnchors(i).V_x + (anchAllAnchors(i).V_trsn * Math.Cos(anchAllAnchors(i).V_angle))
                End If
            End If
            anchAllAnchors(i).V_ttl = Math.Sqrt((anchAllAnchors(i).V_x) ^ 2 + (anchAllAnchors(i).V_y) ^ 2)
            ' Each component is classed by sign, with zero counted as positive. The maxima start
            ' at 0, so only components strictly away from zero replace them.
            If anchAllAnchors(i).V_x >= 0 Then
                Vxpos_tot = Vxpos_tot + anchAllAnchors(i).V_x
                If anchAllAnchors(i).V_x > Vxpos_max Then
                    Vxpos_max = anchAllAnchors(i).V_x
                    Vxpos_max_id = i
                End If
            End If
            If anchAllAnchors(i).V_x < 0 Then
                Vxneg_tot = Vxneg_tot + anchAllAnchors(i).V_x
                If anchAllAnchors(i).V_x < Vxneg_max Then
                    Vxneg_max = anchAllAnchors(i).V_x
                    Vxneg_max_id = i
                End If
            End If
            If anchAllAnchors(i).V_y >= 0 Then
                Vypos_tot = Vypos_tot + anchAllAnchors(i).V_y
                If anchAllAnchors(i).V_y > Vypos_max Then
                    Vypos_max = anchAllAnchors(i).V_y
                    Vypos_max_id = i
                End If
            End If
            If anchAllAnchors(i).V_y < 0 Then
                Vyneg_tot = Vyneg_tot + anchAllAnchors(i).V_y
                If anchAllAnchors(i).V_y < Vyneg_max Then
                    Vyneg_max = anchAllAnchors(i).V_y
                    Vyneg_max_id = i
                End If
            End If
        Next

        ' Net components over all anchors, read back by TestingIteration_2.
        Vx_anchors = Vxpos_tot + Vxneg_tot
        Vy_anchors = Vypos_tot + Vyneg_tot

    End Sub
    ''' <summary>
    ''' Works out edge distances, an adjusted embedment NEW_hef and two projected areas around the
    ''' anchors in tension: ANC_A_NC with reach 1.5·NEW_hef and ANC_A_NA with reach WA_min. It reads
    ''' the anchor-type combo box on the AnchorProperties form. It also depends on intension,
    ''' T_anchors and the anchor positions from the last strain solve.
    ''' </summary>
    Public Sub calcualte_A_N()
        Dim I As Integer
        Dim smax As Double = Math.Max(SX, SY)
        ' Bond stress tuncr by category: 650 for category 1 and 1000 for category 2, each cut to
        ' 40% when SDCat is "C or higher" (650 becomes 260). Category 3 takes the entered tuncrp,
        ' and any other category leaves tuncr as it was.
        If My.Forms.AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
            If bondcat = 1 Then
                tuncrCode = 650
                tuncr = tuncrCode
                If SDCat = "C or higher" Then
                    tuncr = 0.4 * tuncr
                End If
            End If
            If bondcat = 2 Then
                tuncrCode = 1000
                tuncr = tuncrCode
                If SDCat = "C or higher" Then
                    tuncr = 0.4 * tuncr
                End If
            End If
            If bondcat = 3 Then
                tuncr = tuncrp
            End If
        Else
            'There is no tuncr for screw anchors
            tuncr = 0
        End If
        ' WA_min = 10·D·√(tuncr/1100). tuncr = 1100 gives 10·D. tuncr = 0 gives 0, and in the
        ' tension case no cell can then satisfy the half-open range below, so ANC_A_NA is 0.
        Dim WA_min As Double = 10 * D * Math.Sqrt(tuncr / 1100)
        ' Sentinels replaced by the extreme coordinates of the anchors in tension. With none in
        ' tension they stay, but T_anchors is then not negative and the branch below does not read
        ' them.
        Dim ANC_min_x As Double = 10000
        Dim ANC_max_x As Double = -10000
        Dim ANC_min_y As Double = 10000
        Dim ANC_max_y As Double = -10000

        'Extents of the anchors in tension
        For I = 1 To anchAllAnchors.Count - 1
            If anchAllAnchors(I).intension Then
                If anchAllAnchors(I).x >= ANC_max_x Then
                    ANC_max_x = anchAllAnchors(I).x
                End If
                If anchAllAnchors(I).x < ANC_min_x Then
                    ANC_min_x = anchAllAnchors(I).x
                End If
                If anchAllAnchors(I).y >= ANC_max_y Then
                    ANC_max_y = anchAllAnchors(I).y
                End If
                If anchAllAnchors(I).y < ANC_min_y Then
                    ANC_min_y = anchAllAnchors(I).y
                End If
            End If
        Next
        Dim CA_ARR(4) As Double
        ' T_anchors is negative when any anchor is in tension. Without tension the distances are
        ' CYTOP, CYBOTTOM, CXRIGHT and CXLEFT. With tension they are measured from the outermost
        ' tension anchors; the top one, for example, is PLY/2 + PLCTOP - ANC_max_y.
        If T_anchors >= 0 Then
            CA_ARR(0) = CYTOP
            CA_ARR(1) = CYBOTTOM
            CA_ARR(2) = CXRIGHT
            CA_ARR(3) = CXLEFT
        Else
            CA_ARR(0) = PLY / 2 + PLCTOP - ANC_max_y
            CA_ARR(1) = PLY / 2 + PLCBOTTOM + ANC_min_y
            CA_ARR(2) = PLX / 2 + PLCRIGHT - ANC_max_x
            CA_ARR(3) = PLX / 2 + PLCLEFT + ANC_min_x
        End If

        'Used to display C.a. values on the main form
        NEW_CA_ARR(0) = CA_ARR(0)
        NEW_CA_ARR(1) = CA_ARR(1)
        NEW_CA_ARR(2) = CA_ARR(2)
        NEW_CA_ARR(3) = CA_ARR(3)

        ' CA_ARR has five slots and slot 4 is never set, so it holds 0 before sorting. When all
        ' four distances are positive, sorting puts that 0 first, making CA_ARR(1) the smallest
        ' distance, CA_ARR(3) the second largest and CA_ARR(4) the largest.
        Array.Sort(CA_ARR)
        ca_min_T = CA_ARR(1)
        ' NEW_hef is reduced when the largest distance over 1.5 is below H, or else when the
        ' second largest over 1.5 is, but never below smax/3. For H = 6, distances 3, 4, 5, 7.5
        ' and smax = 6: 7.5 / 1.5 = 5 < 6, giving max(5, 2) = 5. For distances 3, 4, 12, 15 both
        ' ratios reach 6 or more, so NEW_hef = H.
        If CA_ARR(4) / 1.5 < H Then
            NEW_hef = Math.Max(CA_ARR(4) / 1.5, smax / 3)
        ElseIf CA_ARR(3) / 1.5 < H Then
            NEW_hef = Math.Max(CA_ARR(3) / 1.5, smax / 3)
        Else
            NEW_hef = H
        End If

        ' Cell size for the area grids below, so the areas come in steps of 0.01.
        Dim cellSizeY As Double = 0.1
        Dim cellSizeX As Double = cellSizeY

        ' Bounding rectangle reaching 1.5·NEW_hef back from the first anchor (row 1, column 1) and
        ' forward from the last anchor (last row and column). Each reach is capped at CXLEFT,
        ' CXRIGHT, CYBOTTOM or CYTOP on its side.
        Dim V_x_ancora As Double = anchAllAnchors(1).x - Math.Min(1.5 * NEW_hef, CDbl(CXLEFT))
        Dim V_x_ancorb As Double = anchAllAnchors(anchAllAnchors.Count - 1).x + Math.Min(1.5 * NEW_hef, CDbl(CXRIGHT))
        Dim V_y_ancora As Double = anchAllAnchors(1).y - Math.Min(1.5 * NEW_hef, CDbl(CYBOTTOM))
        Dim V_y_ancorb As Double = anchAllAnchors(anchAllAnchors.Count - 1).y + Math.Min(1.5 * NEW_hef, CDbl(CYTOP))

        ' The same rectangle, with WA_min as the reach.
        Dim V_x_ancora_n As Double = anchAllAnchors(1).x - Math.Min(WA_min, CDbl(CXLEFT))
        Dim V_x_ancorb_n As Double = anchAllAnchors(anchAllAnchors.Count - 1).x + Math.Min(WA_min, CDbl(CXRIGHT))
        Dim V_y_ancora_n As Double = anchAllAnchors(1).y - Math.Min(WA_min, CDbl(CYBOTTOM))
        Dim V_y_ancorb_n As Double = anchAllAnchors(anchAllAnchors.Count - 1).y + Math.Min(WA_min, CDbl(CYTOP))

        ' With no tension the whole rectangle is taken and the tension eccentricities are set to
        ' zero.
        If T_anchors >= 0 Then
            ANC_A_NC = (V_x_ancorb - V_x_ancora) * (V_y_ancorb - V_y_ancora)
            ANC_A_NA = (V_x_ancorb_n - V_x_ancora_n) * (V_y_ancorb_n - V_y_ancora_n)
            final_T_ex = 0
            final_T_ey = 0
        Else

            ' The flag grid has the longer side of the rectangle in cells plus one, so every cell
            ' index used below fits.
            Dim V_Max_multiplier As Integer = CInt(Math.Max(V_x_ancorb - V_x_ancora, V_y_ancorb - V_y_ancora) / cellSizeX + 1)
            Dim AnchorPointsCheck(V_Max_multiplier, V_Max_multiplier, 1) As Integer

            ANC_A_NC = 0
            ' Union of the tension anchors' squares of half-width h = 1.5·NEW_hef, clipped to the
            ' rectangle. A cell counts when its centre lies in (a - h, a + h] in both x and y, and
            ' its flag makes it count only once where squares overlap. For h = 1, two anchors 1
            ' apart on one row cover 2 × 2 each and overlap by 1 × 2, so the area is 4 + 4 - 2 =
            ' 6.
            For j = 1 To anchAllAnchors.Count - 1
                If anchAllAnchors(j).intension Then
                    Dim multX As Integer = 1
                    Dim multY As Integer = 1
                    ' The cell indexes restart for each anchor, so the same flag always refers to
                    ' the same cell.
                    For Vx = V_x_ancora To V_x_ancorb - cellSizeX / 2 Step cellSizeX
                        For Vy = V_y_ancora To V_y_ancorb - cellSizeY / 2 Step cellSizeY
                            If Not AnchorPointsCheck(multX - 1, multY - 1, 0) = 1 Then
                                If Vx + cellSizeX / 2 <= anchAllAnchors(j).x + 1.5 * NEW_hef And Vx + cellSizeX / 2 > anchAllAnchors(j).x - 1.5 * NEW_hef Then
                                    If Vy + cellSizeY / 2 <= anchAllAnchors(j).y + 1.5 * NEW_hef And Vy + cellSizeY / 2 > anchAllAnchors(j).y - 1.5 * NEW_hef Then
                                        ANC_A_NC = ANC_A_NC + (cellSizeX * cellSizeY)
                                        AnchorPointsCheck(multX - 1, multY - 1, 0) = 1
                                    End If
                                End If
                            End If
                            multY += 1
                        Next
                        multY = 1
                        multX += 1
                    Next
                End If
            Next

            ' Flags are reallocated empty so that ANC_A_NA is counted independently of ANC_A_NC.
            V_Max_multiplier = CInt(Math.Max(V_x_ancorb_n - V_x_ancora_n, V_y_ancorb_n - V_y_ancora_n) / cellSizeX + 1)
            ReDim AnchorPointsCheck(V_Max_multiplier, V_Max_multiplier, 1)
            ANC_A_NA = 0
            ' The same union count, with half-width WA_min over the WA_min rectangle.
            For j = 1 To anchAllAnchors.Count - 1
                If anchAllAnchors(j).intension Then
                    Dim multX As Integer = 1
                    Dim multY As Integer = 1
                    For Vx = V_x_ancora_n To V_x_ancorb_n - cellSizeX / 2 Step cellSizeX
                        For Vy = V_y_ancora_n To V_y_ancorb_n - cellSizeY / 2 Step cellSizeY
                            If Not AnchorPointsCheck(multX - 1, multY - 1, 0) = 1 Then
                                If Vx + cellSizeX / 2 <= anchAllAnchors(j).x + WA_min And Vx + cellSizeX / 2 > anchAllAnchors(j).x - WA_min Then
                                    If Vy + cellSizeY / 2 <= anchAllAnchors(j).y + WA_min And Vy + cellSizeY / 2 > anchAllAnchors(j).y - WA_min Then
                                        ANC_A_NA = ANC_A_NA + (cellSizeX * cellSizeY)
                                        AnchorPointsCheck(multX - 1, multY - 1, 0) = 1
                                    End If
                                End If
                            End If
                            multY += 1
                        Next
                        multY = 1
                        multX += 1
                    Next
                End If
            Next
        End If
    End Sub
End Module
