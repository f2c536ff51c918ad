' Distributes shear and torsion over a rectangular anchor group, laid out as a full grid or a
' perimeter ring, and sizes up the anchors resisting shear in one direction: xpos, xneg, ypos or
' yneg. Each anchor in anchshearBO takes an equal share of the shear plus elastic torsion about
' the group centroid. Anchors whose force points the chosen way form the loaded set, giving the
' front line, two side lines, their load fractions, spacings and edge distances. When the side
' lines sit closer than the front edge distance, the shear is spread over the front line alone.
' Results go to module-level fields, so each call overwrites the last.
Imports PdfSharp.Drawing.Layout

Partial Public Module ConcShNew
    ''' <summary>
    ''' nrow1 and ncol1 size the group and X0, Y0 place its first anchor. start_ind multiplies every
    ''' spacing step, so a value of -1 lays the group out toward negative x and y. direction must be
    ''' one of the four strings tested below; any other text matches none of the load-direction
    ''' branches.
    ''' </summary>
    Private Sub shear_torsion(ByVal nrow1 As Integer, ByVal ncol1 As Integer, ByVal X0 As Single, ByVal Y0 As Single, ByVal start_ind As Integer, ByVal direction As String)
        Dim i1_max As Integer
        Dim VX_Applied, VY_Applied As Single
        ' VX_Applied and VY_Applied hold PLX and PLY, not loads. They are only used as half widths
        ' in the edge distance formulas at the end.
        VX_Applied = PLX
        VY_Applied = PLY
        Dim VX, VY As Single
        VX = Vuxtot
        VY = Vuytot
        Dim eccnxtemp As Single = PRECCX
        Dim eccnytemp As Single = PRECCY
        ' When the total shear has no component toward the chosen direction, a placeholder of 0.1
        ' with that direction's sign is used. The eccentricity that would multiply this
        ' placeholder in the torsion sum is zeroed, so the load offset adds no moment through it.
        If (direction = "xpos" And VX <= 0) Then
            VX = 0.1
            eccnytemp = 0
        End If
        If (direction = "xneg" And VX >= 0) Then
            VX = -0.1
            eccnytemp = 0
        End If
        If (direction = "ypos" And VY <= 0) Then
            VY = 0.1
            eccnxtemp = 0
        End If
        If (direction = "yneg" And VY >= 0) Then
            VY = -0.1
            eccnxtemp = 0
        End If
        Dim m, n As Integer
        If arrtype = "Grid" Then
            ' Example: a 3 by 4 grid gives i1_max = 12.
            i1_max = nrow1 * ncol1 'the numbers of studs in the group (grid pattern)
        ElseIf arrtype = "Perimeter" Then
            ' A ring keeps the outer anchors only: 4 by 4 gives 16 - 2*2 = 12. The membership test
            ' below checks against the full NROW and NCOL, so a partial group loses one row's
            ' interior, or one column's interior, as well. Example: nrow1=3 with NROW=NCOL=ncol1=4
            ' gives 12 - 1*2 - 2 = 8. The loop below also yields 8: four anchors in row 1 and two
            ' in each of rows 2 and 3.
            i1_max = nrow1 * ncol1 - (nrow1 - 2) * (ncol1 - 2) 'the numbers of studs in the group (perimeter pattern)
            If (nrow1 < NROW) Then
                i1_max = i1_max - (NCOL - 2)
            ElseIf (ncol1 < NCOL) Then
                i1_max = i1_max - (NROW - 2)
            End If
        End If
        ' ReDim makes indices 0 to i1_max. Slot 0 is never filled, so every loop runs from 1 to
        ' Count-1, and Count-1 equals i1_max.
        ReDim anchshearBO(i1_max)
        Dim x_sum As Single
        Dim y_sum As Single
        Dim IND As Integer
        Dim Tu_avail As Single
        Dim Xcg_1, Ycg_1, sum_xa, Xcg_n_max, Xcg_n_min, Ycg_n_max, Ycg_n_min As Single
        Dim n_loaded As Integer
        IND = 1
        If (arrtype = "Perimeter") Then
            For m = 1 To nrow1
                For n = 1 To ncol1
                    ' An anchor is kept when it lies in the first or NROW-th row, or in the first
                    ' or NCOL-th column of the full group. Row NROW is reached only when nrow1
                    ' reaches it, which is why the count above is trimmed.
                    If (m = 1 Or m = NROW) Then
                        ' Anchors are filled row by row, one SX step per column and one SY step
                        ' per row, each scaled by start_ind.
                        anchshearBO(IND).x = X0 + start_ind * (n - 1) * SX
                        anchshearBO(IND).y = Y0 + start_ind * (m - 1) * SY
                    ElseIf (n = 1 Or n = NCOL) Then
                        anchshearBO(IND).x = X0 + start_ind * (n - 1) * SX
                        anchshearBO(IND).y = Y0 + start_ind * (m - 1) * SY
                    Else
                        ' Continue For skips the IND increment, so interior positions leave no gap
                        ' in the array.
                        Continue For
                    End If
                    IND = IND + 1
                Next
            Next
        Else
            For m = 1 To nrow1
                For n = 1 To ncol1
                    anchshearBO(IND).x = X0 + start_ind * (n - 1) * SX
                    anchshearBO(IND).y = Y0 + start_ind * (m - 1) * SY
                    IND = IND + 1
                Next
            Next
        End If
        x_sum = 0.0
        y_sum = 0.0
        n_loaded = 0
        ' Each anchor first takes an equal share of the direct shear. x_sum and y_sum sum
        ' coordinates here, not loads, to find the group centroid.
        For IND = 1 To anchshearBO.Count - 1
            anchshearBO(IND).V_x = VX / (anchshearBO.Count - 1)
            anchshearBO(IND).V_y = VY / (anchshearBO.Count - 1)
            x_sum = x_sum + anchshearBO(IND).x
            y_sum = y_sum + anchshearBO(IND).y
        Next
        ' Xcg_1 and Ycg_1 are the plain centroid of all anchors in the group, the point the
        ' torsion below turns about.
        Xcg_1 = x_sum / (anchshearBO.Count - 1)
        Ycg_1 = y_sum / (anchshearBO.Count - 1)
        ' The torsion about the centroid is Tutot plus the moment of the shear acting at its
        ' eccentricity, taken as x*Fy - y*Fx. So an x shear subtracts VX times its y offset, and a
        ' y shear adds VY times its x offset. Example: VX=10, eccnytemp=2, Ycg_1=0 gives Tu_avail
        ' = Tutot - 20.
        If (direction = "xpos" Or direction = "xneg") Then
            Tu_avail = Tutot - (VX * (eccnytemp - Ycg_1))
        Else
            Tu_avail = Tutot + (VY * (eccnxtemp - Xcg_1))
        End If
        sum_xa = 0.0
        For IND = 1 To anchshearBO.Count - 1
            anchshearBO(IND).V_dist = Math.Sqrt((Math.Abs(Xcg_1 - anchshearBO(IND).x) ^ 2) + ((Math.Abs(Ycg_1 - anchshearBO(IND).y)) ^ 2))
            ' sum_xa adds d_i^2 / d_1. That makes V_trsn of the first anchor equal to T*d_1 /
            ' sum(d^2), and the scaling at the Else below turns each anchor's value into T*d_i /
            ' sum(d^2). Example: a 2 by 2 group with anchors at (±1, ±1) has d = √2 for all four,
            ' so each anchor gets T/(4√2).
            sum_xa = sum_xa + (anchshearBO(IND).V_dist * (anchshearBO(IND).V_dist / anchshearBO(1).V_dist))
            ' V_angle = π/2 - atan2(|dy|, |dx|), so sin(V_angle) = |dx|/d and cos(V_angle) =
            ' |dy|/d. Signs come from the position comparisons below, not from the angle.
            anchshearBO(IND).V_angle = Math.PI / 2 - Math.Atan2(Math.Abs(Ycg_1 - anchshearBO(IND).y), Math.Abs(Xcg_1 - anchshearBO(IND).x))
        Next
        V_applied = 0.0
        ' The ±1000 start values are replaced by the first loaded anchor as long as the
        ' coordinates lie inside that range. Vx_max_temp and Vy_max_temp start at 0, so only
        ' anchors loaded in the chosen direction can be recorded as the peak.
        Xcg_n_max = -1000
        Xcg_n_min = 1000
        Ycg_n_max = -1000
        Ycg_n_min = 1000
        x_sum = 0.0
        y_sum = 0.0
        Vx_max_temp = 0.0
        Vy_max_temp = 0.0
        For IND = 1 To anchshearBO.Count - 1
            If (IND = 1) Then
                anchshearBO(IND).V_trsn = Tu_avail / sum_xa
            Else
                anchshearBO(IND).V_trsn = anchshearBO(1).V_trsn * (anchshearBO(IND).V_dist / anchshearBO(1).V_dist)
            End If
            ' A positive Tu_avail turns anchors counterclockwise: right of the centroid adds +y
            ' and left adds -y, above adds -x and below adds +x. An anchor exactly on a centroid
            ' line gets no torsion component along that axis, because neither branch runs.
            If (anchshearBO(IND).x > Xcg_1) Then
                anchshearBO(IND).V_y = anchshearBO(IND).V_y + (anchshearBO(IND).V_trsn * Math.Sin(anchshearBO(IND).V_angle))
            ElseIf (anchshearBO(IND).x < Xcg_1) Then
                anchshearBO(IND).V_y = anchshearBO(IND).V_y - (anchshearBO(IND).V_trsn * Math.Sin(anchshearBO(IND).V_angle))
            End If
            If (anchshearBO(IND).y > Ycg_1) Then
                anchshearBO(IND).V_x = anchshearBO(IND).V_x - (anchshearBO(IND).V_trsn * Math.Cos(anchshearBO(IND).V_angle))
            ElseIf (anchshearBO(IND).y < Ycg_1) Then
                anchshearBO(IND).V_x = anchshearBO(IND).V_x + (anchshearBO(IND).V_trsn * Math.Cos(anchshearBO(IND).V_angle))
            End If

            ' An anchor is loaded when its force component along the direction has that
            ' direction's sign. A zero component counts as loaded for xpos and ypos but not for
            ' xneg and yneg. The Xcg_n and Ycg_n fields collect the bounding box of the loaded
            ' anchors, not a centroid.
            If (direction = "xpos") Then
                If (anchshearBO(IND).V_x >= 0) Then
                    V_applied = V_applied + anchshearBO(IND).V_x
                    n_loaded = n_loaded + 1
                    x_sum = x_sum + anchshearBO(IND).x
                    y_sum = y_sum + anchshearBO(IND).y
                    If (anchshearBO(IND).x >= Xcg_n_max) Then Xcg_n_max = anchshearBO(IND).x
                    If (anchshearBO(IND).x < Xcg_n_min) Then Xcg_n_min = anchshearBO(IND).x
                    If (anchshearBO(IND).y >= Ycg_n_max) Then Ycg_n_max = anchshearBO(IND).y
                    If (anchshearBO(IND).y < Ycg_n_min) Then Ycg_n_min = anchshearBO(IND).y
                    ' For the positive directions, >= hands ties to the later anchor. The negative
                    ' directions use <, which keeps the first of equal peaks.
                    If (anchshearBO(IND).V_x >= Vx_max_temp) Then Vx_max_temp = anchshearBO(IND).V_x : Vx_max_tempx = anchshearBO(IND).x : Vx_max_tempy = anchshearBO(IND).y
                End If
            End If
            If (direction = "xneg") Then
                If (anchshearBO(IND).V_x < 0) Then
                    V_applied = V_applied + anchshearBO(IND).V_x
                    n_loaded = n_loaded + 1
                    x_sum = x_sum + anchshearBO(IND).x
                    y_sum = y_sum + anchshearBO(IND).y
                    If (anchshearBO(IND).x >= Xcg_n_max) Then Xcg_n_max = anchshearBO(IND).x
                    If (anchshearBO(IND).x < Xcg_n_min) Then Xcg_n_min = anchshearBO(IND).x
                    If (anchshearBO(IND).y >= Ycg_n_max) Then Ycg_n_max = anchshearBO(IND).y
                    If (anchshearBO(IND).y < Ycg_n_min) Then Ycg_n_min = anchshearBO(IND).y
                    If (anchshearBO(IND).V_x < Vx_max_temp) Then Vx_max_temp = anchshearBO(IND).V_x : Vx_max_tempx = anchshearBO(IND).x : Vx_max_tempy = anchshearBO(IND).y
                End If
            End If
            If (direction = "ypos") Then
                If (anchshearBO(IND).V_y >= 0) Then
                    V_applied = V_applied + anchshearBO(IND).V_y
                    n_loaded = n_loaded + 1
                    x_sum = x_sum + anchshearBO(IND).x
                    y_sum = y_sum + anchshearBO(IND).y
                    If (anchshearBO(IND).x >= Xcg_n_max) Then Xcg_n_max = anchshearBO(IND).x
                    If (anchshearBO(IND).x < Xcg_n_min) Then Xcg_n_min = anchshearBO(IND).x
                    If (anchshearBO(IND).y >= Ycg_n_max) Then Ycg_n_max = anchshearBO(IND).y
                    If (anchshearBO(IND).y < Ycg_n_min) Then Ycg_n_min = anchshearBO(IND).y
                    If (anchshearBO(IND).V_y >= Vy_max_temp) Then Vy_max_temp = anchshearBO(IND).V_y : Vy_max_tempx = anchshearBO(IND).x : Vy_max_tempy = anchshearBO(IND).y
                End If
            End If
            If (direction = "yneg") Then
                If (anchshearBO(IND).V_y < 0) Then
                    V_applied = V_applied + anchshearBO(IND).V_y
                    n_loaded = n_loaded + 1
                    x_sum = x_sum + anchshearBO(IND).x
                    y_sum = y_sum + anchshearBO(IND).y
                    If (anchshearBO(IND).x >= Xcg_n_max) Then Xcg_n_max = anchshearBO(IND).x
                    If (anchshearBO(IND).x < Xcg_n_min) Then Xcg_n_min = anchshearBO(IND).x
                    If (anchshearBO(IND).y >= Ycg_n_max) Then Ycg_n_max = anchshearBO(IND).y
                    If (anchshearBO(IND).y < Ycg_n_min) Then Ycg_n_min = anchshearBO(IND).y
                    If (anchshearBO(IND).V_y < Vy_max_temp) Then Vy_max_temp = anchshearBO(IND).V_y : Vy_max_tempx = anchshearBO(IND).x : Vy_max_tempy = anchshearBO(IND).y
                End If
            End If
        Next
        ' The peak anchors are found again in anchAllAnchors by exact coordinate equality. This
        ' gives their index in that list.
        For IND = 1 To anchAllAnchors.Count - 1
            If (anchAllAnchors(IND).x = Vx_max_tempx AndAlso anchAllAnchors(IND).y = Vx_max_tempy) Then Vx_max_temp_id = IND
            If (anchAllAnchors(IND).x = Vy_max_tempx AndAlso anchAllAnchors(IND).y = Vy_max_tempy) Then Vy_max_temp_id = IND
        Next

        ' The centroid is recomputed over the loaded anchors only. The eccentricity and line sums
        ' below are measured from it.
        Xcg_1 = x_sum / n_loaded
        Ycg_1 = y_sum / n_loaded
        sum_xa = 0.0
        V_line = 0.0
        V_line21 = 0.0
        V_line22 = 0.0
        NLine2 = 0
        NLine11 = 0
        NLine12 = 0
        Dim front_max, front_min, side1_max, side1_min, side2_max, side2_min As Single
        front_max = -1000
        front_min = 1000
        side1_max = -1000
        side1_min = 1000
        side2_max = -1000
        side2_min = 1000
        ' The front line is the outermost loaded row in the load direction: the largest x for xpos
        ' and the smallest for xneg, and likewise for y. The side lines are the loaded rows at the
        ' two extremes across it. The front, side1 and side2 pairs hold the extent of each line
        ' along it.
        For IND = 1 To anchshearBO.Count - 1
            If (direction = "xpos") Then
                If (anchshearBO(IND).V_x >= 0) Then
                    ' sum_xa is reused here as the moment of the loaded shears about the loaded
                    ' centroid, using the lever arm across the load direction. A corner anchor can
                    ' sit on the front line and a side line at once, and it is then counted in
                    ' both.
                    sum_xa = sum_xa + (anchshearBO(IND).V_x * (anchshearBO(IND).y - Ycg_1))
                    If (anchshearBO(IND).x = Xcg_n_max) Then
                        NLine2 = NLine2 + 1
                        V_line = V_line + anchshearBO(IND).V_x
                        If (anchshearBO(IND).y >= front_max) Then front_max = anchshearBO(IND).y
                        If (anchshearBO(IND).y < front_min) Then front_min = anchshearBO(IND).y
                    End If
                    If (anchshearBO(IND).y = Ycg_n_max) Then
                        NLine11 = NLine11 + 1
                        V_line21 = V_line21 + anchshearBO(IND).V_x
                        If (anchshearBO(IND).x >= side1_max) Then side1_max = anchshearBO(IND).x
                        If (anchshearBO(IND).x < side1_min) Then side1_min = anchshearBO(IND).x
                    End If
                    If (anchshearBO(IND).y = Ycg_n_min) Then
                        NLine12 = NLine12 + 1
                        V_line22 = V_line22 + anchshearBO(IND).V_x
                        If (anchshearBO(IND).x >= side2_max) Then side2_max = anchshearBO(IND).x
                        If (anchshearBO(IND).x < side2_min) Then side2_min = anchshearBO(IND).x
                    End If
                End If
            End If
            If (direction = "xneg") Then
                If (anchshearBO(IND).V_x < 0) Then
                    sum_xa = sum_xa + (anchshearBO(IND).V_x * (anchshearBO(IND).y - Ycg_1))
                    If (anchshearBO(IND).x = Xcg_n_min) Then
                        NLine2 = NLine2 + 1
                        V_line = V_line + anchshearBO(IND).V_x
                        If (anchshearBO(IND).y >= front_max) Then front_max = anchshearBO(IND).y
                        If (anchshearBO(IND).y < front_min) Then front_min = anchshearBO(IND).y
                    End If
                    If (anchshearBO(IND).y = Ycg_n_max) Then
                        NLine11 = NLine11 + 1
                        V_line21 = V_line21 + anchshearBO(IND).V_x
                        If (anchshearBO(IND).x >= side1_max) Then side1_max = anchshearBO(IND).x
                        If (anchshearBO(IND).x < side1_min) Then side1_min = anchshearBO(IND).x
                    End If
                    If (anchshearBO(IND).y = Ycg_n_min) Then
                        NLine12 = NLine12 + 1
                        V_line22 = V_line22 + anchshearBO(IND).V_x
                        If (anchshearBO(IND).x >= side2_max) Then side2_max = anchshearBO(IND).x
                        If (anchshearBO(IND).x < side2_min) Then side2_min = anchshearBO(IND).x
                    End If
                End If
            End If
            If (direction = "ypos") Then
                If (anchshearBO(IND).V_y >= 0) Then
                    sum_xa = sum_xa + (anchshearBO(IND).V_y * (anchshearBO(IND).x - Xcg_1))
                    If (anchshearBO(IND).y = Ycg_n_max) Then
                        NLine2 = NLine2 + 1
                        V_line = V_line + anchshearBO(IND).V_y
                        If (anchshearBO(IND).x >= front_max) Then front_max = anchshearBO(IND).x
                        If (anchshearBO(IND).x < front_min) Then front_min = anchshearBO(IND).x
                    End If
                    If (anchshearBO(IND).x = Xcg_n_max) Then
                        NLine11 = NLine11 + 1
                        V_line21 = V_line21 + anchshearBO(IND).V_y
                        If (anchshearBO(IND).y >= side1_max) Then side1_max = anchshearBO(IND).y
                        If (anchshearBO(IND).y < side1_min) Then side1_min = anchshearBO(IND).y
                    End If
                    If (anchshearBO(IND).x = Xcg_n_min) Then
                        NLine12 = NLine12 + 1
                        V_line22 = V_line22 + anchshearBO(IND).V_y
                        If (anchshearBO(IND).y >= side2_max) Then side2_max = anchshearBO(IND).y
                        If (anchshearBO(IND).y < side2_min) Then side2_min = anchshearBO(IND).y
                    End If
                End If
            End If
            If (direction = "yneg") Then
                If (anchshearBO(IND).V_y < 0) Then
                    sum_xa = sum_xa + (anchshearBO(IND).V_y * (anchshearBO(IND).x - Xcg_1))
                    If (anchshearBO(IND).y = Ycg_n_min) Then
                        NLine2 = NLine2 + 1
                        V_line = V_line + anchshearBO(IND).V_y
                        If (anchshearBO(IND).x >= front_max) Then front_max = anchshearBO(IND).x
                        If (anchshearBO(IND).x < front_min) Then front_min = anchshearBO(IND).x
                    End If
                    If (anchshearBO(IND).x = Xcg_n_max) Then
                        NLine11 = NLine11 + 1
                        V_line21 = V_line21 + anchshearBO(IND).V_y
                        If (anchshearBO(IND).y >= side1_max) Then side1_max = anchshearBO(IND).y
                        If (anchshearBO(IND).y < side1_min) Then side1_min = anchshearBO(IND).y
                    End If
                    If (anchshearBO(IND).x = Xcg_n_min) Then
                        NLine12 = NLine12 + 1
                        V_line22 = V_line22 + anchshearBO(IND).V_y
                        If (anchshearBO(IND).y >= side2_max) Then side2_max = anchshearBO(IND).y
                        If (anchshearBO(IND).y < side2_min) Then side2_min = anchshearBO(IND).y
                    End If
                End If
            End If
        Next
        ' eccn is the offset of the loaded shear's resultant from the loaded centroid. The
        ' gfactors are the fractions of the loaded shear carried by each line. Example:
        ' V_applied=9 with V_line=4.5 gives gfactor=0.5.
        eccn = sum_xa / V_applied
        gfactor = V_line / V_applied
        gfactor21 = V_line21 / V_applied
        gfactor22 = V_line22 / V_applied
        S2 = 0.0 : S11 = 0.0 : S12 = 0.0
        ' Spacing is a line's extent divided by its gaps. Example: front anchors at y = 0, 3 and 6
        ' give S2 = 6/2 = 3. A line with a single anchor has zero extent, and its spacing stays 0.
        If (front_max - front_min <> 0.0) Then S2 = Math.Abs(front_max - front_min) / (NLine2 - 1)
        If (side1_max - side1_min <> 0.0) Then S11 = Math.Abs(side1_max - side1_min) / (NLine11 - 1)
        If (side2_max - side2_min <> 0.0) Then S12 = Math.Abs(side2_max - side2_min) / (NLine12 - 1)

        If (direction = "xpos" Or direction = "xneg") Then
            If (direction = "xpos") Then
                ' Distance from the front line to the edge in the load direction, reading
                ' coordinates as offsets from the middle of PLX. Example: PLX=10, PLCRIGHT=5 and
                ' Xcg_n_max=3 give CA11=7. For xneg the minimum is added, because it lies on the
                ' negative side.
                CA11 = VX_Applied / 2 + PLCRIGHT - Xcg_n_max
            Else
                CA11 = VX_Applied / 2 + PLCLEFT + Xcg_n_min
            End If
            ' CA21 and CA22 measure from the two ends of the front line to the top and bottom
            ' edges.
            CA21 = VY_Applied / 2 + PLCTOP - front_max
            CA22 = VY_Applied / 2 + PLCBOTTOM + front_min
            ' When both side line spacings reach CA11, each side line gets its own edge distances:
            ' P1 for the side at Ycg_n_max and P2 for the one at Ycg_n_min. A side line with one
            ' anchor has spacing 0, which sends this check to the Else path unless CA11 is 0 or
            ' less.
            If (Math.Min(S11, S12) >= CA11) Then
                P1CA11 = VY_Applied / 2 + PLCTOP - Ycg_n_max
                ' P1CA21 and P1CA22 measure from that side line's ends to the right and left
                ' edges, using PLCRIGHT and PLCLEFT whatever the sign of the direction.
                P1CA21 = VX_Applied / 2 + PLCRIGHT - side1_max
                P1CA22 = VX_Applied / 2 + PLCLEFT + side1_min
                P2CA11 = VY_Applied / 2 + PLCBOTTOM + Ycg_n_min
                P2CA21 = VX_Applied / 2 + PLCRIGHT - side2_max
                P2CA22 = VX_Applied / 2 + PLCLEFT + side2_min
            Else
                Dim n_active, front_x, share As Single
                Dim n_tot As Integer
                If (direction = "xpos") Then
                    front_x = Xcg_n_max
                Else
                    front_x = Xcg_n_min
                End If
                ' share is the equal share per anchor from the first pass, so V_x - share is the
                ' torsional part of each front anchor.
                n_tot = anchshearBO.Count - 1
                share = VX / n_tot
                Dim I As Integer
                ' list takes every anchor on the front x, including ones the loaded test found
                ' unloaded. activeDict then marks which of them are still carrying load.
                Dim list As New List(Of Integer)
                Dim activeDict As Dictionary(Of Integer, Boolean)
                For I = 1 To n_tot
                    ' Front line anchors are matched within 0.001 of front_x.
                    If Math.Abs(anchshearBO(I).x - front_x) < 0.001 Then list.Add(I)
                Next
                activeDict = New Dictionary(Of Integer, Boolean)
                For Each idx In list
                    activeDict(idx) = True
                Next
                n_active = list.Count
                Dim settled As Boolean
                settled = False
                Dim r As Integer
                r = 0
                Dim maxIter As Integer
                maxIter = 10
                ' Spreads VX over the still active front anchors and adds each one's torsional
                ' part. Anchors that then point against the load are dropped, and this repeats
                ' until a round drops none, for at most 10 rounds. The average is fixed within a
                ' round. Example: VX=9 over 9 anchors gives share=1. A front anchor with V_x=-3.5
                ' has -4.5 of torsion, so with 3 active it gets -1.5 and is dropped; with 2 active
                ' it gets 0 and stays.
                Do While Not settled And r < maxIter
                    r = r + 1
                    settled = True
                    ' If every front anchor has been dropped, the loop stops before dividing by
                    ' n_active.
                    If (n_active < 1) Then Exit Do
                    Dim avg_shear As Single
                    avg_shear = VX / n_active
                    Dim removedThisRound As Boolean
                    removedThisRound = False
                    For Each idx In list
                        If (activeDict(idx)) Then
                            Dim torsion_part As Single
                            ' torsion_part is fixed for each anchor, and only avg_shear grows as
                            ' anchors drop out. A dropped anchor is skipped in later rounds, so it
                            ' never comes back.
                            torsion_part = (anchshearBO(idx).V_x - share)
                            Dim V_redist As Single
                            V_redist = avg_shear + torsion_part
                            Dim keeps As Boolean
                            keeps = False
                            If direction = "xpos" And V_redist >= 0 Then
                                keeps = True
                            ElseIf (direction = "xneg") And V_redist < 0 Then
                                keeps = True
                            End If
                            If keeps = False Then
                                activeDict(idx) = False
                                n_active = n_active - 1
                                removedThisRound = True
                            End If
                        End If
                    Next
                    If (removedThisRound = True) Then settled = False
                Loop
                If (n_active < 1) Then
                    ' With no anchor left on the front line, its share is set to 0, each side
                    ' factor to 1, and the eccentricity to 0.
                    gfactor = 0.0 : gfactor21 = 1 : gfactor22 = 1 : eccn = 0
                Else
                    Dim avg_shear1 As Single
                    ' The average is recomputed from the final active count, so the values stored
                    ' in anchor_V match the settled set.
                    avg_shear1 = VX / n_active
                    Dim coord_sum As Single = 0.0
                    Dim redist_sum As Single = 0.0
                    Dim line_max, line_min, Com_y As Single
                    Dim anchor_V As Dictionary(Of Integer, Single)
                    anchor_V = New Dictionary(Of Integer, Single)
                    For Each idx In list
                        If (activeDict(idx)) Then
                            Dim torsion_part As Single
                            torsion_part = (anchshearBO(idx).V_x - share)
                            Dim V_redist As Single
                            V_redist = avg_shear1 + torsion_part
                            anchor_V(idx) = V_redist
                            coord_sum = coord_sum + anchshearBO(idx).y
                            redist_sum = redist_sum + V_redist
                        End If
                    Next
                    Com_y = coord_sum / n_active
                    If Math.Abs(VX) > 0 Then
                        ' redist_sum is VX plus the active torsion parts, so gfactor = |1 +
                        ' sum(torsion)/VX|. Example: torsion parts of +0.5 and -0.5 give
                        ' gfactor=1.
                        gfactor = Math.Abs(redist_sum / VX)
                    Else
                        gfactor = 1
                    End If
                    ' line_max ends as the largest y and line_min as the smallest. V_side21
                    ' therefore holds the load at the largest y, which matches gfactor21 from the
                    ' side line at Ycg_n_max.
                    line_max = -10 ^ 30
                    line_min = 10 ^ 30
                    For Each idx In list
                        If (activeDict(idx)) Then
                            If anchshearBO(idx).y > line_max Then line_max = anchshearBO(idx).y
                            If anchshearBO(idx).y < line_min Then line_min = anchshearBO(idx).y
                        End If
                    Next
                    Dim V_side21 As Single
                    Dim V_side22 As Single
                    V_side21 = 0.0
                    V_side22 = 0.0
                    For Each idx In list
                        If (activeDict(idx)) Then
                            ' When one anchor stays active, line_max equals line_min, and both
                            ' side sums get that anchor's load. Matches use the same 0.001
                            ' tolerance as the front line.
                            If (Math.Abs(anchshearBO(idx).y - line_max) < 0.001) Then V_side21 = V_side21 + anchor_V(idx)
                            If (Math.Abs(anchshearBO(idx).y - line_min) < 0.001) Then V_side22 = V_side22 + anchor_V(idx)
                        End If
                    Next
                    If Math.Abs(VX) > 0 Then
                        gfactor21 = Math.Abs(V_side21 / VX)
                        gfactor22 = Math.Abs(V_side22 / VX)
                    Else
                        gfactor21 = 1
                        gfactor22 = 1
                    End If
                    ' eccn is the moment about the active centroid Com_y divided by the total.
                    ' Example: loads 2 and 1 at y = 0 and 6 give Com_y=3, a moment of 2*(-3) + 1*3
                    ' = -3, and eccn = -3/3 = -1.
                    Dim moment_sum As Single = 0.0
                    For Each idx In list
                        If (activeDict(idx)) Then moment_sum = moment_sum + (anchor_V(idx) * (anchshearBO(idx).y - Com_y))
                    Next
                    If (redist_sum <> 0) Then
                        eccn = moment_sum / redist_sum
                    Else
                        eccn = 0
                    End If
                End If
                ' After the front line path, each side line is reduced to one anchor with zero
                ' spacing. CA11, CA21, CA22, S2 and NLine2 keep their values from the first pass.
                NLine11 = 1
                NLine12 = 1
                S11 = 0
                S12 = 0
                P1CA11 = CA21
                ' P1CA22 is the full width PLX + PLCLEFT + PLCRIGHT less the right distance, which
                ' equals PLX/2 + PLCLEFT + front_x. Example: PLX=10, PLCLEFT=PLCRIGHT=5 and
                ' front_x=3 give 7 and 13.
                P1CA21 = VX_Applied / 2 + PLCRIGHT - front_x
                P1CA22 = VX_Applied + PLCLEFT + PLCRIGHT - P1CA21
                ' P2 uses the bottom distance CA22 and the same left and right pair as P1.
                P2CA11 = CA22
                P2CA21 = VX_Applied / 2 + PLCRIGHT - front_x
                P2CA22 = VX_Applied + PLCLEFT + PLCRIGHT - P2CA21
            End If
        End If
        ' This mirrors the x case. The front is the loaded row at the largest y for ypos and the
        ' smallest for yneg, and the side lines are the loaded columns at Xcg_n_max (P1) and
        ' Xcg_n_min (P2).
        If (direction = "ypos" Or direction = "yneg") Then
            If (direction = "ypos") Then
                ' Example: PLY=8, PLCTOP=4 and Ycg_n_max=2 give CA11=6.
                CA11 = VY_Applied / 2 + PLCTOP - Ycg_n_max
            Else
                CA11 = VY_Applied / 2 + PLCBOTTOM + Ycg_n_min
            End If
            CA21 = VX_Applied / 2 + PLCRIGHT - front_max
            CA22 = VX_Applied / 2 + PLCLEFT + front_min
            ' Both side line spacings must reach CA11 for the side lines to get separate right and
            ' left edge distances. Otherwise the front row redistribution below runs.
            If (Math.Min(S11, S12) >= CA11) Then
                P1CA11 = VX_Applied / 2 + PLCRIGHT - Xcg_n_max
                P1CA21 = VY_Applied / 2 + PLCTOP - side1_max
                P1CA22 = VY_Applied / 2 + PLCBOTTOM + side1_min
                P2CA11 = VX_Applied / 2 + PLCLEFT + Xcg_n_min
                P2CA21 = VY_Applied / 2 + PLCTOP - side2_max
                P2CA22 = VY_Applied / 2 + PLCBOTTOM + side2_min
            Else
                ' Mirrors the x case, so front_y holds the front line y and share the equal share per
                ' anchor.
                Dim n_active, share, front_y As Single
                Dim n_tot As Integer
                If (direction = "ypos") Then
                    front_y = Ycg_n_max
                Else
                    front_y = Ycg_n_min
                End If
                n_tot = anchshearBO.Count - 1
                share = VY / n_tot
                Dim I As Integer
                Dim list As New List(Of Integer)
                Dim activeDict As Dictionary(Of Integer, Boolean)
                For I = 1 To n_tot
                    ' list takes every anchor on the front row within 0.001 of front_y, loaded or
                    ' not.
                    If Math.Abs(anchshearBO(I).y - front_y) < 0.001 Then list.Add(I)
                Next
                activeDict = New Dictionary(Of Integer, Boolean)
                For Each idx In list
                    activeDict(idx) = True
                Next
                n_active = list.Count
                Dim settled As Boolean
                settled = False
                Dim r As Integer
                r = 0
                Dim maxIter As Integer
                maxIter = 10
                ' Same rounds as in the x case: front anchors whose redistributed V_y turns
                ' against the load are dropped until a round drops none, for at most 10 rounds.
                Do While Not settled And r < maxIter
                    r = r + 1
                    settled = True
                    If (n_active < 1) Then Exit Do
                    Dim avg_shear As Single
                    avg_shear = VY / n_active
                    Dim removedThisRound As Boolean
                    removedThisRound = False
                    For Each idx In list
                        If (activeDict(idx)) Then
                            Dim torsion_part As Single
                            torsion_part = (anchshearBO(idx).V_y - share)
                            Dim V_redist As Single
                            V_redist = avg_shear + torsion_part
                            Dim keeps As Boolean
                            keeps = False
                            If direction = "ypos" And V_redist >= 0 Then
                                keeps = True
                            ElseIf (direction = "yneg") And V_redist < 0 Then
                                keeps = True
                            End If
                            If keeps = False Then
                                activeDict(idx) = False
                                n_active = n_active - 1
                                removedThisRound = True
                            End If
                        End If
                    Next
                    If (removedThisRound = True) Then settled = False
                Loop
                If (n_active < 1) Then
                    ' With no active front anchor, the results fall back exactly as in the x case.
                    gfactor = 0.0 : gfactor21 = 1 : gfactor22 = 1 : eccn = 0
                Else
                    Dim avg_shear1 As Single
                    avg_shear1 = VY / n_active
                    Dim coord_sum As Single = 0.0
                    Dim redist_sum As Single = 0.0
                    Dim line_max, line_min, Com_x As Single
                    Dim anchor_V As Dictionary(Of Integer, Single)
                    anchor_V = New Dictionary(Of Integer, Single)
                    For Each idx In list
                        If (activeDict(idx)) Then
                            Dim torsion_part As Single
                            torsion_part = (anchshearBO(idx).V_y - share)
                            Dim V_redist As Single
                            V_redist = avg_shear1 + torsion_part
                            anchor_V(idx) = V_redist
                            coord_sum = coord_sum + anchshearBO(idx).x
                            redist_sum = redist_sum + V_redist
                        End If
                    Next
                    Com_x = coord_sum / n_active
                    If Math.Abs(VY) > 0 Then
                        ' As in the x case, gfactor = |1 + sum(torsion)/VY|, because the active
                        ' averages sum back to VY.
                        gfactor = Math.Abs(redist_sum / VY)
                    Else
                        gfactor = 1
                    End If
                    ' line_max ends as the largest x, so V_side21 matches the side line at
                    ' Xcg_n_max.
                    line_max = -10 ^ 30
                    line_min = 10 ^ 30
                    For Each idx In list
                        If (activeDict(idx)) Then
                            If anchshearBO(idx).x > line_max Then line_max = anchshearBO(idx).x
                            If anchshearBO(idx).x < line_min Then line_min = anchshearBO(idx).x
                        End If
                    Next
                    Dim V_side21 As Single
                    Dim V_side22 As Single
                    V_side21 = 0.0
                    V_side22 = 0.0
                    For Each idx In list
                        If (activeDict(idx)) Then
                            If (Math.Abs(anchshearBO(idx).x - line_max) < 0.001) Then V_side21 = V_side21 + anchor_V(idx)
                            If (Math.Abs(anchshearBO(idx).x - line_min) < 0.001) Then V_side22 = V_side22 + anchor_V(idx)
                        End If
                    Next
                    If Math.Abs(VY) > 0 Then
                        gfactor21 = Math.Abs(V_side21 / VY)
                        gfactor22 = Math.Abs(V_side22 / VY)
                    Else
                        gfactor21 = 1
                        gfactor22 = 1
                    End If
                    Dim moment_sum As Single = 0.0
                    For Each idx In list
                        ' The eccentricity here runs along x, about Com_x, the mean x of the
                        ' active front anchors.
                        If (activeDict(idx)) Then moment_sum = moment_sum + (anchor_V(idx) * (anchshearBO(idx).x - Com_x))
                    Next
                    If (redist_sum <> 0) Then
                        eccn = moment_sum / redist_sum
                    Else
                        eccn = 0
                    End If
                End If
                ' Side lines are reset to single anchors with zero spacing. CA11, CA21, CA22, S2
                ' and NLine2 keep their first-pass values.
                NLine11 = 1
                NLine12 = 1
                S11 = 0
                S12 = 0
                P1CA11 = CA21
                ' P1CA22 is the full height PLY + PLCTOP + PLCBOTTOM less the top distance, which
                ' equals PLY/2 + PLCBOTTOM + front_y. P2 takes the left distance CA22 with the
                ' same top and bottom pair.
                P1CA21 = VY_Applied / 2 + PLCTOP - front_y
                P1CA22 = VY_Applied + PLCTOP + PLCBOTTOM - P1CA21
                P2CA11 = CA22
                P2CA21 = VY_Applied / 2 + PLCTOP - front_y
                P2CA22 = VY_Applied + PLCTOP + PLCBOTTOM - P2CA21
            End If
        End If
    End Sub
End Module
