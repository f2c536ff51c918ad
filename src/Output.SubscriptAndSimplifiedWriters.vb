' Places formula-style text on PdfSharp pages through XGraphics: regular and bold text with a
' subscript, text with a superscript, text under a square-root sign or bar, and plain, bold and
' symbol writers for a second, simplified report. Writers for the main report move the shared
' cursor fields dispXLOC and dispYLOC, while the simp_ writers move simp_dispXLOC and
' simp_dispYLOC. Both sets read the same margin fields, line step dY and fonts. Most writers first
' measure and clamp the cursor inside the top and left margins. They then start a new page once Y
' passes dispallowedH + dispTopMarg - 15, wrap when the content would reach dispLeftMarg +
' dispallowedL, draw, and leave X just after what they drew so calls can be chained along a line.
' In several writers Greek letters are handed to symb-style calls as Latin letters drawn in the
' symbol font, and document, page and graphics objects are passed ByRef so any objects a
' page-adding call assigns reach the caller.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf


Partial Public Class Output
    Inherits System.Windows.Forms.Form
#Region "Regular Writing"
    'regular writing-----------------------------------------------------------------------------------------------------------

    Sub regsubreg(ByRef doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal prnttext As String, ByVal prntSBtext As String)
        'Print regular text with a subscript after it----------------------------------------------------
        Dim stringsize As XSize
        ' Draws prnttext in regFont followed by prntSBtext in the smaller regSPFont, dropped below
        ' the baseline. prnttext is walked one character at a time so spaces and Greek letters can
        ' be handled one by one. On return dispXLOC sits one "." width past the subscript, ready
        ' for the next piece on the same line, while dispYLOC stays on this line.
        Dim stringSBsize As XSize
        ' The width of "." in regFont serves as the space width here, both for spaces inside
        ' prnttext and for the gap after the subscript.
        Dim spsize As XSize = gfx.MeasureString(".", regFont)

        stringsize = gfx.MeasureString(prnttext, regFont)
        stringSBsize = gfx.MeasureString(prntSBtext, regSPFont)
        ' Clamping puts the cursor at least 15 below the top margin and 0.062 inch inside the left
        ' margin, so a call made with the cursor at zero or above the page area still lands inside
        ' it.
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        ' Past the bottom limit dispallowedH + dispTopMarg - 15 a new page is begun, and Y
        ' restarts at dispTopMarg + 5.
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Call Addpage(doc, page, gfx)
        End If

        'NOTE: this function does not update the dispyloc to return to old!!
        ' this should be set  to be the upper left corner.

        Dim spacedtext As String = Replace(prnttext, " ", "@")

        ' Text and subscript must both end before the right limit dispallowedL + dispLeftMarg; if
        ' they don't, they go on the next line, on a new page past the bottom limit.
        If dispXLOC + stringsize.Width + stringSBsize.Width >= dispallowedL + dispLeftMarg Then
            ' Wrapping steps down one line height dY, and only if that crosses the bottom limit is
            ' a new page added, with Y then at dispTopMarg + 15.
            dispYLOC = dispYLOC + dY
            If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call Addpage(doc, page, gfx)
                dispYLOC = dispTopMarg + 15
            End If
            dispXLOC = dispLeftMarg + 0.062 * inch
        End If
        ' Rechecked after a possible wrap: if text plus subscript is wider than a whole line, this
        ' test still fails and nothing is drawn, leaving only the line advance. Example: right
        ' limit 500, X 300, widths 150 + 60 = 210 gives 510 >= 500, so the pair wraps to the
        ' indented left edge (say 40), where 40 + 210 < 500 and it is drawn.
        If dispXLOC + stringsize.Width + stringSBsize.Width < dispallowedL + dispLeftMarg Then

            Dim letters() As Char = spacedtext.ToCharArray
            Dim letsize As XSize


            For i = 0 To letters.Length - 1
                ' Each listed Greek letter is handed to symb as a Latin letter, drawn in regSLFont
                ' rather than regFont; after each call dispXLOC is further advanced by a regSLFont
                ' measurement.
                If letters(i) = "@" Then
                    dispXLOC = dispXLOC + spsize.Width
                ElseIf letters(i) = "ϕ" Then
                    symb(doc, page, gfx, "f")
                    letsize = (gfx.MeasureString("", regSLFont))
                    dispXLOC = dispXLOC + letsize.Width
                ElseIf letters(i) = "λ" Then
                    symb(doc, page, gfx, "l")
                    letsize = (gfx.MeasureString("", regSLFont))
                    dispXLOC = dispXLOC + letsize.Width
                ElseIf letters(i) = "τ" Then
                    symb(doc, page, gfx, "t")
                    letsize = (gfx.MeasureString("", regSLFont))
                    dispXLOC = dispXLOC + letsize.Width
                ElseIf letters(i) = "π" Then
                    symb(doc, page, gfx, "p")
                    letsize = (gfx.MeasureString("", regSLFont))
                    dispXLOC = dispXLOC + letsize.Width
                ElseIf letters(i) = "Ψ" Then
                    symb(doc, page, gfx, "Y")
                    letsize = (gfx.MeasureString("", regSLFont))
                    dispXLOC = dispXLOC + letsize.Width
                ElseIf letters(i) = "ε" Then
                    symb(doc, page, gfx, "e")
                    letsize = (gfx.MeasureString("", regSLFont))
                    dispXLOC = dispXLOC + letsize.Width
                Else
                    ' Any other character, digits and punctuation included, is drawn in regFont at
                    ' the cursor, and the cursor moves by that single character's measured width.
                    gfx.DrawString(letters(i), regFont, XBrushes.Black, dispXLOC, dispYLOC)
                    letsize = (gfx.MeasureString(letters(i), regFont))
                    dispXLOC = dispXLOC + letsize.Width
                End If
            Next

            ' The subscript drop is CInt(height / 5) of the main text: height 12 gives 2.4,
            ' rounded to 2 units below the baseline; height 13 gives 2.6, rounded to 3.
            gfx.DrawString(prntSBtext, regSPFont, XBrushes.Black, dispXLOC, (dispYLOC + CInt(stringsize.Height / 5)))

            ' X ends one "." width past the subscript, so the next piece starts after a
            ' space-sized gap.
            dispXLOC = dispXLOC + (stringSBsize.Width + spsize.Width)
        End If
    End Sub
    ''' <summary>
    ''' Bold counterpart of regsubreg using regFont_BL and regSPFont_BL. Only ϕ is treated as a
    ''' symbol (via boldsymb), spaces are drawn as ordinary characters, and the cursor ends right
    ''' after the subscript with no trailing gap.
    ''' </summary>
    Sub bold_regsubreg(ByRef doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal prnttext As String, ByVal prntSBtext As String)
        'Print regular text with a subscript after it----------------------------------------------------
        Dim stringsize As XSize
        Dim stringSBsize As XSize

        stringsize = gfx.MeasureString(prnttext, regFont_BL)
        stringSBsize = gfx.MeasureString(prntSBtext, regSPFont_BL)
        ' Same clamp and bottom-limit check as regsubreg, so the fit test below starts from a
        ' position inside the page area.
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Call Addpage(doc, page, gfx)
        End If

        'NOTE: this function does not update the dispyloc to return to old!!
        ' this should be set  to be the upper left corner.

        If dispXLOC + stringsize.Width + stringSBsize.Width < dispallowedL + dispLeftMarg Then 'not outside the right margin
            'check to see if it is a symbol
            Dim letters() As Char = prnttext.ToCharArray
            Dim letsize As XSize
            For i = 0 To letters.Length - 1
                If letters(i) = "ϕ" Then
                    boldsymb(doc, page, gfx, "f")
                    letsize = (gfx.MeasureString("", regSLFont_BL))
                    dispXLOC = dispXLOC + letsize.Width
                Else
                    gfx.DrawString(letters(i), regFont_BL, XBrushes.Black, dispXLOC, dispYLOC)
                    letsize = (gfx.MeasureString(letters(i), regFont_BL))
                    dispXLOC = dispXLOC + letsize.Width

                End If

            Next

            ' The subscript is dropped by CInt(stringsize.Height / 5), with stringsize taken from
            ' the bold font.
            gfx.DrawString(prntSBtext, regSPFont_BL, XBrushes.Black, dispXLOC, (dispYLOC + CInt(stringsize.Height / 5)))
            dispXLOC = dispXLOC + stringSBsize.Width
        Else 'go to a new line
            ' In the wrapped case the cursor steps down one dY, and a new page is added only if
            ' that passes the bottom limit. The same character loop then runs from the indented
            ' left edge.
            dispYLOC = dispYLOC + dY
            If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call Addpage(doc, page, gfx)
                dispYLOC = dispTopMarg + 15

            End If
            dispXLOC = dispLeftMarg + 0.062 * inch


            Dim letters() As Char = prnttext.ToCharArray
            Dim letsize As XSize
            For i = 0 To letters.Length - 1
                If letters(i) = "ϕ" Then
                    boldsymb(doc, page, gfx, "f")
                    letsize = (gfx.MeasureString("", regSLFont_BL))
                    dispXLOC = dispXLOC + letsize.Width
                Else
                    gfx.DrawString(letters(i), regFont_BL, XBrushes.Black, dispXLOC, dispYLOC)
                    letsize = (gfx.MeasureString(letters(i), regFont_BL))
                    dispXLOC = dispXLOC + letsize.Width

                End If
            Next
            gfx.DrawString(prntSBtext, regSPFont_BL, XBrushes.Black, dispXLOC, (dispYLOC + CInt(stringsize.Height / 5)))
            dispXLOC = dispXLOC + stringSBsize.Width
        End If

    End Sub
    ''' <summary>
    ''' Draws a square-root sign with prnttext, the subscript prntSBtext and prntafterSB all under
    ''' it, then leaves the cursor a closing sq_offset past them. There is no top/left clamp here.
    ''' The wrap test covers only sq_offset plus prnttext, not the subscript or trailing text.
    ''' </summary>
    Sub regsubreg_sqrt2(ByRef doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal prnttext As String, ByVal prntSBtext As String, ByVal prntafterSB As String)
        'Print regular text with a subscript after it----------------------------------------------------
        Dim stringsize As XSize
        Dim stringSBsize As XSize
        Dim stringAfterSBsize As XSize
        ' The "." width serves as padding inside the sign and as the gap between subscript and
        ' trailing text.
        Dim spsize As XSize = gfx.MeasureString(".", regFont)
        stringsize = gfx.MeasureString(prnttext, regFont)
        stringSBsize = gfx.MeasureString(prntSBtext, regSPFont)
        stringAfterSBsize = gfx.MeasureString(prntafterSB, regFont)
        ' The page break comes before the wrap test, with Y at dispTopMarg + 5; the wrap branch's
        ' own page break sets dispTopMarg + 15 instead.
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Call Addpage(doc, page, gfx)
        End If

        If dispXLOC + sq_offset + stringsize.Width > dispallowedL + dispLeftMarg Then 'if the length is greater than the right allowed margin
            'go to the next line

            dispXLOC = dispLeftMarg + 0.062 * inch
            dispYLOC = dispYLOC + dY
            If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call Addpage(doc, page, gfx)
                dispYLOC = dispTopMarg + 15
            End If
        End If

        ' The sign is anchored at the cursor after any wrap, so it uses the same line and page as
        ' the text that follows.
        Dim x1 As Single = dispXLOC
        Dim y1 As Single = dispYLOC
        ' sqrtw and sqrth are a width and a height, not a second corner. The width covers the whole
        ' expression under the sign plus two "." widths, e.g. 40 + 10 + 20 + 2 × 3 = 76.
        Dim sqrtw As Single = stringsize.Width + stringSBsize.Width + stringAfterSBsize.Width + spsize.Width * 2
        Dim sqrth As Single = stringsize.Height

        Call draw_sqrt(gfx, x1, y1, sqrtw, sqrth)

        'grab each word and print it
        Dim wordsize As XSize
        Dim words() As String
        ' Splitting on a single space drops the spaces, so words are placed back to back with no
        ' gap and "a b" prints as "ab". A word exactly equal to "τ" goes through symb; a τ inside
        ' a longer word is drawn as text.
        words = prnttext.Split(" ")
        ' The first word starts sq_offset plus one "." width past the sign's anchor x1.
        dispXLOC = dispXLOC + (sq_offset + spsize.Width)

        For i = 0 To words.Length - 1
            If words(i) = "τ" Then
                symb(doc, page, gfx, "t")
                wordsize = gfx.MeasureString("", regSLFont)
                dispXLOC = dispXLOC + wordsize.Width
            Else
                gfx.DrawString(words(i), regFont, XBrushes.Black, dispXLOC, dispYLOC)
                wordsize = gfx.MeasureString(words(i), regFont)
                dispXLOC = dispXLOC + wordsize.Width
            End If
        Next


        ' The subscript is lowered by CInt(height / 5), followed by a "." gap, the trailing text
        ' on the baseline, and a final sq_offset. Example: X 100, sq_offset 5, "." 3, widths 40,
        ' 10 and 20 give 100 + 5 + 3 + 40 + 10 + 3 + 20 + 5 = 186.
        gfx.DrawString(prntSBtext, regSPFont, XBrushes.Black, dispXLOC, (dispYLOC + CInt(stringsize.Height / 5)))
        dispXLOC = dispXLOC + (stringSBsize.Width + spsize.Width)
        gfx.DrawString(prntafterSB, regFont, XBrushes.Black, dispXLOC, dispYLOC)
        dispXLOC = dispXLOC + (stringAfterSBsize.Width + sq_offset)



    End Sub
    ''' <summary>
    ''' Same as regsubreg_sqrt2 without trailing text: the sign's width is only prnttext plus
    ''' subscript with no "." padding, and the cursor ends sq_offset past the subscript.
    ''' </summary>
    Sub regsubreg_sqrt(ByRef doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal prnttext As String, ByVal prntSBtext As String)
        'Print regular text with a subscript after it----------------------------------------------------
        Dim stringsize As XSize
        Dim stringSBsize As XSize
        Dim spsize As XSize = gfx.MeasureString(".", regFont)
        stringsize = gfx.MeasureString(prnttext, regFont)
        stringSBsize = gfx.MeasureString(prntSBtext, regSPFont)
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Call Addpage(doc, page, gfx)
        End If

        If dispXLOC + sq_offset + stringsize.Width > dispallowedL + dispLeftMarg Then 'if the length is greater than the right allowed margin
            'go to the next line

            dispXLOC = dispLeftMarg + 0.062 * inch
            dispYLOC = dispYLOC + dY
            If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call Addpage(doc, page, gfx)
                dispYLOC = dispTopMarg + 15
            End If
        End If


        Dim x1 As Single = dispXLOC
        Dim y1 As Single = dispYLOC
        Dim sqrtw As Single = stringsize.Width + stringSBsize.Width
        Dim sqrth As Single = stringsize.Height

        Call draw_sqrt(gfx, x1, y1, sqrtw, sqrth)

        'grab each word and print it
        Dim wordsize As XSize
        Dim words() As String
        ' Same space handling as regsubreg_sqrt2: words are joined without gaps, and only a bare
        ' "τ" is routed to symb.
        words = prnttext.Split(" ")
        dispXLOC = dispXLOC + (sq_offset + spsize.Width)

        For i = 0 To words.Length - 1
            If words(i) = "τ" Then
                symb(doc, page, gfx, "t")
                wordsize = gfx.MeasureString("", regSLFont)
                dispXLOC = dispXLOC + wordsize.Width
            Else


                gfx.DrawString(words(i), regFont, XBrushes.Black, dispXLOC, dispYLOC)
                wordsize = gfx.MeasureString(words(i), regFont)
                dispXLOC = dispXLOC + wordsize.Width

            End If
        Next


        gfx.DrawString(prntSBtext, regSPFont, XBrushes.Black, dispXLOC, (dispYLOC + CInt(stringsize.Height / 5)))
        dispXLOC = dispXLOC + (stringSBsize.Width + sq_offset)

    End Sub
    ''' <summary>
    ''' Draws prnttext at the cursor and a TablePen2 line over it, with no margin, wrap or page
    ''' checks, so the cursor must already be placed by the caller. The bar sits 0.8 of the text
    ''' height above the baseline (height 15 puts it 12 above). It runs from one "." width left of
    ''' the text to one "." width past its end.
    ''' </summary>
    Sub reg_sqrtbar(ByRef doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal prnttext As String)
        Dim stringsize As XSize
        Dim spsize As XSize = gfx.MeasureString(".", regFont)
        stringsize = gfx.MeasureString(prnttext, regFont)
        gfx.DrawString(prnttext, regFont, XBrushes.Black, dispXLOC, dispYLOC)
        Dim prntsq_w As Single = stringsize.Width + spsize.Width
        Dim prntsq_h As Single = stringsize.Height

        prntsq_h = 0.8 * prntsq_h

        Dim x1 As Double = dispXLOC - spsize.Width
        Dim y1 As Single = dispYLOC - prntsq_h
        Dim x2 As Single = dispXLOC + prntsq_w
        gfx.DrawLine(TablePen2, x1, y1, x2, y1)

        ' The advance covers sq_offset, the text and two "." widths, so the next piece starts
        ' sq_offset plus one "." beyond the bar's right end.
        dispXLOC = dispXLOC + sq_offset + stringsize.Width + 2 * spsize.Width

    End Sub
    ''' <summary>
    ''' Bar form with a subscript. Text and subscript are both drawn one "." width left of the
    ''' cursor, the subscript right after the text and dropped by CInt(height / 5). The bar spans
    ''' from that shifted start to cursor + text + subscript + one ".", and no margin, wrap or page
    ''' checks are made.
    ''' </summary>
    Sub regsubreg_sqrtbar(ByRef doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal prnttext As String, ByVal prntSBtext As String)
        Dim stringsize As XSize
        Dim stringSBsize As XSize
        Dim spsize As XSize = gfx.MeasureString(".", regFont)
        stringsize = gfx.MeasureString(prnttext, regFont)
        stringSBsize = gfx.MeasureString(prntSBtext, regSPFont)

        Dim prntsq_w As Single = stringsize.Width + stringSBsize.Width + spsize.Width
        Dim prntsq_h As Single = stringsize.Height


        prntsq_h = 0.8 * prntsq_h

        Dim x1 As Double = dispXLOC - spsize.Width
        Dim y1 As Single = dispYLOC - prntsq_h
        Dim x2 As Single = dispXLOC + prntsq_w
        gfx.DrawLine(TablePen2, x1, y1, x2, y1)

        gfx.DrawString(prnttext, regFont, XBrushes.Black, dispXLOC - spsize.Width, dispYLOC)
        gfx.DrawString(prntSBtext, regSPFont, XBrushes.Black, (dispXLOC + stringsize.Width - spsize.Width), (dispYLOC + CInt(stringsize.Height / 5)))

        ' The cursor moves by text + subscript + one "." width, which is exactly where the bar
        ' ends.
        dispXLOC = dispXLOC + prntsq_w

    End Sub

    ''' <summary>
    ''' Draws prnttext, then prntSPtext in regSPFont raised above the baseline. "Test" is measured
    ''' so the raise, CInt(Height / 3), depends only on the font and not on what prnttext holds;
    ''' height 12 gives a raise of 4.
    ''' </summary>
    Sub regsupreg(ByRef doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal prnttext As String, ByVal prntSPtext As String)
        'Print regular text with superscript after it----------------------------------------------------
        Dim stringsize As XSize
        Dim supsize As XSize
        Dim testsize As XSize

        stringsize = gfx.MeasureString(prnttext, regFont)
        supsize = gfx.MeasureString(prntSPtext, regSPFont)
        testsize = gfx.MeasureString("Test", regFont)

        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Call Addpage(doc, page, gfx)
        End If

        ' The fit test covers text plus superscript. Otherwise the else branch steps down one dY,
        ' adds a page past the bottom limit, and draws at the indented left edge whatever the
        ' width.
        If dispXLOC + stringsize.Width + supsize.Width < dispallowedL + dispLeftMarg Then
            gfx.DrawString(prnttext, regFont, XBrushes.Black, dispXLOC, dispYLOC)
            ' X first moves back 4 from the text's end, and the superscript is then drawn 0.062
            ' inch further on. Afterwards X moves by the superscript width plus 0.1 inch. Example:
            ' X 100, text 50, superscript 10 draws the superscript at 146 + 0.062 inch and leaves
            ' X at 156 + 0.1 inch.
            dispXLOC = dispXLOC + (stringsize.Width - 4)
            gfx.DrawString(prntSPtext, regSPFont, XBrushes.Black, dispXLOC + 0.062 * inch, dispYLOC - CInt(testsize.Height / 3))
            dispXLOC = dispXLOC + (supsize.Width + (0.1) * inch)

        Else
            dispYLOC = dispYLOC + dY
            If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call Addpage(doc, page, gfx)
                dispYLOC = dispTopMarg + 15

            End If
            dispXLOC = dispLeftMarg + 0.062 * inch
            gfx.DrawString(prnttext, regFont, XBrushes.Black, dispXLOC, dispYLOC)
            dispXLOC = dispXLOC + (stringsize.Width - 4)
            gfx.DrawString(prntSPtext, regSPFont, XBrushes.Black, dispXLOC + 0.062 * inch, dispYLOC - CInt(testsize.Height / 3))
            dispXLOC = dispXLOC + (supsize.Width + (0.1) * inch)

        End If
    End Sub

    ''' <summary>
    ''' regsubreg on the simplified report.
    ''' </summary>
    Sub simp_regsubreg(ByRef simpdoc As PdfDocument, ByRef simppage As PdfPage, ByRef simp_gfx As XGraphics, ByVal prnttext As String, ByVal prntSBtext As String)
        ' Moves simp_dispXLOC/simp_dispYLOC and calls simpAddpage and simp_symb, so the main
        ' report's cursor is left untouched while margins, dY and fonts are shared.
        Dim stringsize As XSize
        Dim stringSBsize As XSize
        Dim spsize As XSize = simp_gfx.MeasureString(".", regFont)

        stringsize = simp_gfx.MeasureString(prnttext, regFont)
        stringSBsize = simp_gfx.MeasureString(prntSBtext, regSPFont)
        simp_dispYLOC = Math.Max(simp_dispYLOC, dispTopMarg + 15)
        simp_dispXLOC = Math.Max(simp_dispXLOC, dispLeftMarg + 0.062 * inch)

        If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
            simp_dispYLOC = dispTopMarg + 5
            Call simpAddpage(simpdoc, simppage, simp_gfx)
        End If

        ' Uses the same "@" space marker as regsubreg, so an "@" in the input is likewise skipped
        ' by a "." width rather than drawn.
        Dim spacedtext As String = Replace(prnttext, " ", "@")

        ' Wraps, then rechecks; a pair wider than one whole line is not drawn at all.
        If simp_dispXLOC + stringsize.Width + stringSBsize.Width >= dispallowedL + dispLeftMarg Then
            simp_dispYLOC = simp_dispYLOC + dY
            If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call simpAddpage(simpdoc, simppage, simp_gfx)
                simp_dispYLOC = dispTopMarg + 15
            End If
            simp_dispXLOC = dispLeftMarg + 0.062 * inch
        End If
        If simp_dispXLOC + stringsize.Width + stringSBsize.Width < dispallowedL + dispLeftMarg Then

            Dim letters() As Char = spacedtext.ToCharArray
            Dim letsize As XSize

            For i = 0 To letters.Length - 1
                If letters(i) = "@" Then
                    simp_dispXLOC = simp_dispXLOC + spsize.Width
                ElseIf letters(i) = "ϕ" Then
                    simp_symb(simpdoc, simppage, simp_gfx, "f")
                    letsize = (simp_gfx.MeasureString("", regSLFont))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                ElseIf letters(i) = "λ" Then
                    simp_symb(simpdoc, simppage, simp_gfx, "l")
                    letsize = (simp_gfx.MeasureString("", regSLFont))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                ElseIf letters(i) = "τ" Then
                    simp_symb(simpdoc, simppage, simp_gfx, "t")
                    letsize = (simp_gfx.MeasureString("", regSLFont))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                ElseIf letters(i) = "π" Then
                    simp_symb(simpdoc, simppage, simp_gfx, "p")
                    letsize = (simp_gfx.MeasureString("", regSLFont))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                ElseIf letters(i) = "Ψ" Then
                    simp_symb(simpdoc, simppage, simp_gfx, "Y")
                    letsize = (simp_gfx.MeasureString("", regSLFont))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                ElseIf letters(i) = "ε" Then
                    simp_symb(simpdoc, simppage, simp_gfx, "e")
                    letsize = (simp_gfx.MeasureString("", regSLFont))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                Else
                    simp_gfx.DrawString(letters(i), regFont, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
                    letsize = (simp_gfx.MeasureString(letters(i), regFont))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                End If
            Next

            ' Subscript drop of CInt(height / 5) and a trailing "." gap, as in regsubreg.
            simp_gfx.DrawString(prntSBtext, regSPFont, XBrushes.Black, simp_dispXLOC, (simp_dispYLOC + CInt(stringsize.Height / 5)))

            simp_dispXLOC = simp_dispXLOC + (stringSBsize.Width + spsize.Width)
        End If
    End Sub
    ''' <summary>
    ''' bold_regsubreg on the simplified report.
    ''' </summary>
    Sub simp_bold_regsubreg(ByRef simpdoc As PdfDocument, ByRef simppage As PdfPage, ByRef simp_gfx As XGraphics, ByVal prnttext As String, ByVal prntSBtext As String)
        ' Works on the simplified cursor with one fit test: ϕ goes via simp_boldsymb, and no gap
        ' is left after the subscript.
        Dim stringsize As XSize
        Dim stringSBsize As XSize

        stringsize = simp_gfx.MeasureString(prnttext, regFont_BL)
        stringSBsize = simp_gfx.MeasureString(prntSBtext, regSPFont_BL)
        simp_dispYLOC = Math.Max(simp_dispYLOC, dispTopMarg + 15)
        simp_dispXLOC = Math.Max(simp_dispXLOC, dispLeftMarg + 0.062 * inch)

        If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
            simp_dispYLOC = dispTopMarg + 5
            Call simpAddpage(simpdoc, simppage, simp_gfx)
        End If

        If simp_dispXLOC + stringsize.Width + stringSBsize.Width < dispallowedL + dispLeftMarg Then
            Dim letters() As Char = prnttext.ToCharArray
            Dim letsize As XSize
            For i = 0 To letters.Length - 1
                If letters(i) = "ϕ" Then
                    simp_boldsymb(simpdoc, simppage, simp_gfx, "f")
                    letsize = (simp_gfx.MeasureString("", regSLFont_BL))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                Else
                    simp_gfx.DrawString(letters(i), regFont_BL, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
                    letsize = (simp_gfx.MeasureString(letters(i), regFont_BL))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width

                End If

            Next

            simp_gfx.DrawString(prntSBtext, regSPFont_BL, XBrushes.Black, simp_dispXLOC, (simp_dispYLOC + CInt(stringsize.Height / 5)))
            simp_dispXLOC = simp_dispXLOC + stringSBsize.Width
        Else
            ' The wrapped case always draws on the new line, whatever the width.
            simp_dispYLOC = simp_dispYLOC + dY
            If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call simpAddpage(simpdoc, simppage, simp_gfx)
                simp_dispYLOC = dispTopMarg + 15

            End If
            simp_dispXLOC = dispLeftMarg + 0.062 * inch

            Dim letters() As Char = prnttext.ToCharArray
            Dim letsize As XSize
            For i = 0 To letters.Length - 1
                If letters(i) = "ϕ" Then
                    simp_boldsymb(simpdoc, simppage, simp_gfx, "f")
                    letsize = (simp_gfx.MeasureString("", regSLFont_BL))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width
                Else
                    simp_gfx.DrawString(letters(i), regFont_BL, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
                    letsize = (simp_gfx.MeasureString(letters(i), regFont_BL))
                    simp_dispXLOC = simp_dispXLOC + letsize.Width

                End If
            Next
            simp_gfx.DrawString(prntSBtext, regSPFont_BL, XBrushes.Black, simp_dispXLOC, (simp_dispYLOC + CInt(stringsize.Height / 5)))
            simp_dispXLOC = simp_dispXLOC + stringSBsize.Width
        End If

    End Sub
    ''' <summary>
    ''' regsupreg on the simplified report.
    ''' </summary>
    Sub simp_regsupreg(ByRef simpdoc As PdfDocument, ByRef simppage As PdfPage, ByRef simp_gfx As XGraphics, ByVal prnttext As String, ByVal prntSPtext As String)
        ' Works on the simplified cursor, with the raise from the "Test" height and the same -4,
        ' +0.062 inch and +0.1 inch placement as regsupreg.
        Dim stringsize As XSize
        Dim supsize As XSize
        Dim testsize As XSize

        stringsize = simp_gfx.MeasureString(prnttext, regFont)
        supsize = simp_gfx.MeasureString(prntSPtext, regSPFont)
        testsize = simp_gfx.MeasureString("Test", regFont)

        simp_dispYLOC = Math.Max(simp_dispYLOC, dispTopMarg + 15)
        simp_dispXLOC = Math.Max(simp_dispXLOC, dispLeftMarg + 0.062 * inch)

        If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
            simp_dispYLOC = dispTopMarg + 5
            Call simpAddpage(simpdoc, simppage, simp_gfx)
        End If

        If simp_dispXLOC + stringsize.Width + supsize.Width < dispallowedL + dispLeftMarg Then
            simp_gfx.DrawString(prnttext, regFont, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
            simp_dispXLOC = simp_dispXLOC + (stringsize.Width - 4)
            simp_gfx.DrawString(prntSPtext, regSPFont, XBrushes.Black, simp_dispXLOC + 0.062 * inch, simp_dispYLOC - CInt(testsize.Height / 3))
            simp_dispXLOC = simp_dispXLOC + (supsize.Width + (0.1) * inch)

        Else
            simp_dispYLOC = simp_dispYLOC + dY
            If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call simpAddpage(simpdoc, simppage, simp_gfx)
                simp_dispYLOC = dispTopMarg + 15

            End If
            simp_dispXLOC = dispLeftMarg + 0.062 * inch
            simp_gfx.DrawString(prnttext, regFont, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
            simp_dispXLOC = simp_dispXLOC + (stringsize.Width - 4)
            simp_gfx.DrawString(prntSPtext, regSPFont, XBrushes.Black, simp_dispXLOC + 0.062 * inch, simp_dispYLOC - CInt(testsize.Height / 3))
            simp_dispXLOC = simp_dispXLOC + (supsize.Width + (0.1) * inch)

        End If
    End Sub

    ''' <summary>
    ''' Puts the simplified cursor one dY above dispTopMarg + 5, so a following single-line step
    ''' lands on dispTopMarg + 5; top 50 and dY 14 give 41, then 55. It only moves the cursor and
    ''' adds no page itself.
    ''' </summary>
    Sub simp_NewPage()
        simp_dispYLOC = dispTopMarg + 5 - dY
        simp_dispXLOC = dispLeftMarg + 0.062 * inch
    End Sub

    ''' <summary>
    ''' Returns X to the indented left edge and moves down n lines. If n lines would pass the bottom
    ''' limit, a new simplified page is started instead of moving partway. Example: Y 700, dY 14, n
    ''' 2 and limit 720 give 728 &gt; 720, so a page is added.
    ''' </summary>
    Sub simp_NewLine(ByRef simpdoc As PdfDocument, ByRef simppage As PdfPage, ByRef simp_gfx As XGraphics, Optional ByVal n As Integer = 1)
        simp_dispXLOC = dispLeftMarg + 0.062 * inch

        ' The check uses the final position n × dY ahead. With n = 0 or negative the loop never
        ' runs, so only X is reset, unless Y is already past the limit.
        If simp_dispYLOC + (n) * dY > dispallowedH + dispTopMarg - 15 Then
            Call simp_NewPage()
            ' simp_NewPage runs first, so Y is left at dispTopMarg + 5 - dY. The next writer's
            ' clamp then raises it to dispTopMarg + 15.
            simpAddpage(simpdoc, simppage, simp_gfx)
        Else
            For i As Integer = 1 To n
                simp_dispYLOC = simp_dispYLOC + dY
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets the simplified X to the absolute position n less 0.062 inch, not relative to where it
    ''' was. The next writer's clamp raises any result below dispLeftMarg + 0.062 inch back to that
    ''' edge.
    ''' </summary>
    Sub simp_shift_x(ByVal n As Integer)
        simp_dispXLOC = n - 0.062 * inch
    End Sub

    ''' <summary>
    ''' Draws regular text on the simplified page. When the whole string fits, words go out back to
    ''' back with a "." width as the gap, each measured as word + ".", and a bare "ϕ" goes through
    ''' simp_symb. Otherwise each word is fitted on its own, wrapping before any word that would
    ''' cross the right limit, with dX as the gap and no symbol handling.
    ''' </summary>
    Sub simp_reg(ByRef simpdoc As PdfDocument, ByRef simppage As PdfPage, ByRef simp_gfx As XGraphics, ByVal prnttext As String)
        'Print regular text---------------------------------------------------

        Dim stringsize As XSize = simp_gfx.MeasureString(prnttext, regFont)
        simp_dispYLOC = Math.Max(simp_dispYLOC, dispTopMarg + 15)
        simp_dispXLOC = Math.Max(simp_dispXLOC, dispLeftMarg + 0.062 * inch)

        If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
            simp_dispYLOC = dispTopMarg + 5
            Call simpAddpage(simpdoc, simppage, simp_gfx)
        End If

        If simp_dispXLOC + stringsize.Width < dispallowedL + dispLeftMarg Then
            Dim words() As String
            words = prnttext.Split(" ")
            Dim spsize As XSize

            For i = 0 To words.Length - 1
                ' For ϕ, simp_symb advances by the symbol, and the regSLFont "." width added here
                ' becomes the gap after it.
                If words(i) = "ϕ" Then
                    simp_symb(simpdoc, simppage, simp_gfx, "f")
                    spsize = simp_gfx.MeasureString(".", regSLFont)
                    simp_dispXLOC = simp_dispXLOC + spsize.Width
                Else
                    simp_gfx.DrawString(words(i), regFont, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
                    spsize = simp_gfx.MeasureString(words(i) + ".", regFont)
                    simp_dispXLOC = simp_dispXLOC + spsize.Width
                End If
            Next

        Else
            Dim words() As String
            words = prnttext.Split(" ")
            For i = 0 To words.Length - 1
                stringsize = simp_gfx.MeasureString(words(i), regFont)
                ' A word too wide to fit even from the left edge is still drawn there after the
                ' wrap.
                If simp_dispXLOC + stringsize.Width < dispallowedL + dispLeftMarg Then
                    simp_gfx.DrawString(words(i), regFont, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)

                    simp_dispXLOC = simp_dispXLOC + (dX + stringsize.Width)
                Else
                    simp_dispYLOC = simp_dispYLOC + dY
                    If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
                        Call Addpage(simpdoc, simppage, simp_gfx)
                        simp_dispYLOC = dispTopMarg + 15
                    End If

                    simp_dispXLOC = dispLeftMarg + 0.062 * inch
                    simp_gfx.DrawString(words(i), regFont, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)

                    simp_dispXLOC = simp_dispXLOC + (dX + stringsize.Width)
                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' Bold form of simp_reg using regFont_BL, with the same two paths. Here ϕ goes to
    ''' simp_boldsymb, and its advance is measured from "ϕ" itself in regSLFont_BL rather than from
    ''' ".".
    ''' </summary>
    Sub simp_bold(ByRef simpdoc As PdfDocument, ByRef simppage As PdfPage, ByRef simp_gfx As XGraphics, ByVal prnttext As String)
        'Print bold text------------------------------------------------------

        Dim stringsize As XSize = simp_gfx.MeasureString(prnttext, regFont_BL)
        simp_dispYLOC = Math.Max(simp_dispYLOC, dispTopMarg + 15)
        simp_dispXLOC = Math.Max(simp_dispXLOC, dispLeftMarg + 0.062 * inch)

        If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
            simp_dispYLOC = dispTopMarg + 5
            Call simpAddpage(simpdoc, simppage, simp_gfx)
        End If

        If simp_dispXLOC + stringsize.Width < dispallowedL + dispLeftMarg Then
            Dim words() As String
            words = prnttext.Split(" ")
            Dim spsize As XSize

            For i = 0 To words.Length - 1
                If words(i) = "ϕ" Then
                    simp_boldsymb(simpdoc, simppage, simp_gfx, "f")
                    spsize = simp_gfx.MeasureString(words(i), regSLFont_BL)
                    simp_dispXLOC = simp_dispXLOC + spsize.Width
                Else
                    simp_gfx.DrawString(words(i), regFont_BL, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
                    spsize = simp_gfx.MeasureString(words(i) + ".", regFont_BL)
                    simp_dispXLOC = simp_dispXLOC + spsize.Width
                End If
            Next

        Else
            Dim words() As String
            words = prnttext.Split(" ")
            For i = 0 To words.Length - 1
                stringsize = simp_gfx.MeasureString(words(i), regFont_BL)
                If simp_dispXLOC + stringsize.Width < dispallowedL + dispLeftMarg Then
                    simp_gfx.DrawString(words(i), regFont_BL, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
                    simp_dispXLOC = simp_dispXLOC + (dX + stringsize.Width)
                Else
                    ' In the per-word path a word that does not fit moves down one dY, with a
                    ' simplified page added past the bottom limit, and is drawn from the indented
                    ' left edge followed by a dX gap.
                    simp_dispYLOC = simp_dispYLOC + dY
                    If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
                        Call simpAddpage(simpdoc, simppage, simp_gfx)
                        simp_dispYLOC = dispTopMarg + 15
                    End If
                    simp_dispXLOC = dispLeftMarg + 0.062 * inch
                    simp_gfx.DrawString(words(i), regFont_BL, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
                    simp_dispXLOC = simp_dispXLOC + (dX + stringsize.Width)
                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' Draws one symbol string in regSLFont at the simplified cursor, after the usual clamp and
    ''' bottom-limit check. The fit test adds stringSPsize.Width, a class field not set in this
    ''' method, as extra room beyond the symbol. If the test fails, the cursor steps down one dY and
    ''' the symbol is drawn at the left edge regardless, always ending just after the symbol with no
    ''' gap.
    ''' </summary>
    Sub simp_symb(ByRef simpdoc As PdfDocument, ByRef simppage As PdfPage, ByRef simp_gfx As XGraphics, ByVal prntSLtext As String)
        'Print a symbol----------------------------------------------------
        Dim stringsize As XSize 'stringsize is the length of the string to be written as a symbol
        stringsize = simp_gfx.MeasureString(prntSLtext, regSLFont)
        simp_dispYLOC = Math.Max(simp_dispYLOC, dispTopMarg + 15)
        simp_dispXLOC = Math.Max(simp_dispXLOC, dispLeftMarg + 0.062 * inch)

        If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
            simp_dispYLOC = dispTopMarg + 5
            Call simpAddpage(simpdoc, simppage, simp_gfx)
        End If


        If simp_dispXLOC + stringsize.Width + stringSPsize.Width < dispallowedL + dispLeftMarg Then 'if the length is within the right allowed margin
            simp_gfx.DrawString(prntSLtext, regSLFont, XBrushes.Black, simp_dispXLOC, (simp_dispYLOC))
            simp_dispXLOC = simp_dispXLOC + stringsize.Width
        Else
            simp_dispYLOC = simp_dispYLOC + dY
            If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Call Addpage(simpdoc, simppage, simp_gfx)
                simp_dispYLOC = dispTopMarg + 15
            End If
            simp_dispXLOC = dispLeftMarg + 0.062 * inch
            simp_gfx.DrawString(prntSLtext, regSLFont, XBrushes.Black, simp_dispXLOC, (simp_dispYLOC))
            simp_dispXLOC = simp_dispXLOC + stringsize.Width

        End If
    End Sub

#End Region

End Class
