''' <summary>
''' Renders a summary of anchor utilization ratios onto the strengthbox control each time that
''' control paints. The Paint handler stores the event's Graphics in the field g, clears and
''' configures it, then calls strengthimage, which prints a header, one labelled bar row per failure
''' mode for tension, X-shear and Y-shear, and a splitting line. strengthimage then calls
''' interimage, which lists the governing (largest) ratio of each enabled direction. The two drawing
''' methods share a vertical cursor, YLOC0, that each row advances by dY. Ratios, flags, labels and
''' the splitting verdict are all read from Module1.
''' </summary>
Public Class SummaryResults
    Dim g As Graphics
    Dim pic As Bitmap
    Dim textfont As Font = New Font("Segoe UI", 8.0F)
    Dim textfont2 As Font = New Font("Segoe UI", 10.0F, FontStyle.Regular)
    Dim textfont3 As Font = New Font("Segoe UI", 12.0F, FontStyle.Regular)
    Dim textfont4 As Font = New Font("Segoe UI", 10.0F, FontStyle.Bold)
    ''' <summary>
    ''' XL0 and YL0 hold the strengthbox size, and XLOC0 and YLOC0 are the current drawing position;
    ''' all are reset on every paint.
    ''' </summary>
    Dim XL0 As Single
    Dim YL0 As Single
    Dim XLOC0 As Single
    Dim YLOC0 As Single
    Dim strlen As Single
    Dim strht As Single
    Dim barlen As Single
    ''' <summary>
    ''' Pixels per unit of utilization, so the largest ratio draws a bar about 60 px long.
    ''' </summary>
    Dim SCALER As Integer
    Dim dY As Single
    Private Sub SummaryResults_Load(sender As Object, e As EventArgs) Handles Me.Load


    End Sub
    Sub strengthimage()

        ' The cursor restarts at the top-left on every paint, so repeated paints do not drift down
        ' the box.
        XLOC0 = 0
        YLOC0 = 0
        dY = 25
        ' Guarding against a zero maximum avoids dividing by zero; SCALER then becomes 0 and every
        ' bar has zero length. Otherwise the Double quotient is rounded into the Integer, e.g.
        ' utilmax 1.5 gives 40 and utilmax 0.45 gives 133.
        If Module1.utilmax = 0 Then
            SCALER = 0
        Else
            SCALER = 60 / Module1.utilmax
        End If


        barlen = 0
        strht = 0
        strlen = 0

        XL0 = strengthbox.Width

        YL0 = strengthbox.Height

        ' g is assigned only in strengthbox_Paint, so without a paint having run there is nothing
        ' to draw on.
        If IsNothing(g) Then
            Exit Sub
        End If

        ' Starts the first line half a row (12.5 px) below the top edge.
        YLOC0 = YLOC0 + dY / 2

        Dim bluepen As Pen = New Pen(Color.RoyalBlue, 1.2)


        g.DrawString("Anchor: " + Module1.company.ToString + " " + Module1.family.ToString + " " + Module1.D.ToString + " in. ", textfont4, Brushes.DarkGreen, XLOC0, YLOC0)
        YLOC0 = YLOC0 + dY

        g.DrawString("SUMMARY OF UTILIZATION RATIOS", textfont4, Brushes.RoyalBlue, XLOC0, YLOC0)

        ' The shear label arrays are emptied and then refilled below only for the enabled
        ' directions. The tension labels in failuremodes are simply overwritten.
        Array.Clear(Module1.failuremodex, 0, Module1.failuremodex.Length)
        Array.Clear(Module1.failuremodey, 0, Module1.failuremodey.Length)

        YLOC0 = YLOC0 + dY
        ' From here on, labels are drawn at x = 0 and XLOC0 marks the middle of the box. For
        ' example, a 600 px wide box puts the divider line at 300 and starts the bars at 305.
        XLOC0 = XLOC0 + XL0 / 2

        If Module1.iftension = True Then

            Module1.failuremodes(1) = ("Steel strength")
            Module1.failuremodes(2) = ("Concrete breakout")
            Module1.failuremodes(3) = ("Sideface blowout")
            If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
                Module1.failuremodes(4) = ("Concrete pullout strength")
            Else
                Module1.failuremodes(4) = ("Concrete pullout strength")
            End If


        End If

        If Module1.ifshearx = True Then
            Module1.failuremodex(1) = ("Concrete breakout")
            Module1.failuremodex(2) = ("Steel strength")
            Module1.failuremodex(3) = ("Concrete pryout")

        End If

        If Module1.ifsheary = True Then
            Module1.failuremodey(1) = ("Concrete breakout")
            Module1.failuremodey(2) = ("Steel strength")
            Module1.failuremodey(3) = ("Concrete pryout")

        End If

        If Module1.iftension = True Then
            g.DrawString("Tension:", textfont3, Brushes.Black, 0, YLOC0)
            YLOC0 = YLOC0 + dY
            ' Tension has four failure modes, held in indices 1 to 4. The shear loops below use
            ' indices 1 to 3.
            For ir As Integer = 1 To 4
                strht = (g.MeasureString(Module1.failuremodes(ir), textfont2).Height)
                ' Draws a short vertical divider at mid-width that spans the row, using the height
                ' of the label text.
                g.DrawLine(bluepen, XLOC0, YLOC0, XLOC0, YLOC0 + dY / 2 + strht - 2)
                strlen = (g.MeasureString(Module1.failuremodes(ir), textfont2).Width)
                barlen = Module1.util_strength(ir) * SCALER


                g.DrawString(Module1.failuremodes(ir), textfont2, Brushes.Black, 0, YLOC0)
                ' A row is highlighted when its ratio equals the maximum of the whole array.
                ' Several tied rows are all highlighted, and only highlighted rows get an OK or
                ' NOT OK verdict. A ratio of exactly 1 counts as OK.
                If Module1.util_strength(ir) = Module1.util_strength.Max Then
                    ' The bar is 5 px tall and sits 11 px above the bottom of the label text. The
                    ' number is drawn 10 px past the bar's end and the verdict 50 px past it, so
                    ' both move right as the bar grows.
                    g.FillRectangle(Brushes.DarkRed, XLOC0 + 5, YLOC0 + strht - 11, barlen, 5)
                    If Module1.util_strength(ir) <= 1 Then
                        g.DrawString("OK", textfont2, Brushes.Green, XLOC0 + barlen + 50, YLOC0)
                    Else
                        g.DrawString("NOT OK", textfont2, Brushes.Red, XLOC0 + barlen + 50, YLOC0)
                    End If
                Else
                    g.FillRectangle(Brushes.MistyRose, XLOC0 + 5, YLOC0 + strht - 11, barlen, 5)
                End If
                ' The ratio is rounded to two decimals, e.g. 0.734 prints as 0.73.
                g.DrawString(Format(Module1.util_strength(ir), "0.00"), textfont2, Brushes.Black, XLOC0 + barlen + 10, YLOC0)
                YLOC0 = YLOC0 + dY
            Next ir

            ' Adds an extra blank row to separate the tension block from the next section.
            YLOC0 = YLOC0 + dY

        End If


        If Module1.ifshearx = True Then
            g.DrawString("Shear in X-Dir:", textfont3, Brushes.Black, 0, YLOC0)
            YLOC0 = YLOC0 + dY
            For ir As Integer = 1 To 3
                strht = (g.MeasureString(Module1.failuremodex(ir), textfont2).Height)
                g.DrawLine(bluepen, XLOC0, YLOC0, XLOC0, YLOC0 + dY / 2 + strht - 2)
                strlen = (g.MeasureString(Module1.failuremodex(ir), textfont2).Width)
                barlen = Module1.util_xstrength(ir) * SCALER

                g.DrawString(Module1.failuremodex(ir), textfont2, Brushes.Black, 0, YLOC0)
                If Module1.util_xstrength(ir) = Module1.util_xstrength.Max Then
                    g.FillRectangle(Brushes.DarkCyan, XLOC0 + 5, YLOC0 + strht - 11, barlen, 5)
                    If Module1.util_xstrength(ir) <= 1 Then
                        g.DrawString("OK", textfont2, Brushes.Green, XLOC0 + barlen + 50, YLOC0)
                    Else
                        g.DrawString("NOT OK", textfont2, Brushes.Red, XLOC0 + barlen + 50, YLOC0)
                    End If
                Else
                    g.FillRectangle(Brushes.LightCyan, XLOC0 + 5, YLOC0 + strht - 11, barlen, 5)
                End If
                g.DrawString(Format(Module1.util_xstrength(ir), "0.00"), textfont2, Brushes.Black, XLOC0 + barlen + 10, YLOC0)
                YLOC0 = YLOC0 + dY
            Next ir
            YLOC0 = YLOC0 + dY
        End If

        If Module1.ifsheary = True Then
            g.DrawString("Shear in Y-Dir:", textfont3, Brushes.Black, 0, YLOC0)
            YLOC0 = YLOC0 + dY
            For ir As Integer = 1 To 3
                strht = (g.MeasureString(Module1.failuremodey(ir), textfont2).Height)
                g.DrawLine(bluepen, XLOC0, YLOC0, XLOC0, YLOC0 + dY / 2 + strht - 2)
                strlen = (g.MeasureString(Module1.failuremodey(ir), textfont2).Width)
                barlen = Module1.util_ystrength(ir) * SCALER

                g.DrawString(Module1.failuremodey(ir), textfont2, Brushes.Black, 0, YLOC0)
                If Module1.util_ystrength(ir) = Module1.util_ystrength.Max Then
                    g.FillRectangle(Brushes.DarkGreen, XLOC0 + 5, YLOC0 + strht - 11, barlen, 5)
                    If Module1.util_ystrength(ir) <= 1 Then
                        g.DrawString("OK", textfont2, Brushes.Green, XLOC0 + barlen + 50, YLOC0)
                    Else
                        g.DrawString("NOT OK", textfont2, Brushes.Red, XLOC0 + barlen + 50, YLOC0)
                    End If
                Else
                    g.FillRectangle(Brushes.LightGreen, XLOC0 + 5, YLOC0 + strht - 11, barlen, 5)
                End If
                g.DrawString(Format(Module1.util_ystrength(ir), "0.00"), textfont2, Brushes.Black, XLOC0 + barlen + 10, YLOC0)
                YLOC0 = YLOC0 + dY
            Next ir
            YLOC0 = YLOC0 + dY
        End If

        ' strht still holds the last measured label height, or 0 when no direction is enabled,
        ' because it is reset at the start.
        g.DrawLine(bluepen, XLOC0, YLOC0, XLOC0, YLOC0 + dY / 2 + strht - 2)
        ' The pen is created anew on each paint, and it is disposed once its final divider is
        ' drawn.
        bluepen.Dispose()
        strlen = (g.MeasureString("Concrete Splitting", textfont2).Width)
        g.DrawString("Concrete Splitting", textfont2, Brushes.Black, 0, YLOC0)
        ' Only the exact text "OK" is drawn in green; any other value of Splitting_Safe is drawn
        ' in red as it stands.
        If Module1.Splitting_Safe = "OK" Then
            g.DrawString(Module1.Splitting_Safe, textfont2, Brushes.Green, XLOC0 + 10, YLOC0)
        Else
            g.DrawString(Module1.Splitting_Safe, textfont2, Brushes.Red, XLOC0 + 10, YLOC0)
        End If


        YLOC0 = YLOC0 + dY
        interimage()
    End Sub
    Sub interimage()
        ' Continues below the splitting line, adding one more blank row. It then resets XLOC0 to 0
        ' so these lines start at the left edge rather than mid-width.
        YLOC0 = YLOC0 + dY
        Dim message As String = ""
        XLOC0 = 0
        XL0 = strengthbox.Width
        YL0 = strengthbox.Height

        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        g.DrawString("INTERACTION OF TENSILE AND SHEAR FORCES", textfont4, Brushes.RoyalBlue, XLOC0, YLOC0)
        YLOC0 = YLOC0 + dY

        If Module1.iftension = True Then
            ' The verdict is NOT OK only when the maximum ratio is strictly above 1, which matches
            ' the per-row test in strengthimage. For example, 1.00 prints as OK.
            If Module1.util_strength.Max > 1 Then
                message = " ..NOT OK"
            Else
                message = " ..OK"
            End If

            g.DrawString("Governing strength in tension = " + Format(Module1.util_strength.Max, "0.00") + message, textfont2, Brushes.Black, XLOC0, YLOC0)
            YLOC0 = YLOC0 + dY
        End If

        If Module1.ifshearx = True Then
            If Module1.util_xstrength.Max > 1 Then
                message = " ..NOT OK"
            Else
                message = " ..OK"
            End If

            g.DrawString("Governing strength in shear in X-dir = " + Format(Module1.util_xstrength.Max, "0.00") + message, textfont2, Brushes.Black, XLOC0, YLOC0)
            YLOC0 = YLOC0 + dY
        End If

        If Module1.ifsheary = True Then
            If Module1.util_ystrength.Max > 1 Then
                message = " ..NOT OK"
            Else
                message = " ..OK"
            End If

            g.DrawString("Governing strength in shear in Y-dir = " + Format(Module1.util_ystrength.Max, "0.00") + message, textfont2, Brushes.Black, XLOC0, YLOC0)
            YLOC0 = YLOC0 + dY
        End If

        YLOC0 = YLOC0 + dY

    End Sub


    Private Sub strengthbox_Paint(sender As Object, e As PaintEventArgs) Handles strengthbox.Paint
        ' e.Graphics is kept in g so the drawing methods can use it, but it is valid only while
        ' this paint event runs.
        g = e.Graphics
        ' Clears the box to a silver-grey background (192, 192, 192) and then sets smoothing and
        ' text-rendering quality before any drawing happens.
        g.Clear(ColorTranslator.FromOle(RGB(192, 192, 192)))
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        strengthimage()
    End Sub

End Class
