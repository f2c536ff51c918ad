' Builds a scaled, rotatable sketch of a rectangular grid layout on Arrange_Picture and handles a
' few small form events. initial_image reads the layout text boxes, fills any blank box with a
' default derived from the row and column counts, and converts these model sizes to pixels with a
' single scale factor so the whole footprint fits the picture. It then draws onto a new bitmap,
' rotated about the picture centre: the outline, an optional plate, a centre mark, grid lines,
' dimension arrows with labels, and numbered dots. Finally it swaps that bitmap into the picture
' box. The computed geometry, the Graphics object, the bitmap, pens and fonts live in form fields
' shared across the class, and resizing the picture clicks Button1 programmatically.
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values ending in 0 or 1 (SCOL1, LTCA1, P_LX0 …) are in model units, and their scaled
    ''' counterparts are in pixels. Each *_Ch flag records whether a value was typed, which chooses
    ''' between a bare symbol and a "symbol = value" label later in the drawing.
    ''' </summary>
    Public Sub initial_image()


        Dim I, J, K As Integer


        Dim Sx_Ch As Boolean = False
        Dim CL_Ch As Boolean = False
        Dim CR_Ch As Boolean = False


        Dim Sy_Ch As Boolean = False
        Dim CT_Ch As Boolean = False
        Dim CB_Ch As Boolean = False


        Dim Lpx_Ch As Boolean = False
        Dim Lpy_Ch As Boolean = False
        Dim CpL_Ch As Boolean = False
        Dim CpR_Ch As Boolean = False

        Dim CpT_Ch As Boolean = False
        Dim CpB_Ch As Boolean = False

        ' A 10-pixel margin on each side of the original picture size gives the usable drawing
        ' area, and the origin is shifted by the pan offset.
        XL0 = originalwidth - 20

        YL0 = originalheight - 20

        XLOC0 = 10 + panstartx
        YLOC0 = 10 + panstarty

        ' The dot diameter is fixed in pixels and is not scaled, so dots keep the same size at any
        ' zoom.
        ADIAM = 10

        If Row_Box.Text = "" Then
            NROW1 = 3
        Else
            NROW1 = Val(Row_Box.Text)
        End If

        If Column_Box.Text = "" Then
            NCOL1 = 4
        Else
            NCOL1 = Val(Column_Box.Text)
        End If

        ' Default spacings spread the columns over 6 units and the rows over 4 units. With the
        ' defaults of 3 rows and 4 columns, SCOL1 = 6/3 = 2 and SROW1 = 4/2 = 2. A single column
        ' or row gets zero spacing, which avoids dividing by zero.
        If Sx_Box.Text = "" Then

            If NCOL1 = 1 Then

                SCOL1 = 0

            Else

                SCOL1 = 6 / (NCOL1 - 1)

            End If

        Else
            SCOL1 = Val(Sx_Box.Text)

            Sx_Ch = True
        End If

        If CL_Box.Text = "" Then

            ' The default edge distance is 2.5 (1.5 for top and bottom) and grows only when the
            ' grid is wider than 6 (taller than 4) units. With the defaults, 3*2/6 = 1, so LTCA1 =
            ' 2.5.
            LTCA1 = 2.5 * Math.Max((NCOL1 - 1) * SCOL1 / 6, 1)

        Else
            LTCA1 = Val(CL_Box.Text)
            CL_Ch = True
        End If

        If CR_Box.Text = "" Then

            RTCA1 = 2.5 * Math.Max((NCOL1 - 1) * SCOL1 / 6, 1)

        Else
            RTCA1 = Val(CR_Box.Text)
            CR_Ch = True
        End If

        If Sy_Box.Text = "" Then

            If NROW1 = 1 Then

                SROW1 = 0

            Else
                SROW1 = 4 / (NROW1 - 1)
            End If


        Else
            SROW1 = Val(Sy_Box.Text)
            Sy_Ch = True
        End If

        ' Top and bottom are each either typed or defaulted independently. The four branches cover
        ' every combination of the two boxes being filled.
        If CT_Box.Text = "" And CB_Box.Text = "" Then

            TPCA1 = 1.5 * Math.Max((NROW1 - 1) * SROW1 / 4, 1)
            BMCA1 = 1.5 * Math.Max((NROW1 - 1) * SROW1 / 4, 1)

        ElseIf CT_Box.Text <> "" And CB_Box.Text = "" Then

            TPCA1 = Val(CT_Box.Text)
            CT_Ch = True

            BMCA1 = 1.5 * Math.Max((NROW1 - 1) * SROW1 / 4, 1)

        ElseIf CT_Box.Text = "" And CB_Box.Text <> "" Then

            BMCA1 = Val(CB_Box.Text)
            CB_Ch = True

            TPCA1 = 1.5 * Math.Max((NROW1 - 1) * SROW1 / 4, 1)

        ElseIf CT_Box.Text <> "" And CB_Box.Text <> "" Then

            TPCA1 = Val(CT_Box.Text)
            BMCA1 = Val(CB_Box.Text)
            CT_Ch = True
            CB_Ch = True

        End If


        If Lpx_Box.Text = "" Then
            ' The default plate length is the grid span plus a margin of 0.4 times the same growth
            ' factor. With the defaults, P_LX0 = 3*2 + 0.4 = 6.4.
            P_LX0 = (NCOL1 - 1) * SCOL1 + 0.4 * Math.Max((NCOL1 - 1) * SCOL1 / 6, 1)
        Else
            P_LX0 = Val(Lpx_Box.Text)
            Lpx_Ch = True
        End If


        ' With no fixed right distance (PLCRIGHT = 0), the plate's left offset defaults to 0.2
        ' inside the left edge distance. Otherwise the left offset is whatever remains of the
        ' total width after the plate and PLCRIGHT. With the defaults and PLCRIGHT = 1, that is
        ' 2.5+6+2.5-6.4-1 = 3.6.
        If CpL_Box.Text = "" Then

            If PLCRIGHT = 0 Then

                PCLT0 = LTCA1 - 0.2

            Else
                PCLT0 = ((NCOL1 - 1) * SCOL1 + LTCA1 + RTCA1 - P_LX0 - PLCRIGHT)
            End If

        Else
            PCLT0 = Val(CpL_Box.Text)
            CpL_Ch = True
        End If

        ' When the right distance is not fixed but a left offset was typed, the right offset is
        ' the remainder of the total width, so the two offsets and the plate length always add up
        ' to LX.
        If PLCRIGHT = 0 Then
            If CpL_Box.Text = "" Then
                PCRT0 = RTCA1 - 0.2

            Else
                PCRT0 = ((NCOL1 - 1) * SCOL1 + LTCA1 + RTCA1 - P_LX0 - Val(CpL_Box.Text))
            End If

        Else
            PCRT0 = PLCRIGHT
            CpR_Ch = True
        End If

        If Lpy_Box.Text = "" Then
            P_LY0 = (NROW1 - 1) * SROW1 + 0.4 * Math.Max((NROW1 - 1) * SROW1 / 4, 1)

        Else
            P_LY0 = Val(Lpy_Box.Text)
            Lpy_Ch = True
        End If

        ' Vertical counterpart of the left/right plate offsets, using PLCBOTTOM, the row span and
        ' the top/bottom distances.
        If CpT_Box.Text = "" Then

            If PLCBOTTOM = 0 Then

                PCTP0 = TPCA1 - 0.2
            Else
                PCTP0 = ((NROW1 - 1) * SROW1 + TPCA1 + BMCA1 - P_LY0 - PLCBOTTOM)
            End If

        Else
            PCTP0 = Val(CpT_Box.Text)
            CpT_Ch = True
        End If


        If PLCBOTTOM = 0 Then
            If CpT_Box.Text = "" Then
                PCBM0 = BMCA1 - 0.2

            Else
                PCBM0 = ((NROW1 - 1) * SROW1 + TPCA1 + BMCA1 - P_LY0 - Val(CpT_Box.Text))
            End If

        Else
            PCBM0 = PLCBOTTOM
            CpB_Ch = True
        End If

        ' The ex/ey boxes are used as typed only when both spacings were typed. Otherwise only
        ' their sign matters, and the offset becomes a quarter of the default spacing: with SCOL1
        ' = 2, a positive ex gives 0.5 and a negative one gives -0.5.
        If Sx_Ch = True And Sy_Ch = True Then
            PR_EX0 = Val(ex_Box.Text)
            PR_EY0 = Val(ey_Box.Text)
        Else
            If Val(ex_Box.Text) = 0 Then

                PR_EX0 = Val(ex_Box.Text)

            ElseIf Val(ex_Box.Text) > 0 Then

                PR_EX0 = SCOL1 / 4

            ElseIf Val(ex_Box.Text) < 0 Then
                PR_EX0 = -SCOL1 / 4
            End If

            If Val(ey_Box.Text) = 0 Then

                PR_EY0 = Val(ey_Box.Text)

            ElseIf Val(ey_Box.Text) > 0 Then

                PR_EY0 = SROW1 / 4

            ElseIf Val(ey_Box.Text) < 0 Then
                PR_EY0 = -SROW1 / 4
            End If

        End If

        ' Total footprint in model units. With the defaults, LX = 2.5+6+2.5 = 11 and LY =
        ' 1.5+4+1.5 = 7.
        LX = LTCA1 + (NCOL1 - 1) * SCOL1 + RTCA1
        LY = TPCA1 + (NROW1 - 1) * SROW1 + BMCA1

        LXR = XL0 / LX
        LYR = YL0 / LY

        ' The smaller of the two fit ratios is used so that both directions fit, reduced by 10%
        ' for breathing room. The other axis is centred in the leftover space. When the ratios are
        ' equal, neither axis is offset.
        If LXR < LYR Then
            SCALER = LXR * 0.9

            XLOC = XLOC0
            YLOC = YLOC0 + (YL0 - SCALER * LY) / 2

        ElseIf LXR > LYR Then
            SCALER = LYR * 0.9

            XLOC = XLOC0 + (XL0 - SCALER * LX) / 2
            YLOC = YLOC0

        Else
            SCALER = LXR * 0.9

            XLOC = XLOC0
            YLOC = YLOC0

        End If

        NLX = LX * SCALER
        NSCOL = SCOL1 * SCALER
        NRTCA = RTCA1 * SCALER
        NLTCA = LTCA1 * SCALER

        NLY = LY * SCALER
        NSROW = SROW1 * SCALER
        NTPCA = TPCA1 * SCALER
        NBMCA = BMCA1 * SCALER
        ' Pixel position of the top-left grid intersection. It is used for the centre mark and the
        ' axis arrows, and is reassigned further down before the dots are drawn.
        A1XLOC = XLOC + NLTCA
        A1YLOC = YLOC + NTPCA

        PR_EX = PR_EX0 * SCALER
        PR_EY = PR_EY0 * SCALER


        P_LX = P_LX0 * SCALER
        P_LY = P_LY0 * SCALER

        PCLT = PCLT0 * SCALER
        PCRT = PCRT0 * SCALER
        PCTP = PCTP0 * SCALER
        PCBM = PCBM0 * SCALER


        P_XLOC = XLOC + PCLT
        P_YLOC = YLOC + PCTP

        ' The centre of the grid is moved by the eccentricity. y is subtracted because screen y
        ' grows downward, so a positive ey moves the mark up.
        PR_XC = A1XLOC + (NCOL1 - 1) * NSCOL / 2 + PR_EX
        PR_YC = A1YLOC + (NROW1 - 1) * NSROW / 2 - PR_EY

        Me.Refresh()

        ' All drawing is skipped while the form is minimized. The scaled geometry fields above are
        ' still updated.
        If Me.WindowState = FormWindowState.Minimized Then

        Else

            pic = New Bitmap(Arrange_Picture.Width, Arrange_Picture.Height)
            ' The previous Graphics is disposed before a new one is bound to the fresh bitmap. g
            ' stays in the field after this method returns.
            If g IsNot Nothing Then g.Dispose()
            g = Graphics.FromImage(pic)

            g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' Pen styling is reapplied on every redraw: dashed grid lines, arrowPen with heads at
            ' both ends for dimensions, and arrowPen2 with a head at the end only for the axis
            ' arrows.
            gridPen.DashPattern = dashs1

            arrowPen.EndCap = LineCap.ArrowAnchor
            arrowPen.StartCap = LineCap.ArrowAnchor

            arrowPen.CustomEndCap = arrowcap
            arrowPen.CustomStartCap = arrowcap


            arrowPen2.EndCap = LineCap.ArrowAnchor
            arrowPen2.CustomEndCap = arrowcap

            Dim transmatrix As New Matrix

            ' angle is in radians and RotateAt needs degrees. The rotation is about the picture
            ' centre and applies to everything drawn afterwards.
            transmatrix.RotateAt(angle * 180 / Math.PI, New Point(Arrange_Picture.Width / 2, Arrange_Picture.Height / 2))

            g.Transform = transmatrix
            transmatrix.Dispose()

            ' Later fills paint over earlier ones, so the outline goes first and the plate and
            ' centre mark are drawn on top of it.
            g.FillRectangle(Brushes.DarkGray, XLOC, YLOC, NLX, NLY)

            If BasePlate_CheckBox.Checked = True Then

                g.FillRectangle(Brushes.IndianRed, P_XLOC, P_YLOC, P_LX, P_LY)
            End If

            ' Three rectangles form a 30-by-30-pixel I-shaped mark centred on PR_XC, PR_YC. The
            ' flanges are 30 by 6 and the web is 6 by 18, filling the gap between them.
            g.FillRectangle(Brushes.DimGray, PR_XC - 15, PR_YC - 15, 30, 6)
            g.FillRectangle(Brushes.DimGray, PR_XC - 15, PR_YC + 15 - 6, 30, 6)
            g.FillRectangle(Brushes.DimGray, PR_XC - 3, PR_YC - 9, 6, 18)



            ' Vertical grid lines go through each column position and run 10 pixels past the
            ' outline at the top and bottom.
            For I = 1 To NCOL1
                GXLOC1 = XLOC + NLTCA + (I - 1) * NSCOL
                GYLOC1 = YLOC - 10
                GXLOC2 = GXLOC1
                GYLOC2 = YLOC + NLY + 10


                g.DrawLine(gridPen, GXLOC1, GYLOC1, GXLOC2, GYLOC2)

            Next I


            ' Horizontal grid lines go through each row position and run 10 pixels past the
            ' outline on the left and right.
            For J = 1 To NROW1
                GXLOC1 = XLOC - 10
                GYLOC1 = YLOC + NTPCA + (J - 1) * NSROW
                GXLOC2 = XLOC + NLX + 10
                GYLOC2 = GYLOC1

                g.DrawLine(gridPen, GXLOC1, GYLOC1, GXLOC2, GYLOC2)

            Next J


            ' Left edge-distance arrow, placed halfway down the top margin. A defaulted value
            ' shows only "c" with a subscript "L". A typed value is shifted left so that "= value"
            ' fits, formatted to two decimals.
            ARXLOC1 = XLOC
            ARYLOC1 = YLOC + NTPCA / 2
            ARXLOC2 = XLOC + NLTCA
            ARYLOC2 = ARYLOC1
            TXTXLOC = (ARXLOC1 + ARXLOC2 - 20) / 2
            TXTYLOC = ARYLOC1 - 15

            g.DrawLine(arrowPen, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)

            If CL_Ch = False Then

                g.DrawString("c", textfont, Brushes.Blue, TXTXLOC, TXTYLOC - 5)
                g.DrawString("L", textfont2a, Brushes.Blue, TXTXLOC + 8, TXTYLOC + 2)

            Else

                g.DrawString("c", textfont, Brushes.Blue, TXTXLOC - 18, TXTYLOC - 10)
                g.DrawString("L", textfont2a, Brushes.Blue, TXTXLOC - 10, TXTYLOC)
                g.DrawString("=", textfont, Brushes.Blue, TXTXLOC - 7, TXTYLOC - 10)
                g.DrawString(Str(Format(LTCA1, "############0.00")), textfont, Brushes.Blue, TXTXLOC, TXTYLOC - 10)
            End If


            ' Right edge-distance arrow, from the last column line to the right edge, a quarter of
            ' the bottom margin above the bottom. A typed label is dropped below the arrow.
            ARXLOC1 = XLOC + NLTCA + (NCOL1 - 1) * NSCOL
            ARYLOC1 = YLOC + NLY - NBMCA / 4
            ARXLOC2 = XLOC + NLX
            ARYLOC2 = ARYLOC1
            TXTXLOC = (ARXLOC1 + ARXLOC2 - 20) / 2
            TXTYLOC = ARYLOC1 - 15


            g.DrawLine(arrowPen, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)

            If CR_Ch = False Then

                g.DrawString("c", textfont, Brushes.Blue, TXTXLOC, TXTYLOC - 5)
                g.DrawString("R", textfont2a, Brushes.Blue, TXTXLOC + 8, TXTYLOC + 2)

            Else

                g.DrawString("c", textfont, Brushes.Blue, TXTXLOC - 18, TXTYLOC + 15)
                g.DrawString("R", textfont2a, Brushes.Blue, TXTXLOC - 10, TXTYLOC + 25)
                g.DrawString("=", textfont, Brushes.Blue, TXTXLOC - 7, TXTYLOC + 15)
                g.DrawString(Str(Format(RTCA1, "############0.00")), textfont, Brushes.Blue, TXTXLOC, TXTYLOC + 15)
            End If


            ' Top edge-distance arrow, a quarter of the right margin in from the right edge.
            ARXLOC1 = XLOC + NLX - NRTCA / 4
            ARYLOC1 = YLOC
            ARXLOC2 = ARXLOC1
            ARYLOC2 = YLOC + NTPCA
            TXTXLOC = ARXLOC1
            TXTYLOC = (ARYLOC1 + ARYLOC2 - 20) / 2


            g.DrawLine(arrowPen, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)

            If CT_Ch = False Then

                g.DrawString("c", textfont, Brushes.Blue, TXTXLOC, TXTYLOC)
                g.DrawString("T", textfont2a, Brushes.Blue, TXTXLOC + 8, TXTYLOC + 7)


            Else
                g.DrawString("c", textfont, Brushes.Blue, TXTXLOC + 2, TXTYLOC)
                g.DrawString("T", textfont2a, Brushes.Blue, TXTXLOC + 10, TXTYLOC + 10)
                g.DrawString("=", textfont, Brushes.Blue, TXTXLOC + 13, TXTYLOC)
                g.DrawString(Str(Format(TPCA1, "############0.00")), textfont, Brushes.Blue, TXTXLOC + 20, TXTYLOC)

            End If

            ' Bottom edge-distance arrow, from the last row line to the bottom edge at half the
            ' left margin. A typed label is pushed left to clear the arrow.
            ARXLOC1 = XLOC + NLTCA / 2
            ARYLOC1 = YLOC + NTPCA + (NROW1 - 1) * NSROW
            ARXLOC2 = ARXLOC1
            ARYLOC2 = YLOC + NLY
            TXTXLOC = ARXLOC1
            TXTYLOC = (ARYLOC1 + ARYLOC2 - 20) / 2

            g.DrawLine(arrowPen, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)

            If CB_Ch = False Then

                g.DrawString("c", textfont, Brushes.Blue, TXTXLOC, TXTYLOC)
                g.DrawString("B", textfont2a, Brushes.Blue, TXTXLOC + 8, TXTYLOC + 7)

            Else
                g.DrawString("c", textfont, Brushes.Blue, TXTXLOC - 48, TXTYLOC)
                g.DrawString("B", textfont2a, Brushes.Blue, TXTXLOC - 40, TXTYLOC + 10)
                g.DrawString("=", textfont, Brushes.Blue, TXTXLOC - 37, TXTYLOC)
                g.DrawString(Str(Format(BMCA1, "############0.00")), textfont, Brushes.Blue, TXTXLOC - 30, TXTYLOC)

            End If


            ' The plate length arrows sit 10 pixels below and 10 pixels to the right of the plate,
            ' and are drawn only when the plate itself is shown.
            If BasePlate_CheckBox.Checked = True Then

                ARXLOC1 = P_XLOC
                ARYLOC1 = P_YLOC + P_LY + 10
                ARXLOC2 = P_XLOC + P_LX
                ARYLOC2 = ARYLOC1
                TXTXLOC = 0.5 * (ARXLOC1 + ARXLOC2 - 20)
                TXTYLOC = ARYLOC1

                g.DrawLine(arrowPen, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)

                If Lpx_Ch = False Then

                    g.DrawString("L", textfont, Brushes.Blue, TXTXLOC, TXTYLOC)
                    g.DrawString("p  x", textfont2, Brushes.Blue, TXTXLOC + 8, TXTYLOC + 5)
                    g.DrawString(",", textfont3, Brushes.Blue, TXTXLOC + 14, TXTYLOC + 2)
                Else

                    g.DrawString("L", textfont, Brushes.Blue, TXTXLOC - 18, TXTYLOC)
                    g.DrawString("p x", textfont2, Brushes.Blue, TXTXLOC - 10, TXTYLOC + 7)
                    g.DrawString(",", textfont3, Brushes.Blue, TXTXLOC - 5, TXTYLOC + 3)
                    g.DrawString("=", textfont, Brushes.Blue, TXTXLOC + 3, TXTYLOC)
                    g.DrawString(Str(Format(P_LX0, "############0.00")), textfont, Brushes.Blue, TXTXLOC + 8, TXTYLOC)

                End If


                ARXLOC1 = P_XLOC + P_LX + 10
                ARYLOC1 = P_YLOC
                ARXLOC2 = ARXLOC1
                ARYLOC2 = P_YLOC + P_LY
                TXTXLOC = ARXLOC1
                TXTYLOC = 0.5 * (ARYLOC1 + ARYLOC2 - 20)

                g.DrawLine(arrowPen, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)

                If Lpy_Ch = False Then

                    g.DrawString("L", textfont, Brushes.Blue, TXTXLOC, TXTYLOC)
                    g.DrawString("p  y", textfont2, Brushes.Blue, TXTXLOC + 8, TXTYLOC + 5)
                    g.DrawString(",", textfont3, Brushes.Blue, TXTXLOC + 14, TXTYLOC + 2)

                Else

                    g.DrawString("L", textfont, Brushes.Blue, TXTXLOC + 2, TXTYLOC)
                    g.DrawString("p y", textfont2, Brushes.Blue, TXTXLOC + 10, TXTYLOC + 7)
                    g.DrawString(",", textfont3, Brushes.Blue, TXTXLOC + 14, TXTYLOC + 3)
                    g.DrawString("=", textfont, Brushes.Blue, TXTXLOC + 23, TXTYLOC)
                    g.DrawString(Str(Format(P_LY0, "############0.00")), textfont, Brushes.Blue, TXTXLOC + 28, TXTYLOC)

                End If

            End If

            ' Unscaled 30-pixel x and y axis arrows are drawn at the uneccentric grid centre. The
            ' y arrow points upward, matching the sign flip used for PR_YC.
            ARXLOC1 = A1XLOC + (NCOL1 - 1) * NSCOL / 2 - 15
            ARYLOC1 = A1YLOC + (NROW1 - 1) * NSROW / 2
            ARXLOC2 = A1XLOC + (NCOL1 - 1) * NSCOL / 2 + 15
            ARYLOC2 = A1YLOC + (NROW1 - 1) * NSROW / 2
            TXTXLOC = ARXLOC2
            TXTYLOC = ARYLOC2

            g.DrawLine(arrowPen2, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)
            g.DrawString("x", textfont, Brushes.Navy, TXTXLOC, TXTYLOC)

            ARXLOC1 = A1XLOC + (NCOL1 - 1) * NSCOL / 2
            ARYLOC1 = A1YLOC + (NROW1 - 1) * NSROW / 2 + 30
            ARXLOC2 = A1XLOC + (NCOL1 - 1) * NSCOL / 2
            ARYLOC2 = A1YLOC + (NROW1 - 1) * NSROW / 2 - 30
            TXTXLOC = ARXLOC2 + 5
            TXTYLOC = ARYLOC2 - 10

            g.DrawLine(arrowPen2, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)
            g.DrawString("y", textfont, Brushes.Navy, TXTXLOC, TXTYLOC)

            ' The spacing arrows span the first gap between columns (or rows), so they are skipped
            ' when there is only one column (or row) and no gap exists.
            If NCOL1 <> 1 Then

                ARXLOC1 = XLOC + NLTCA
                ARYLOC1 = YLOC + NTPCA / 2
                ARXLOC2 = ARXLOC1 + NSCOL
                ARYLOC2 = ARYLOC1
                TXTXLOC = ARXLOC1 + 0.4 * NSCOL
                TXTYLOC = ARYLOC1 - 15

                g.DrawLine(arrowPen, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)

                If Sx_Ch = False Then

                    g.DrawString("s", textfont, Brushes.Blue, TXTXLOC, TXTYLOC - 5)
                    g.DrawString("x", textfont2, Brushes.Blue, TXTXLOC + 8, TXTYLOC)

                Else
                    g.DrawString("s", textfont, Brushes.Blue, TXTXLOC - 18, TXTYLOC - 10)
                    g.DrawString("x", textfont2, Brushes.Blue, TXTXLOC - 10, TXTYLOC - 3)
                    g.DrawString("=", textfont, Brushes.Blue, TXTXLOC - 5, TXTYLOC - 10)
                    g.DrawString(Str(Format(SCOL1, "############0.00")), textfont, Brushes.Blue, TXTXLOC, TXTYLOC - 10)

                End If
            End If


            If NROW1 <> 1 Then

                ARXLOC1 = XLOC + NLTCA / 2
                ARYLOC1 = YLOC + NTPCA
                ARXLOC2 = ARXLOC1
                ARYLOC2 = ARYLOC1 + NSROW
                TXTXLOC = ARXLOC1
                TXTYLOC = ARYLOC1 + 0.4 * NSROW

                g.DrawLine(arrowPen, ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2)

                If Sy_Ch = False Then

                    g.DrawString("s", textfont, Brushes.Blue, TXTXLOC, TXTYLOC)
                    g.DrawString("y", textfont2, Brushes.Blue, TXTXLOC + 8, TXTYLOC + 5)

                Else

                    g.DrawString("s", textfont, Brushes.Blue, TXTXLOC - 48, TXTYLOC)
                    g.DrawString("y", textfont2, Brushes.Blue, TXTXLOC - 40, TXTYLOC + 7)
                    g.DrawString("=", textfont, Brushes.Blue, TXTXLOC - 37, TXTYLOC)
                    g.DrawString(Str(Format(SROW1, "############0.00")), textfont, Brushes.Blue, TXTXLOC - 30, TXTYLOC)

                End If
            End If

            ' The origin moves to the bottom-left intersection. Dots are numbered from 1 along
            ' each row left to right, and rows go from the bottom upward.
            K = 1
            A1XLOC = XLOC + NLTCA
            A1YLOC = YLOC + NLY - NBMCA

            ' Only the exact texts "Grid" and "Perimeter" draw dots. Any other combo text leaves
            ' the grid without dots.
            If Grid_Combo.Text = "Grid" Then

                For I = 1 To NROW1

                    For J = 1 To NCOL1


                        AXLOC = A1XLOC + (J - 1) * NSCOL - ADIAM / 2
                        AYLOC = A1YLOC - (I - 1) * NSROW - ADIAM / 2

                        g.FillEllipse(Brushes.Black, AXLOC, AYLOC, ADIAM, ADIAM)

                        g.DrawString(K, textfont2, Brushes.Black, AXLOC + 7, AYLOC + 7)
                        K = K + 1

                    Next J


                Next I

            ElseIf Grid_Combo.Text = "Perimeter" Then

                ' Every dot in the first and last rows is drawn, but middle rows get dots only in
                ' the first and last columns. K counts only the dots drawn: a 3x4 grid gives 4+2+4
                ' = 10.
                For I = 1 To NROW1

                    For J = 1 To NCOL1


                        If I = 1 Or I = NROW1 Then


                            AXLOC = A1XLOC + (J - 1) * NSCOL - ADIAM / 2
                            AYLOC = A1YLOC - (I - 1) * NSROW - ADIAM / 2

                            g.FillEllipse(Brushes.Black, AXLOC, AYLOC, ADIAM, ADIAM)

                            g.DrawString(K, textfont2, Brushes.Black, AXLOC + 7, AYLOC + 7)
                            K = K + 1


                        Else
                            If J = 1 Or J = NCOL1 Then

                                AXLOC = A1XLOC + (J - 1) * NSCOL - ADIAM / 2
                                AYLOC = A1YLOC - (I - 1) * NSROW - ADIAM / 2

                                g.FillEllipse(Brushes.Black, AXLOC, AYLOC, ADIAM, ADIAM)

                                g.DrawString(K, textfont2, Brushes.Black, AXLOC + 7, AYLOC + 7)
                                K = K + 1

                            End If

                        End If


                    Next J


                Next I

            End If


            ' The new bitmap is shown first, and only then is the one it replaced disposed, so the
            ' picture box never holds a disposed image.
            Dim oldpic As Image = Arrange_Picture.Image
            Arrange_Picture.Image = pic
            If oldpic IsNot Nothing Then oldpic.Dispose()

        End If

    End Sub

    Private Sub Help_Button_Click(sender As Object, e As EventArgs) Handles Help_Button.Click
        Form6.Show()

    End Sub
    ''' <summary>
    ''' Marking every key as handled keeps typed characters out of the box, so the box can't be
    ''' edited from the keyboard. The same holds for the other KeyPress handlers below.
    ''' </summary>
    Private Sub CondBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        e.Handled = True
    End Sub
    Private Sub SpInBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' One handler serves four text boxes. It only raises the shared indexchange flag and does not
    ''' redraw anything itself.
    ''' </summary>
    Private Sub Hc_Box_TextChanged(sender As Object, e As EventArgs) Handles Hc_Box.TextChanged, AnchorNo_Box.TextChanged, Row_Box.TextChanged, Column_Box.TextChanged

        indexchange = 1

    End Sub

    Private Sub Drillbox_KeyPress(sender As Object, e As KeyPressEventArgs)

        e.Handled = True

    End Sub

    Private Sub TempBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        e.Handled = True
    End Sub
    ''' <summary>
    ''' The selected tab page turns white on dim gray. On deselection only the foreground colour
    ''' goes back to black, and the back colour keeps whatever value was last set.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs)

        e.TabPage.ForeColor = Color.White
        e.TabPage.BackColor = Color.DimGray


    End Sub

    Private Sub TabControl1_Deselected(sender As Object, e As TabControlEventArgs)

        e.TabPage.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' A resize starts a regeneration by clicking Button1 in code, except while the form is
    ''' minimized.
    ''' </summary>
    Private Sub Arrange_Picture_SizeChanged(sender As Object, e As EventArgs) Handles Arrange_Picture.SizeChanged

        If Me.WindowState = FormWindowState.Minimized Then

        Else

            Button1.PerformClick()

        End If

    End Sub

    Private Sub Arrange_Picture_MouseLeave(sender As Object, e As EventArgs) Handles Arrange_Picture.MouseLeave
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' The magnifier cursor appears over the picture only when CheckBox1 is checked. MouseLeave
    ''' always restores the default cursor.
    ''' </summary>
    Private Sub Arrange_Picture_MouseEnter(sender As Object, e As EventArgs) Handles Arrange_Picture.MouseEnter

        If CheckBox1.Checked = True Then

            Me.Cursor = magcur

        Else

        End If


    End Sub

    ''' <summary>
    ''' SummaryResults is enabled before it is shown, so the form can be used even if it was
    ''' disabled elsewhere.
    ''' </summary>
    Private Sub checkqr_Click(sender As Object, e As EventArgs)

        SummaryResults.Enabled = True
        SummaryResults.Show()


    End Sub

End Class
