' Draws the results-summary sections of a PDF report about anchors in concrete, using PdfSharp.
' The sections are a horizontal bar chart of utilization ratios per failure mode, pass/fail lines
' for the brittle-failure and concrete-splitting checks, and the tension–shear interaction
' formula. Each routine receives the report's doc, page and XGraphics plus a type string: "simple"
' sends output through the simp_ helpers and the simp_dispYLOC position, and any other value uses
' the regular helpers and dispYLOC. All results come from shared class state filled in before
' these calls: the iftension/ifshearx/ifsheary flags, the
' util_strength/util_xstrength/util_ystrength arrays (read from index 1), the ductility flags,
' Splitting_Safe and interaction.
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp.Diagnostics
Partial Public Class Output
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one row per failure mode. Each row has a label right-aligned against a vertical axis
    ''' at x = 350, a bar proportional to the ratio, the ratio to two decimals and, on the governing
    ''' row, an OK/NOT OK verdict. Rows are placed with a local YLOC that starts 10 points below the
    ''' active position and grows by dY per row. The final YLOC is written back at the end, so the
    ''' next section starts below the chart.
    ''' </summary>
    Public Sub barchart(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal type As String)

        ' TablePen2 is shared class state, so its width is set again on every call; each axis
        ' segment and bar outline drawn here then uses 0.2 whatever value it was left at.
        TablePen2.Width = 0.2
        Dim A05 As Single = 150
        Dim A06 As Single = 150
        Dim axisx As Single = 350 'start of bar (X-location)
        Dim YLOC As Single = 0
        Dim xwidth As Single = 0
        Dim curx As Double = 0
        ' Points of bar length per unit of ratio, so a ratio equal to utilmax gives a bar of about
        ' 125 points. The quotient is stored as Integer and so is rounded. With utilmax = 1.5, 125
        ' / 1.5 = 83.33 becomes 83, and a ratio of 0.90 then draws a 74.7-point bar. With utilmax
        ' at 250 or more the factor rounds to 0 and every bar has zero length.
        Dim unitcurx As Integer = 125 / utilmax

        ' Both layouts print the heading and then set YLOC 10 points below the position the
        ' helpers have just advanced; the simple layout leaves two new lines under the heading,
        ' the detailed one a single line.
        If type = "simple" Then
            simp_NewLine(doc, page, gfx, 1)
            simp_bold(doc, page, gfx, "SUMMARY OF UTILIZATION RATIOS")
            simp_NewLine(doc, page, gfx, 2)
            YLOC = simp_dispYLOC + 10
        Else
            NewLine(doc, page, gfx, 1)
            bold(doc, page, gfx, "SUMMARY OF UTILIZATION RATIOS")
            NewLine(doc, page, gfx, 1)
            YLOC = dispYLOC + 10
        End If
        ' Only the two shear label arrays are cleared before being refilled under their flags;
        ' failuremodes keeps whatever it held. Slot 0 of each label array is never used, because
        ' every loop starts at 1.
        Array.Clear(failuremodex, 0, failuremodex.Length)
        Array.Clear(failuremodey, 0, failuremodey.Length)
        If iftension = True Then
            failuremodes(1) = "Steel strength of anchors in tension"
            failuremodes(2) = "Concrete breakout strength of anchors in tension"
            failuremodes(3) = "Concrete sideface blowout strength for headed anchors"
            ' The fourth tension label depends on the anchor type picked in AnchorProperties: bond
            ' strength when the combo text is exactly "Adhesive", pullout strength for any other
            ' text.
            If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
                failuremodes(4) = "Concrete bond strength for adhesive anchors in tension"
            Else
                failuremodes(4) = "Concrete pullout strength for anchors in tension"
            End If

        End If
        If ifshearx = True Then
            failuremodex(1) = "Concrete breakout strength of anchors in shear (X dir)"
            failuremodex(2) = "Steel strength of anchors in shear (X dir)"
            failuremodex(3) = "Concrete pryout strength of anchors in shear (X dir)"
        End If
        If ifsheary = True Then
            failuremodey(1) = "Concrete breakout strength of anchors in shear (Y dir)"
            failuremodey(2) = "Steel strength of anchors in shear (Y dir)"
            failuremodey(3) = "Concrete pryout strength of anchors in shear (Y dir)"
        End If

        'Tension
        If iftension = True Then
            ' A tension mode whose ratio is zero is skipped entirely: no label, axis segment or
            ' bar is drawn and YLOC does not advance, so the remaining rows close up.
            For i = 1 To 4
                If util_strength(i) = 0 Then
                    Continue For
                End If
                ' Each axis segment runs from dY/2 + 5 above the row's baseline to dY/2 below it.
                ' Rows are dY apart, so consecutive segments overlap by 5 points and read as one
                ' continuous axis.
                gfx.DrawLine(TablePen2, axisx, YLOC - dY / 2 - 5, axisx, YLOC + dY / 2)
                xwidth = gfx.MeasureString(failuremodes(i), regFont).Width
                curx = util_strength(i) * unitcurx
                ' The label is right-aligned to end 5 points left of the axis at axisx.
                gfx.DrawString(failuremodes(i), regFont, XBrushes.Black, axisx - xwidth - 5, YLOC)
                ' Max is taken over the whole array, index 0 included. Every row equal to that
                ' maximum gets the dark fill and a verdict, so ties highlight several rows: ratios
                ' 0.40, 0.90, 0.90 mark both 0.90 rows. A ratio of exactly 1 counts as OK.
                If util_strength(i) = util_strength.Max Then
                    ' The bar starts 5 points right of the axis and is 5 points tall. Its bottom
                    ' edge sits on the text baseline and its width is curx.
                    gfx.DrawRectangle(TablePen2, XBrushes.DarkRed, axisx + 5, YLOC - 5, curx, 5)
                    If util_strength(i) <= 1 Then
                        gfx.DrawString("OK", regSPFont, XBrushes.Green, axisx + curx + 35, YLOC)
                    Else
                        gfx.DrawString("NOT OK", regSPFont, XBrushes.Red, axisx + curx + 35, YLOC)
                    End If
                Else
                    gfx.DrawRectangle(TablePen2, XBrushes.MistyRose, axisx + 5, YLOC - 5, curx, 5)
                End If

                ' The ratio is written 10 points past the bar's end; the verdict drawn at +35
                ' leaves 25 points for this formatted number.
                gfx.DrawString(Format(util_strength(i), "0.00"), regSPFont, XBrushes.Black, axisx + curx + 10, YLOC)
                YLOC += dY
            Next
        End If

        'Shearx
        If ifshearx = True Then
            ' Unlike the tension loop, all three X-shear rows are drawn even when a ratio is zero,
            ' giving a zero-length bar. If the whole array is zero, every row equals Max and each
            ' is marked OK.
            For i = 1 To 3
                gfx.DrawLine(TablePen2, axisx, YLOC - dY / 2 - 5, axisx, YLOC + dY / 2)
                xwidth = gfx.MeasureString(failuremodex(i), regFont).Width
                curx = util_xstrength(i) * unitcurx
                gfx.DrawString(failuremodex(i), regFont, XBrushes.Black, axisx - xwidth - 5, YLOC)
                ' The X-shear rows keep the same governing-row and OK rules as tension, with
                ' DarkCyan for the governing bar and LightCyan for the others.
                If util_xstrength(i) = util_xstrength.Max Then
                    gfx.DrawRectangle(TablePen2, XBrushes.DarkCyan, axisx + 5, YLOC - 5, curx, 5)
                    If util_xstrength(i) <= 1 Then
                        gfx.DrawString("OK", regSPFont, XBrushes.Green, axisx + curx + 35, YLOC)
                    Else
                        gfx.DrawString("NOT OK", regSPFont, XBrushes.Red, axisx + curx + 35, YLOC)
                    End If
                Else
                    gfx.DrawRectangle(TablePen2, XBrushes.LightCyan, axisx + 5, YLOC - 5, curx, 5)
                End If

                gfx.DrawString(Format(util_xstrength(i), "0.00"), regSPFont, XBrushes.Black, axisx + curx + 10, YLOC)
                YLOC += dY
            Next
        End If

        'sheary
        If ifsheary = True Then
            ' The Y-shear rows mirror the X-shear loop with green fills, and they also keep rows
            ' whose ratio is zero.
            For i = 1 To 3
                gfx.DrawLine(TablePen2, axisx, YLOC - dY / 2 - 5, axisx, YLOC + dY / 2)
                xwidth = gfx.MeasureString(failuremodey(i), regFont).Width
                curx = util_ystrength(i) * unitcurx
                gfx.DrawString(failuremodey(i), regFont, XBrushes.Black, axisx - xwidth - 5, YLOC)
                If util_ystrength(i) = util_ystrength.Max Then
                    gfx.DrawRectangle(TablePen2, XBrushes.DarkGreen, axisx + 5, YLOC - 5, curx, 5)
                    If util_ystrength(i) <= 1 Then
                        gfx.DrawString("OK", regSPFont, XBrushes.Green, axisx + curx + 35, YLOC)
                    Else
                        gfx.DrawString("NOT OK", regSPFont, XBrushes.Red, axisx + curx + 35, YLOC)
                    End If
                Else
                    gfx.DrawRectangle(TablePen2, XBrushes.LightGreen, axisx + 5, YLOC - 5, curx, 5)
                End If

                gfx.DrawString(Format(util_ystrength(i), "0.00"), regSPFont, XBrushes.Black, axisx + curx + 10, YLOC)
                YLOC += dY
            Next
        End If

        ' The last row's YLOC is stored back into the position of the layout in use; the following
        ' section continues below the chart.
        If type = "simple" Then
            simp_dispYLOC = YLOC
        Else
            dispYLOC = YLOC
        End If

    End Sub
    ''' <summary>
    ''' Prints one line per active load direction under the brittle-failure heading. A nonzero
    ''' ductility value prints SATISFIED and zero prints NOT SATISFIED. The simple layout leaves one
    ''' new line under the heading, the detailed layout two.
    ''' </summary>
    Public Sub ductilitychart(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal type As String)
        TablePen2.Width = 0.2

        If type = "simple" Then
            simp_NewLine(doc, page, gfx, 1)
            simp_bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS")
            simp_NewLine(doc, page, gfx, 1)
            If iftension = True Then
                If ductcheckten <> 0 Then
                    simp_reg(doc, page, gfx, "Tension : SATISFIED")
                Else
                    simp_reg(doc, page, gfx, "Tension : NOT SATISFIED")
                End If
                simp_NewLine(doc, page, gfx, 1)
            End If
            If ifshearx = True Then
                If ductcheckshearx <> 0 Then
                    simp_reg(doc, page, gfx, "Shear in X-dir : SATISFIED")
                Else
                    simp_reg(doc, page, gfx, "Shear in X-dir : NOT SATISFIED")
                End If
                simp_NewLine(doc, page, gfx, 1)
            End If
            If ifsheary = True Then
                If ductchecksheary <> 0 Then
                    simp_reg(doc, page, gfx, "Shear in Y-dir : SATISFIED")
                Else
                    simp_reg(doc, page, gfx, "Shear in Y-dir : NOT SATISFIED")
                End If
                simp_NewLine(doc, page, gfx, 1)
            End If
        Else
            NewLine(doc, page, gfx, 1)
            bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS")
            NewLine(doc, page, gfx, 2)
            If iftension = True Then
                If ductcheckten <> 0 Then
                    reg(doc, page, gfx, "Tension : SATISFIED")
                Else
                    reg(doc, page, gfx, "Tension : NOT SATISFIED")
                End If
                NewLine(doc, page, gfx, 1)
            End If
            If ifshearx = True Then
                If ductcheckshearx <> 0 Then
                    reg(doc, page, gfx, "Shear in X-Dir : SATISFIED")
                Else
                    reg(doc, page, gfx, "Shear in X-Dir : NOT SATISFIED")
                End If
                NewLine(doc, page, gfx, 1)
            End If
            If ifsheary = True Then
                If ductchecksheary <> 0 Then
                    reg(doc, page, gfx, "Shear in Y-Dir : SATISFIED")
                Else
                    reg(doc, page, gfx, "Shear in Y-Dir : NOT SATISFIED")
                End If
                NewLine(doc, page, gfx, 1)
            End If
        End If
        If type = "simple" Then
            simp_dispYLOC = YLOC0
        Else
            dispYLOC = YLOC0
        End If
    End Sub
    ''' <summary>
    ''' Prints one concrete-splitting verdict. Only a Splitting_Safe value exactly equal to "OK"
    ''' prints OK; any other value prints "Not OK". Apart from the spacing after the heading, the
    ''' simple and detailed branches print the same text.
    ''' </summary>
    Public Sub SplittingSummary(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal type As String)
        TablePen2.Width = 0.2
        If type = "simple" Then
            simp_NewLine(doc, page, gfx, 1)
            simp_bold(doc, page, gfx, "CHECK CONCRETE SPLITTING")
            simp_NewLine(doc, page, gfx, 1)
            If Splitting_Safe = "OK" Then
                simp_reg(doc, page, gfx, "Concrete Splitting : OK")
            Else
                simp_reg(doc, page, gfx, "Concrete Splitting : Not OK")
            End If
            simp_NewLine(doc, page, gfx, 1)
        Else
            NewLine(doc, page, gfx, 1)
            bold(doc, page, gfx, "CHECK CONCRETE SPLITTING")
            NewLine(doc, page, gfx, 2)
            If Splitting_Safe = "OK" Then
                reg(doc, page, gfx, "Concrete Splitting : OK")
            Else
                reg(doc, page, gfx, "Concrete Splitting : Not OK")
            End If
            NewLine(doc, page, gfx, 1)
        End If
    End Sub
    ''' <summary>
    ''' Prints the governing ratio of each active direction with a verdict. When any direction is
    ''' active it then prints the interaction in up to three lines: the symbolic sum of bracketed
    ''' ratios raised to 5/3, the same sum with numbers, and the total from the shared interaction
    ''' field, which is read here rather than computed.
    ''' </summary>
    Public Sub interactionchart(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal type As String)
        Dim BlackPen1 As New XPen(XColors.Black)
        BlackPen1.Width = 0.2
        TablePen2.Width = 0.2
        Dim YLOC As Double = 0
        Dim curx As Single = 0
        Dim curcombo As Double = 0

        Dim showtext As String = ""

        If type = "simple" Then
            simp_NewLine(doc, page, gfx, 1)
            simp_bold(doc, page, gfx, "INTERACTION OF TENSILE AND SHEAR FORCES")
            simp_NewLine(doc, page, gfx, 2)
            If iftension = True Then
                ' Verdicts use "greater than 1", so a ratio of exactly 1 is OK. A ratio such as
                ' 1.004 prints "1.00 ..NOT OK" because the two-decimal format hides the excess.
                If util_strength.Max > 1 Then
                    showtext = " ..NOT OK"
                Else
                    showtext = " ..OK"
                End If
                simp_reg(doc, page, gfx, "Strength utilization ratio of governing strength in tension = ")
                simp_reg(doc, page, gfx, Format(util_strength.Max, "0.00") & showtext)
                simp_NewLine(doc, page, gfx, 1)
            End If
            If ifshearx = True Then
                If util_xstrength.Max > 1 Then
                    showtext = " ..NOT OK"
                Else
                    showtext = " ..OK"
                End If
                simp_reg(doc, page, gfx, "Strength utilization ratio of governing strength in shear in X-dir = ")
                simp_reg(doc, page, gfx, Format(util_xstrength.Max, "0.00") & showtext)
                simp_NewLine(doc, page, gfx, 1)
            End If
            If ifsheary = True Then
                If util_ystrength.Max > 1 Then
                    showtext = " ..NOT OK"
                Else
                    showtext = " ..OK"
                End If
                simp_reg(doc, page, gfx, "Strength utilization ratio of governing strength in shear in Y-dir = ")
                simp_reg(doc, page, gfx, Format(util_ystrength.Max, "0.00") & showtext)
                simp_NewLine(doc, page, gfx, 1)
            End If

            simp_NewLine(doc, page, gfx, 1)
            ' The interaction block appears only when at least one load direction is active;
            ' otherwise nothing follows the blank line.
            If iftension = True Or ifshearx = True Or ifsheary = True Then
                simp_reg(doc, page, gfx, "Interaction:")
                simp_NewLine(doc, page, gfx, 1)

                simp_shift_x(125)
                simp_reg(doc, page, gfx, "= ")
                ' An interaction of -1 means not applicable: only "= N/A" is printed and both
                ' formula lines and the total are omitted.
                If interaction = -1 Then
                    simp_reg(doc, page, gfx, "N/A")
                Else
                    ' A direction whose governing ratio is zero is left out of the formula. The "
                    ' + " after a term is printed only when a later term follows.
                    If iftension = True And util_strength.Max > 0 Then
                        ' A term is built from pieces: simp_regsubreg gets a base text and a
                        ' second string (here "ua"), and simp_regsupreg closes the bracket with
                        ' the second string "5/3".
                        simp_regsubreg(doc, page, gfx, "[ N", "ua")
                        simp_reg(doc, page, gfx, " / ϕ")
                        simp_regsubreg(doc, page, gfx, "N", "n")
                        simp_regsupreg(doc, page, gfx, "]", "5/3")
                        ' The separator after the tension term depends on whether either shear
                        ' term will print, so no trailing " + " appears when tension is the only
                        ' nonzero term.
                        If (ifshearx = True And util_xstrength.Max > 0) Or (ifsheary = True And util_ystrength.Max > 0) Then
                            simp_reg(doc, page, gfx, " + ")
                        End If
                    End If
                    If ifshearx = True And util_xstrength.Max > 0 Then
                        simp_regsubreg(doc, page, gfx, "[ V", "uax")
                        simp_reg(doc, page, gfx, " / ϕ")
                        simp_regsubreg(doc, page, gfx, "V", "nx")
                        simp_regsupreg(doc, page, gfx, "]", "5/3")
                        If ifsheary = True And util_ystrength.Max > 0 Then
                            simp_reg(doc, page, gfx, " + ")
                        End If
                    End If
                    If ifsheary = True And util_ystrength.Max > 0 Then
                        simp_regsubreg(doc, page, gfx, "[ V", "uay")
                        simp_reg(doc, page, gfx, " / ϕ")
                        simp_regsubreg(doc, page, gfx, "V", "ny")
                        simp_regsupreg(doc, page, gfx, "]", "5/3")
                    End If
                    ' The numeric line repeats the first line's inclusion tests term for term, so
                    ' numbers line up one-for-one with symbols. Tension 0.80 and X shear 0.50 with
                    ' Y shear off give "= [ 0.80]^5/3 + [ 0.50]^5/3".
                    simp_NewLine(doc, page, gfx, 1)
                    ' The same shift_x(125) call precedes each continuation line, so the lines
                    ' start at a matching offset.
                    simp_shift_x(125)
                    simp_reg(doc, page, gfx, "= ")
                    If iftension = True And util_strength.Max > 0 Then
                        simp_reg(doc, page, gfx, "[ " & Format(util_strength.Max, "0.00"))
                        simp_regsupreg(doc, page, gfx, "]", "5/3")
                        If (ifshearx = True And util_xstrength.Max > 0) Or (ifsheary = True And util_ystrength.Max > 0) Then
                            simp_reg(doc, page, gfx, " + ")
                        End If
                    End If
                    If ifshearx = True And util_xstrength.Max > 0 Then
                        simp_reg(doc, page, gfx, "[ " & Format(util_xstrength.Max, "0.00"))
                        simp_regsupreg(doc, page, gfx, "]", "5/3")
                        If ifsheary = True And util_ystrength.Max > 0 Then
                            simp_reg(doc, page, gfx, " + ")
                        End If
                    End If
                    If ifsheary = True And util_ystrength.Max > 0 Then
                        simp_reg(doc, page, gfx, "[ " & Format(util_ystrength.Max, "0.00"))
                        simp_regsupreg(doc, page, gfx, "]", "5/3")
                    End If
                    simp_NewLine(doc, page, gfx, 1)
                    simp_shift_x(125)
                    ' The total uses the same threshold as the individual ratios: an interaction
                    ' of exactly 1 is OK, and 1.004 prints "1.00 ..NOT OK".
                    If interaction > 1 Then
                        showtext = " ..NOT OK"
                    Else
                        showtext = " ..OK"
                    End If
                    simp_reg(doc, page, gfx, "= " & Format(interaction, "0.00") & showtext)

                    simp_NewLine(doc, page, gfx, 1)

                End If
            End If
        Else
            ' The detailed layout repeats the simple branch's logic with the regular helpers,
            ' leaving two new lines after the heading. Any change to the term conditions or
            ' separators must be made in both branches to keep the two reports consistent.
            NewLine(doc, page, gfx, 1)
            bold(doc, page, gfx, "INTERACTION OF TENSILE AND SHEAR FORCES")
            NewLine(doc, page, gfx, 2)
            If iftension = True Then
                If util_strength.Max > 1 Then
                    showtext = " ..NOT OK"
                Else
                    showtext = " ..OK"
                End If
                reg(doc, page, gfx, "Strength utilization ratio of governing strength in tension = ")
                reg(doc, page, gfx, Format(util_strength.Max, "0.00") & showtext)
                NewLine(doc, page, gfx, 1)
            End If
            If ifshearx = True Then
                If util_xstrength.Max > 1 Then
                    showtext = " ..NOT OK"
                Else
                    showtext = " ..OK"
                End If
                reg(doc, page, gfx, "Strength utilization ratio of governing strength in shear in X-dir = ")
                reg(doc, page, gfx, Format(util_xstrength.Max, "0.00") & showtext)
                NewLine(doc, page, gfx, 1)
            End If
            If ifsheary = True Then
                If util_ystrength.Max > 1 Then
                    showtext = " ..NOT OK"
                Else
                    showtext = " ..OK"
                End If
                reg(doc, page, gfx, "Strength utilization ratio of governing strength in shear in Y-dir = ")
                reg(doc, page, gfx, Format(util_ystrength.Max, "0.00") & showtext)
                NewLine(doc, page, gfx, 1)
            End If

            NewLine(doc, page, gfx, 1)
            If iftension = True Or ifshearx = True Or ifsheary = True Then
                reg(doc, page, gfx, "Interaction:")
                NewLine(doc, page, gfx, 1)
                shift_x(125)
                reg(doc, page, gfx, "= ")
                If interaction = -1 Then
                    reg(doc, page, gfx, "N/A")
                Else
                    ' The term and separator conditions are identical to the simple branch: a
                    ' direction is included only when its flag is set and its governing ratio is
                    ' above zero.
                    If iftension = True And util_strength.Max > 0 Then
                        regsubreg(doc, page, gfx, "[ N", "ua")
                        reg(doc, page, gfx, " / ϕ")
                        regsubreg(doc, page, gfx, "N", "n")
                        regsupreg(doc, page, gfx, "]", "5/3")
                        If (ifshearx = True And util_xstrength.Max > 0) Or (ifsheary = True And util_ystrength.Max > 0) Then
                            reg(doc, page, gfx, " + ")
                        End If
                    End If
                    If ifshearx = True And util_xstrength.Max > 0 Then
                        regsubreg(doc, page, gfx, "[ V", "uax")
                        reg(doc, page, gfx, " / ϕ")
                        regsubreg(doc, page, gfx, "V", "nx")
                        regsupreg(doc, page, gfx, "]", "5/3")
                        If ifsheary = True And util_ystrength.Max > 0 Then
                            reg(doc, page, gfx, " + ")
                        End If
                    End If
                    If ifsheary = True And util_ystrength.Max > 0 Then
                        regsubreg(doc, page, gfx, "[ V", "uay")
                        reg(doc, page, gfx, " / ϕ")
                        regsubreg(doc, page, gfx, "V", "ny")
                        regsupreg(doc, page, gfx, "]", "5/3")
                    End If
                    NewLine(doc, page, gfx, 1)
                    shift_x(125)
                    reg(doc, page, gfx, "= ")
                    ' The numeric terms must follow the same conditions as the symbolic terms
                    ' above, or the two lines would list different terms.
                    If iftension = True And util_strength.Max > 0 Then
                        reg(doc, page, gfx, "[ " & Format(util_strength.Max, "0.00"))
                        regsupreg(doc, page, gfx, "]", "5/3")
                        If (ifshearx = True And util_xstrength.Max > 0) Or (ifsheary = True And util_ystrength.Max > 0) Then
                            reg(doc, page, gfx, " + ")
                        End If
                    End If
                    If ifshearx = True And util_xstrength.Max > 0 Then
                        reg(doc, page, gfx, "[ " & Format(util_xstrength.Max, "0.00"))
                        regsupreg(doc, page, gfx, "]", "5/3")
                        If ifsheary = True And util_ystrength.Max > 0 Then
                            reg(doc, page, gfx, " + ")
                        End If
                    End If
                    If ifsheary = True And util_ystrength.Max > 0 Then
                        reg(doc, page, gfx, "[ " & Format(util_ystrength.Max, "0.00"))
                        regsupreg(doc, page, gfx, "]", "5/3")
                    End If
                    NewLine(doc, page, gfx, 1)
                    shift_x(125)
                    ' Same verdict threshold as in the simple branch: only a total above 1 prints
                    ' NOT OK.
                    If interaction > 1 Then
                        showtext = " ..NOT OK"
                    Else
                        showtext = " ..OK"
                    End If
                    reg(doc, page, gfx, "= " & Format(interaction, "0.00") & showtext)

                    NewLine(doc, page, gfx, 1)
                    YLOC = dispYLOC + 10
                End If
            End If
        End If
        YLOC = dispYLOC + 10

    End Sub

End Class
