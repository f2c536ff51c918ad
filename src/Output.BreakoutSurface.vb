' Draws, through PdfSharp's XGraphics, a small scaled plan of a plate and the concrete around it,
' then shades in cyan the breakout region between one column of anchors and a concrete edge for
' shear in x. The method fits the whole concrete footprint into a fixed 150 by 150 box, finds
' where the bottom-left anchor lands, and steps through anchor rows and columns while counting
' anchors to index PlateCalculations.anchAllAnchors. For each anchor it looks for an entry in
' PlateCalculations.prntshearBO_x with the same coordinates and a shear sign matching
' ConcShNew.x_sh_dir. It draws the region only for the column picked by ConcShNew.lineout. Grid
' layouts visit every anchor, while perimeter layouts visit only the outer ring and also draw each
' anchor's marker and number.
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing

Partial Public Class Output
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads layout values (PLC*, PLX, PLY, SX, SY, CX*, CY*, NROW, NCOL, arrtype, dispYLOC) and
    ''' the PlateCalculations and ConcShNew results from shared state, so whatever fills them must
    ''' run before this is called.
    ''' </summary>
    Public Sub breakoutsurface_x(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics)

        ' The diagram is fitted into a 150 by 150 box whose top-left corner sits 325 across and 5
        ' below dispYLOC; cbox is the side of the square that marks an anchor.
        Dim boxw As Single = 150.0
        Dim boxh As Single = 150.0
        Dim startx As Single = 325
        Dim starty As Single = dispYLOC + 5
        Dim cbox As Single = 5

        ' Full footprint: plate size plus the concrete beyond it on each side, so the drawing
        ' reaches the concrete edges the breakout runs to.
        Dim totalw As Single = PLCLEFT + PLX + PLCRIGHT ' v3.5.0.0
        Dim totalh As Single = PLCBOTTOM + PLY + PLCTOP ' v3.5.0.0
        ' Ratio of box to footprint on each axis; the smaller ratio is used so the whole footprint
        ' fits inside the box.
        Dim r1 As Single = boxw / totalw
        Dim r2 As Single = boxh / totalh

        Dim scale As Single
        Dim polx As Single
        Dim poly As Single


        ' Example: a footprint 20 by 10 gives r1 = 7.5 and r2 = 15, so scale = 7.5, the drawing is
        ' 150 wide and 75 tall, and poly moves down by (150 - 75) / 2 = 37.5 to centre it
        ' vertically.
        If r1 < r2 Then
            scale = r1
            polx = startx
            poly = starty + (boxh - scale * totalh) / 2
        ElseIf r1 > r2 Then
            scale = r2
            polx = startx + (boxw - scale * totalw) / 2
            poly = starty
        Else
            scale = r1
            polx = startx
            poly = starty
        End If

        ' Background
        Dim tablew As Single = totalw * scale

        'point Background
        Dim pointw As Single = SX * scale
        ' Anchor spacing and the offsets of the outer anchors from the footprint edges, all
        ' converted to page units by the same scale.
        Dim pointl As Single = CXLEFT * scale
        Dim pointr As Single = CXRIGHT * scale

        'Anchor Background
        Dim anchl As Single = PLCLEFT * scale

        Dim tableh As Single = totalh * scale
        Dim pointh As Single = SY * scale
        Dim pointt As Single = CYTOP * scale
        Dim pointb As Single = CYBOTTOM * scale
        Dim anchd As Single = PLCBOTTOM * scale

        ' Centre of the anchor in row 1, column 1. Page y grows downward, so it is measured up
        ' from the bottom edge poly + tableh by the scaled bottom offset.
        Dim ltcolx As Single = polx + pointl
        Dim ltcoly As Single = poly + tableh - pointb
        'Total table

        gfx.DrawRectangle(TablePen2, XBrushes.WhiteSmoke, polx, poly, tablew, tableh)

        Dim c1 As Single = ConcShNew.ca1out * scale


        ' Selects which column of anchors gets the shaded region; the column tests below use it.
        Dim breakoutLine As Single = ConcShNew.lineout
        ' Running 1-based index into PlateCalculations.anchAllAnchors. It advances once per
        ' visited anchor, so the shading is only right if that list is stored in the order these
        ' loops visit: row 1 first, columns left to right.
        Dim anchorNo As Integer = 1
        Dim anchordistancex As Single
        Dim anchordistancey As Single


        Dim fntarr As New XFont(deffont, 7, XFontStyleEx.Regular)

        ' Both layout names are compared exactly; any other arrtype leaves only the background
        ' rectangle.
        If arrtype = "Grid" Then

            For row1 = 1 To NROW
                For column1 = 1 To NCOL
                    ' Top-left corner of the anchor's marker square. Rows step upward (subtract)
                    ' and columns step right, and half of cbox is taken off so the square is
                    ' centred; later code adds cbox / 2 back to get the centre.
                    anchordistancex = ltcolx + (column1 - 1) * pointw - (cbox / 2)
                    anchordistancey = ltcoly - (row1 - 1) * pointh - (cbox / 2)


                    ' Starts at 1, so entry 0 of prntshearBO_x is never matched. Every matching
                    ' entry redraws the same region, so duplicate entries only repaint it.
                    For boIndex As Integer = 1 To PlateCalculations.prntshearBO_x.Count - 1
                        ' Anchors are paired with breakout entries by exact equality of their
                        ' coordinates, not by position in the two lists.
                        If PlateCalculations.anchAllAnchors(anchorNo).x = PlateCalculations.prntshearBO_x(boIndex).x Then
                            If PlateCalculations.anchAllAnchors(anchorNo).y = PlateCalculations.prntshearBO_x(boIndex).y Then
                                ' An anchor at exactly (0, 0) is shaded only when
                                ' ConcShNew.zero_zero_X is True; every other anchor passes this
                                ' test.
                                If (PlateCalculations.anchAllAnchors(anchorNo).x <> 0 Or PlateCalculations.anchAllAnchors(anchorNo).y <> 0) Or (PlateCalculations.anchAllAnchors(anchorNo).x = 0 And PlateCalculations.anchAllAnchors(anchorNo).y = 0 And ConcShNew.zero_zero_X = True) Then
                                    ' The entry's V_x must point the same way as the chosen
                                    ' direction. A zero V_x, or a direction string other than
                                    ' "positive" or "negative", draws nothing.
                                    If (ConcShNew.x_sh_dir = "positive" And PlateCalculations.prntshearBO_x(boIndex).V_x > 0) Or (ConcShNew.x_sh_dir = "negative" And PlateCalculations.prntshearBO_x(boIndex).V_x < 0) Then
                                        ' Only the breakoutLine-th column counted from the right is
                                        ' shaded. Example: NCOL 4 and breakoutLine 2 gives column 3.
                                        If (ConcShNew.x_sh_dir = "positive" And column1 = NCOL - breakoutLine + 1) Then
                                            ' Five-point outline: the right edge's top corner,
                                            ' where the upper breakout line meets the footprint
                                            ' edge, the anchor centre, where the lower line meets
                                            ' the edge, and the right edge's bottom corner. Both
                                            ' lines move 1.5 units vertically for each unit
                                            ' across.
                                            Dim boArea(0 To 4) As XPoint
                                            boArea(0) = New XPoint(polx + tablew, poly)
                                            ' Upper line: from the anchor centre it rises 1.5
                                            ' times the horizontal distance to the right edge. If
                                            ' that would end above the top edge, the line is cut
                                            ' off on the top edge instead.
                                            If anchordistancey + cbox / 2 - 1.5 * (polx + tablew - anchordistancex - cbox / 2) < poly Then
                                                ' On the top edge, x is the anchor centre plus the
                                                ' vertical run divided by 1.5. The run is taken as
                                                ' the scaled top offset plus one spacing for each
                                                ' row above this one.
                                                boArea(1) = New XPoint(anchordistancex + cbox / 2 + (pointt + pointh * (NROW - row1)) / 1.5, poly)
                                            Else
                                                ' Example: right edge at 475, anchor centre at (445,
                                                ' 160) and top at 100. Then 160 - 1.5 * 30 = 115 is
                                                ' inside the box, so the point is (475, 115).
                                                boArea(1) = New XPoint(polx + tablew, anchordistancey + cbox / 2 - 1.5 * (polx + tablew - anchordistancex - cbox / 2))
                                            End If
                                            boArea(2) = New XPoint(anchordistancex + cbox / 2, anchordistancey + cbox / 2)
                                            ' The lower line mirrors the upper one; if it would
                                            ' pass below the bottom edge poly + tableh, it ends on
                                            ' the bottom edge.
                                            If anchordistancey + cbox / 2 + 1.5 * (polx + tablew - anchordistancex - cbox / 2) > poly + tableh Then
                                                ' Here the vertical run is the scaled bottom offset
                                                ' plus one spacing for each row below this one.
                                                boArea(3) = New XPoint(anchordistancex + cbox / 2 + (pointb + pointh * (row1 - 1)) / 1.5, poly + tableh)
                                            Else
                                                boArea(3) = New XPoint(polx + tablew, anchordistancey + cbox / 2 + 1.5 * (polx + tablew - anchordistancex - cbox / 2))
                                            End If
                                            boArea(4) = New XPoint(polx + tablew, poly + tableh)
                                            ' Filled with cyan and a transparent pen, so only the
                                            ' fill shows. It covers the background rectangle and
                                            ' lies under anything drawn after it.
                                            gfx.DrawPolygon(XPens.Transparent, XBrushes.Cyan, boArea, XFillMode.Winding)
                                        End If

                                        ' For negative shear it is the breakoutLine-th column
                                        ' counted from the left. Example: breakoutLine 2 gives
                                        ' column 2.
                                        If ConcShNew.x_sh_dir = "negative" And column1 = breakoutLine Then
                                            ' Mirror of the positive case about the left edge
                                            ' polx: the region runs from the anchor leftward to
                                            ' that edge.
                                            Dim boArea(0 To 4) As XPoint
                                            boArea(0) = New XPoint(polx, poly)
                                            ' Upper line rises 1.5 times the horizontal distance
                                            ' from the left edge. If it would go above the top, it
                                            ' ends on the top edge instead.
                                            If anchordistancey + cbox / 2 - 1.5 * (anchordistancex + cbox / 2 - polx) < poly Then
                                                ' The vertical run to the top is measured directly
                                                ' from the anchor centre to poly, and x moves left
                                                ' by that run divided by 1.5.
                                                boArea(1) = New XPoint(anchordistancex + cbox / 2 - (anchordistancey + cbox / 2 - poly) / 1.5, poly)
                                            Else
                                                boArea(1) = New XPoint(polx, anchordistancey + cbox / 2 - 1.5 * (anchordistancex + cbox / 2 - polx))
                                            End If
                                            boArea(2) = New XPoint(anchordistancex + cbox / 2, anchordistancey + cbox / 2)
                                            If anchordistancey + cbox / 2 + 1.5 * (anchordistancex + cbox / 2 - polx) > poly + tableh Then
                                                ' Bottom-edge crossing: the run is measured from the
                                                ' anchor centre down to poly + tableh, and x moves
                                                ' left by that run divided by 1.5.
                                                boArea(3) = New XPoint(anchordistancex + cbox / 2 - (poly + tableh - anchordistancey - cbox / 2) / 1.5, poly + tableh)
                                            Else
                                                boArea(3) = New XPoint(polx, anchordistancey + cbox / 2 + 1.5 * (anchordistancex + cbox / 2 - polx))
                                            End If
                                            boArea(4) = New XPoint(polx, poly + tableh)
                                            gfx.DrawPolygon(XPens.Transparent, XBrushes.Cyan, boArea, XFillMode.Winding)
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    Next
                    ' Advanced for every grid position, whether or not anything was drawn, to stay
                    ' in step with anchAllAnchors.
                    anchorNo = anchorNo + 1
                Next
            Next

        End If
        ' Perimeter layouts use the same region drawing as the grid, but only for anchors on the
        ' outer ring.
        If arrtype = "Perimeter" Then

            For row1 = 1 To NROW
                For column1 = 1 To NCOL
                    ' The first and last columns take every row; the ElseIf then adds inner
                    ' columns only on the first and last rows, so each corner anchor is handled
                    ' once. Example: 3 rows by 3 columns visit 8 anchors and skip the centre one.
                    If column1 = 1 Or column1 = NCOL Then
                        anchordistancex = ltcolx + (column1 - 1) * pointw - (cbox / 2)
                        anchordistancey = ltcoly - (row1 - 1) * pointh - (cbox / 2)

                        ' Each visited anchor gets a light grey dot and its number, placed 10
                        ' right of and 15 below the square's corner.
                        gfx.DrawEllipse(XBrushes.LightGray, anchordistancex, anchordistancey, cbox, cbox)
                        gfx.DrawString(anchorNo, regTBFont, XBrushes.Gray, anchordistancex + 10, anchordistancey + 15)


                        ' Same matching, direction and column tests, and the same outlines, as in
                        ' the grid branch.
                        For boIndex As Integer = 1 To PlateCalculations.prntshearBO_x.Count - 1
                            If PlateCalculations.anchAllAnchors(anchorNo).x = PlateCalculations.prntshearBO_x(boIndex).x Then
                                If PlateCalculations.anchAllAnchors(anchorNo).y = PlateCalculations.prntshearBO_x(boIndex).y Then
                                    If (PlateCalculations.anchAllAnchors(anchorNo).x <> 0 Or PlateCalculations.anchAllAnchors(anchorNo).y <> 0) Or (PlateCalculations.anchAllAnchors(anchorNo).x = 0 And PlateCalculations.anchAllAnchors(anchorNo).y = 0 And ConcShNew.zero_zero_X = True) Then
                                        If (ConcShNew.x_sh_dir = "positive" And PlateCalculations.prntshearBO_x(boIndex).V_x > 0) Or (ConcShNew.x_sh_dir = "negative" And PlateCalculations.prntshearBO_x(boIndex).V_x < 0) Then
                                            If (ConcShNew.x_sh_dir = "positive" And column1 = NCOL - breakoutLine + 1) Then
                                                Dim boArea(0 To 4) As XPoint
                                                boArea(0) = New XPoint(polx + tablew, poly)
                                                If anchordistancey + cbox / 2 - 1.5 * (polx + tablew - anchordistancex - cbox / 2) < poly Then
                                                    boArea(1) = New XPoint(anchordistancex + cbox / 2 + (pointt + pointh * (NROW - row1)) / 1.5, poly)
                                                Else
                                                    boArea(1) = New XPoint(polx + tablew, anchordistancey + cbox / 2 - 1.5 * (polx + tablew - anchordistancex - cbox / 2))
                                                End If
                                                boArea(2) = New XPoint(anchordistancex + cbox / 2, anchordistancey + cbox / 2)
                                                If anchordistancey + cbox / 2 + 1.5 * (polx + tablew - anchordistancex - cbox / 2) > poly + tableh Then
                                                    boArea(3) = New XPoint(anchordistancex + cbox / 2 + (pointb + pointh * (row1 - 1)) / 1.5, poly + tableh)
                                                Else
                                                    boArea(3) = New XPoint(polx + tablew, anchordistancey + cbox / 2 + 1.5 * (polx + tablew - anchordistancex - cbox / 2))
                                                End If
                                                boArea(4) = New XPoint(polx + tablew, poly + tableh)
                                                gfx.DrawPolygon(XPens.Transparent, XBrushes.Cyan, boArea, XFillMode.Winding)
                                            End If

                                            If ConcShNew.x_sh_dir = "negative" And column1 = breakoutLine Then
                                                Dim boArea(0 To 4) As XPoint
                                                boArea(0) = New XPoint(polx, poly)
                                                If anchordistancey + cbox / 2 - 1.5 * (anchordistancex + cbox / 2 - polx) < poly Then
                                                    boArea(1) = New XPoint(anchordistancex + cbox / 2 - (anchordistancey + cbox / 2 - poly) / 1.5, poly)
                                                Else
                                                    boArea(1) = New XPoint(polx, anchordistancey + cbox / 2 - 1.5 * (anchordistancex + cbox / 2 - polx))
                                                End If
                                                boArea(2) = New XPoint(anchordistancex + cbox / 2, anchordistancey + cbox / 2)
                                                If anchordistancey + cbox / 2 + 1.5 * (anchordistancex + cbox / 2 - polx) > poly + tableh Then
                                                    boArea(3) = New XPoint(anchordistancex + cbox / 2 - (poly + tableh - anchordistancey - cbox / 2) / 1.5, poly + tableh)
                                                Else
                                                    boArea(3) = New XPoint(polx, anchordistancey + cbox / 2 + 1.5 * (anchordistancex + cbox / 2 - polx))
                                                End If
                                                boArea(4) = New XPoint(polx, poly + tableh)
                                                gfx.DrawPolygon(XPens.Transparent, XBrushes.Cyan, boArea, XFillMode.Winding)
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        Next
                        ' Only visited anchors are counted, so the printed numbers and the
                        ' anchAllAnchors index skip interior positions.
                        anchorNo = anchorNo + 1
                    ElseIf row1 = 1 Or row1 = NROW Then
                        ' Inner column on the first or last row; it is marked, numbered and shaded
                        ' the same way as the column branch above.
                        anchordistancex = ltcolx + (column1 - 1) * pointw - (cbox / 2)
                        anchordistancey = ltcoly - (row1 - 1) * pointh - (cbox / 2)

                        gfx.DrawEllipse(XBrushes.LightGray, anchordistancex, anchordistancey, cbox, cbox)
                        gfx.DrawString(anchorNo, regTBFont, XBrushes.Gray, anchordistancex + 10, anchordistancey + 15)


                        ' Same matching and region drawing as in the other branches.
                        For boIndex As Integer = 1 To PlateCalculations.prntshearBO_x.Count - 1
                            If PlateCalculations.anchAllAnchors(anchorNo).x = PlateCalculations.prntshearBO_x(boIndex).x Then
                                If PlateCalculations.anchAllAnchors(anchorNo).y = PlateCalculations.prntshearBO_x(boIndex).y Then
                                    If (PlateCalculations.anchAllAnchors(anchorNo).x <> 0 Or PlateCalculations.anchAllAnchors(anchorNo).y <> 0) Or (PlateCalculations.anchAllAnchors(anchorNo).x = 0 And PlateCalculations.anchAllAnchors(anchorNo).y = 0 And ConcShNew.zero_zero_X = True) Then
                                        If (ConcShNew.x_sh_dir = "positive" And PlateCalculations.prntshearBO_x(boIndex).V_x > 0) Or (ConcShNew.x_sh_dir = "negative" And PlateCalculations.prntshearBO_x(boIndex).V_x < 0) Then
                                            If (ConcShNew.x_sh_dir = "positive" And column1 = NCOL - breakoutLine + 1) Then
                                                Dim boArea(0 To 4) As XPoint
                                                boArea(0) = New XPoint(polx + tablew, poly)
                                                If anchordistancey + cbox / 2 - 1.5 * (polx + tablew - anchordistancex - cbox / 2) < poly Then
                                                    boArea(1) = New XPoint(anchordistancex + cbox / 2 + (pointt + pointh * (NROW - row1)) / 1.5, poly)
                                                Else
                                                    boArea(1) = New XPoint(polx + tablew, anchordistancey + cbox / 2 - 1.5 * (polx + tablew - anchordistancex - cbox / 2))
                                                End If
                                                boArea(2) = New XPoint(anchordistancex + cbox / 2, anchordistancey + cbox / 2)
                                                If anchordistancey + cbox / 2 + 1.5 * (polx + tablew - anchordistancex - cbox / 2) > poly + tableh Then
                                                    boArea(3) = New XPoint(anchordistancex + cbox / 2 + (pointb + pointh * (row1 - 1)) / 1.5, poly + tableh)
                                                Else
                                                    boArea(3) = New XPoint(polx + tablew, anchordistancey + cbox / 2 + 1.5 * (polx + tablew - anchordistancex - cbox / 2))
                                                End If
                                                boArea(4) = New XPoint(polx + tablew, poly + tableh)
                                                gfx.DrawPolygon(XPens.Transparent, XBrushes.Cyan, boArea, XFillMode.Winding)
                                            End If

                                            If ConcShNew.x_sh_dir = "negative" And column1 = breakoutLine Then
                                                Dim boArea(0 To 4) As XPoint
                                                boArea(0) = New XPoint(polx, poly)
                                                If anchordistancey + cbox / 2 - 1.5 * (anchordistancex + cbox / 2 - polx) < poly Then
                                                    boArea(1) = New XPoint(anchordistancex + cbox / 2 - (anchordistancey + cbox / 2 - poly) / 1.5, poly)
                                                Else
                                                    boArea(1) = New XPoint(polx, anchordistancey + cbox / 2 - 1.5 * (anchordistancex + cbox / 2 - polx))
                                                End If
                                                boArea(2) = New XPoint(anchordistancex + cbox / 2, anchordistancey + cbox / 2)
                                                If anchordistancey + cbox / 2 + 1.5 * (anchordistancex + cbox / 2 - polx) > poly + tableh Then
                                                    boArea(3) = New XPoint(anchordistancex + cbox / 2 - (poly + tableh - anchordistancey - cbox / 2) / 1.5, poly + tableh)
                                                Else
                                                    boArea(3) = New XPoint(polx, anchordistancey + cbox / 2 + 1.5 * (anchordistancex + cbox / 2 - polx))
                                                End If
                                                boArea(4) = New XPoint(polx, poly + tableh)
                                                gfx.DrawPolygon(XPens.Transparent, XBrushes.Cyan, boArea, XFillMode.Winding)
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        Next
                        ' Counted the same way as in the column branch, keeping numbering
                        ' continuous around the ring.
                        anchorNo = anchorNo + 1
                    End If
                Next
            Next
        End If
    End Sub


End Class
