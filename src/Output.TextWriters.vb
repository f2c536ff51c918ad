Imports System.Data.OleDb
Imports System.Management
Imports System.Net.WebRequestMethods
Imports System.Runtime.InteropServices
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts

Partial Public Class Output
    Inherits Form

    ''' <summary>
    ''' Moves to the start of a line n lines down, or onto a new page if those n lines would pass
    ''' the bottom limit (dispallowedH + dispTopMarg - 15).
    ''' </summary>
    Public Sub NewLine(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, Optional ByVal n As Integer = 1)
        ' X always returns to the left margin plus a 0.062 inch indent, even when no page break
        ' happens.
        dispXLOC = dispLeftmarg + 0.062 * inch 'start at left marg
        ' For example, with dY = 12 and n = 2 the test is made 24 units below the current line.
        If dispYLOC + (n * dY) > dispallowedH + dispTopMarg - 15 Then
            NewPage()
            Addpage(doc, page, gfx)
        Else
            For i As Integer = 1 To n
                dispYLOC = dispYLOC + dY
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same bottom test as NewLine, but Y is left unchanged when the lines fit.
    ''' </summary>
    Public Sub CheckLine(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal n As Integer)
        'checks if the line will go off the page
        If dispYLOC + (n * dY) > dispallowedH + dispTopMarg - 15 Then
            NewPage()
            Addpage(doc, page, gfx)
        End If
    End Sub

    ''' <summary>
    ''' Subtracts the same 0.062 inch that the margin resets add, so n is taken as a position that
    ''' already includes that indent.
    ''' </summary>
    Public Sub shift_x(ByVal n As Integer)
        dispXLOC = n - 0.062 * inch
    End Sub

    ''' <summary>
    ''' Draws a filled triangle with a 4-unit base centred on (Xarrow, YArrow) and its tip 4 units
    ''' away in the given direction; any other direc value draws nothing.
    ''' </summary>
    Public Sub draw_arrow(ByRef gfx As XGraphics, ByVal Xarrow As Single, ByRef YArrow As Single, ByRef direc As String)
        If direc = "up" Then
            Dim P1 As New XPoint(Xarrow + 2, YArrow)
            Dim P2 As New XPoint(Xarrow - 2, YArrow)
            Dim P3 As New XPoint(Xarrow, YArrow - 4)
            Dim points() As XPoint = {P1, P2, P3}
            gfx.DrawPolygon(XBrushes.Black, points, XFillMode.Alternate)
        ElseIf direc = "right" Then
            Dim P1 As New XPoint(Xarrow, YArrow + 2)
            Dim P2 As New XPoint(Xarrow, YArrow - 2)
            Dim P3 As New XPoint(Xarrow + 4, YArrow)
            Dim points() As XPoint = {P1, P2, P3}
            gfx.DrawPolygon(XBrushes.Black, points, XFillMode.Alternate)
        ElseIf direc = "left" Then
            Dim P1 As New XPoint(Xarrow, YArrow + 2)
            Dim P2 As New XPoint(Xarrow, YArrow - 2)
            Dim P3 As New XPoint(Xarrow - 4, YArrow)
            Dim points() As XPoint = {P1, P2, P3}
            gfx.DrawPolygon(XBrushes.Black, points, XFillMode.Alternate)

        ElseIf direc = "down" Then
            Dim P1 As New XPoint(Xarrow + 2, YArrow)
            Dim P2 As New XPoint(Xarrow - 2, YArrow)
            Dim P3 As New XPoint(Xarrow, YArrow + 4)
            Dim points() As XPoint = {P1, P2, P3}
            gfx.DrawPolygon(XBrushes.Black, points, XFillMode.Alternate)
        End If

    End Sub

    ''' <summary>
    ''' Draws the radical from XLOC using dispYLOC as the baseline; the YLOC argument plays no part
    ''' in the geometry.
    ''' </summary>
    Public Sub draw_sqrt(ByRef gfx As XGraphics, ByVal XLOC As Single, ByRef YLOC As Single, ByVal sWidth As Single, ByRef sHeight As Single)

        ' sHeight is ByRef, so the caller's value is also scaled to 80%.
        sHeight = 0.8 * sHeight

        Dim shim As XSize = gfx.MeasureString(".", regFont)
        ' tickx holds the x coordinate where the tick starts.
        Dim tickx As Single = XLOC
        ' For example, with sHeight 10 (scaled to 8) and dispYLOC 100, the tick starts at y 96,
        ' drops to 100 and rises to 92.
        Dim y2 As Double = dispYLOC - 0.5 * sHeight
        Dim x1 As Double = XLOC + 0.5 * sq_offset
        Dim y3 As Integer = dispYLOC

        Dim x2 As Single = XLOC + sq_offset
        Dim y4 As Single = dispYLOC - sHeight

        ' The overbar runs two dot widths past the text, matching the offset in reg_sqrt and the
        ' advance made after it.
        Dim x4 As Double = x2 + sWidth + 2 * shim.Width
        Dim y5 As Single = y4

        gfx.DrawLine(TablePen2, tickx, y2, x1, y3)
        gfx.DrawLine(TablePen2, x1, y3, x2, y4)
        gfx.DrawLine(TablePen2, x2, y4, x4, y5)

    End Sub


    ''' <summary>
    ''' Regular text: a single line when the whole string fits, otherwise word by word with
    ''' wrapping.
    ''' </summary>
    Public Sub reg(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal prnttext As String)
        'Sub is for printing only regular text

        Dim regsize As XSize = gfx.MeasureString(prnttext, regFont)

        'check if YLOC is in the margin
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)

        'check if dispXLoc is in the margin
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        'check if we are below the bottom margin
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            ' After an overflow on entry Y restarts at top + 5, but after a mid-text wrap it
            ' restarts at top + 15.
            dispYLOC = dispTopMarg + 5
            Addpage(doc, page, gfx)
        End If
        'check if entire paragraph will fit on the existing line
        If dispXLOC + regsize.Width < dispallowedL + dispLeftMarg Then
            ' Consecutive spaces give empty entries; each one still moves X by one dot width here,
            ' or by dX in the wrap path.
            Dim txtArray() As String = prnttext.Split(" ")
            For i As Integer = 0 To txtArray.Length - 1
                ' Only this path turns "ϕ" into the symbol font; in the wrap path it is drawn with
                ' regFont like any other word.
                If txtArray(i) = "ϕ" Then
                    symb(doc, page, gfx, "f")
                    ' symb has already advanced by the glyph width; this adds a dot-width gap in
                    ' the symbol font.
                    Dim symSize As XSize = gfx.MeasureString(".", regSLFont)
                    dispXLOC = dispXLOC + symSize.Width
                Else
                    gfx.DrawString(txtArray(i), regFont, XBrushes.Black, dispXLOC, dispYLOC)
                    ' The width of a trailing "." stands in for the space between words.
                    Dim tempsize As XSize = gfx.MeasureString(txtArray(i) + ".", regFont)
                    dispXLOC = dispXLOC + tempsize.Width
                End If

            Next
        Else
            Dim textArray() As String = prnttext.Split(" ")
            For i As Integer = 0 To textArray.Count - 1
                regsize = gfx.MeasureString(textArray(i), regFont)
                If dispXLOC + regsize.Width < dispallowedL + dispLeftMarg Then
                    gfx.DrawString(textArray(i), regFont, XBrushes.Black, dispXLOC, dispYLOC)
                    dispXLOC = dispXLOC + (dX + regsize.Width)
                Else
                    ' A word wider than a whole line is still drawn on the new line; words are
                    ' never split.
                    dispYLOC = dispYLOC + dY
                    If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                        Addpage(doc, page, gfx)
                        dispYLOC = dispTopMarg + 15
                    End If
                    dispXLOC = dispLeftMarg + 0.062 * inch
                    gfx.DrawString(textArray(i), regFont, XBrushes.Black, dispXLOC, dispYLOC)
                    dispXLOC = dispXLOC + (dX + regsize.Width)
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Same layout as reg, but widths come from regFont while drawing uses regSPFont, so spacing
    ''' follows regular-size text.
    ''' </summary>
    Public Sub substyle(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal prnttext As String)
        'Sub is for printing only subscript text

        Dim regsize As XSize = gfx.MeasureString(prnttext, regFont)

        'check if YLOC is in the margin
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)

        'check if dispXLoc is in the margin
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        'check if we are below the bottom margin
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Addpage(doc, page, gfx)
        End If
        'check if entire paragraph will fit on the existing line
        If dispXLOC + regsize.Width < dispallowedL + dispLeftMarg Then
            Dim txtArray() As String = prnttext.Split(" ")
            For i As Integer = 0 To txtArray.Length - 1
                If txtArray(i) = "ϕ" Then
                    symb(doc, page, gfx, "f")
                    Dim symSize As XSize = gfx.MeasureString(".", regSLFont)
                    dispXLOC = dispXLOC + symSize.Width
                Else
                    ' Lowered by a fifth of the regular text height, rounded by CInt; for example,
                    ' height 15 gives 3.
                    gfx.DrawString(txtArray(i), regSPFont, XBrushes.Black, dispXLOC, dispYLOC + CInt(regsize.Height / 5))
                    Dim tempsize As XSize = gfx.MeasureString(txtArray(i) + ".", regFont)
                    dispXLOC = dispXLOC + tempsize.Width
                End If

            Next
        Else
            Dim textArray() As String = prnttext.Split(" ")
            For i As Integer = 0 To textArray.Count - 1
                regsize = gfx.MeasureString(textArray(i), regFont)
                If dispXLOC + regsize.Width < dispallowedL + dispLeftMarg Then
                    gfx.DrawString(textArray(i), regSPFont, XBrushes.Black, dispXLOC, dispYLOC + CInt(regsize.Height / 5))
                    dispXLOC = dispXLOC + (dX + regsize.Width)
                Else
                    dispYLOC = dispYLOC + dY
                    If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                        Addpage(doc, page, gfx)
                        dispYLOC = dispTopMarg + 15
                    End If
                    dispXLOC = dispLeftMarg + 0.062 * inch
                    gfx.DrawString(textArray(i), regSPFont, XBrushes.Black, dispXLOC, dispYLOC + CInt(regsize.Height / 5))
                    dispXLOC = dispXLOC + (dX + regsize.Width)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' No top or left margin clamp is applied here, unlike the other text routines.
    ''' </summary>
    Public Sub reg_sqrt(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal prnttext As String)
        'this routine builds a sqrt sign
        Dim regsize As XSize = gfx.MeasureString(prnttext, regFont)
        Dim shim As XSize = gfx.MeasureString(".", regFont)
        'check if we are below the bottom margin
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Addpage(doc, page, gfx)
        End If

        'check if sq root can fit on existing line
        If dispXLOC + sq_offset + regsize.Width > dispallowedL + dispLeftMarg Then
            ' The wrap returns to dispLeftMarg without the 0.062 inch indent, and goes on a new page
            ' past the bottom limit.
            dispXLOC = dispLeftMarg
            dispYLOC = dispYLOC + dY
            If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Addpage(doc, page, gfx)
                dispYLOC = dispTopMarg + 15
            End If
        End If


        ' The text starts one dot width past the radical's top corner so it sits under the
        ' overbar.
        gfx.DrawString(prnttext, regFont, XBrushes.Black, dispXLOC + sq_offset + shim.Width, dispYLOC)
        'Draw the sq_root symbol
        draw_sqrt(gfx, dispXLOC, dispYLOC, regsize.Width, regsize.Height)

        ' Advances to the end of the overbar drawn by draw_sqrt.
        dispXLOC = dispXLOC + sq_offset + regsize.Width + 2 * shim.Width

    End Sub

    Public Sub bold(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal prnttext As String)
        'Sub is for printing only bold text

        Dim boldsize As XSize = gfx.MeasureString(prnttext, regFont_BL)

        'check if YLOC is in the margins
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)

        'check if dispXLoc is in the margins
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        'check if we are below the bottom margin
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Addpage(doc, page, gfx)
        End If

        'check if entire paragraph will fit on the existing line
        If dispXLOC + boldsize.Width < dispallowedL + dispLeftMarg Then

            Dim txtArray() As String = prnttext.Split(" ")
            For i As Integer = 0 To txtArray.Length - 1
                If txtArray(i) = "ϕ" Then
                    boldsymb(doc, page, gfx, "f")
                    ' The gap after a bold "ϕ" is the width of "ϕ" in the bold symbol font, not a
                    ' dot width.
                    Dim symSize As XSize = gfx.MeasureString(txtArray(i), regSLFont_BL)
                    dispXLOC = dispXLOC + symSize.Width
                Else
                    gfx.DrawString(txtArray(i), regFont_BL, XBrushes.Black, dispXLOC, dispYLOC)
                    Dim tempsize As XSize = gfx.MeasureString(txtArray(i) + ".", regFont_BL)
                    dispXLOC = dispXLOC + tempsize.Width
                End If

            Next
        Else
            Dim textArray() As String = prnttext.Split(" ")
            For i As Integer = 0 To textArray.Count - 1
                boldsize = gfx.MeasureString(textArray(i), regFont_BL)
                If dispXLOC + boldsize.Width < dispallowedL + dispLeftMarg Then
                    gfx.DrawString(textArray(i), regFont_BL, XBrushes.Black, dispXLOC, dispYLOC)
                    dispXLOC = dispXLOC + (dX + boldsize.Width)
                Else
                    dispYLOC = dispYLOC + dY
                    If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                        Addpage(doc, page, gfx)
                        dispYLOC = dispTopMarg + 15
                    End If
                    dispXLOC = dispLeftMarg + 0.062 * inch
                    gfx.DrawString(textArray(i), regFont_BL, XBrushes.Black, dispXLOC, dispYLOC)
                    dispXLOC = dispXLOC + (dX + boldsize.Width)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Underlined text is never wrapped: the whole string is drawn in one call, and X advances by
    ''' its full width.
    ''' </summary>
    Public Sub under(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal prnttext As String)
        'Sub is for printing only underlined text

        Dim undersize As XSize = gfx.MeasureString(prnttext, regFont_UL)

        'check if YLOC is in the margins
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)

        'check if dispXLoc is in the margins
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        'check if we are below the bottom margin
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Addpage(doc, page, gfx)
        End If

        gfx.DrawString(prnttext, regFont_UL, XBrushes.Black, dispXLOC, dispYLOC)
        dispXLOC = dispXLOC + undersize.Width

    End Sub

    Public Sub symb(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal prntSLtext As String)
        'Sub is for printing only symbols

        Dim SLsize As XSize = gfx.MeasureString(prntSLtext, regSLFont)

        'check if YLOC is in the margins
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)

        'check if dispXLoc is in the margins
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        'check if we are below the bottom margin
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Addpage(doc, page, gfx)
        End If
        'check if entire paragraph will fit on the existing line
        If dispXLOC + SLsize.Width + stringSPsize.Width < dispallowedL + dispLeftMarg Then
            gfx.DrawString(prntSLtext, regSLFont, XBrushes.Black, dispXLOC, dispYLOC)
            ' No gap is added after the symbol; callers add their own.
            dispXLOC = dispXLOC + SLsize.Width
        Else
            Dim textArray() As String = prntSLtext.Split(" ")
            For i As Integer = 0 To textArray.Count - 1
                SLsize = gfx.MeasureString(textArray(i), regSLFont)
                If dispXLOC + SLsize.Width < dispallowedL + dispLeftMarg Then
                    gfx.DrawString(textArray(i), regSLFont, XBrushes.Black, dispXLOC, dispYLOC)
                    dispXLOC = dispXLOC + (dX + SLsize.Width)
                Else
                    dispYLOC = dispYLOC + dY
                    If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                        Addpage(doc, page, gfx)
                        dispYLOC = dispTopMarg + 15
                    End If
                    dispXLOC = dispLeftMarg + 0.062 * inch
                    gfx.DrawString(textArray(i), regSLFont, XBrushes.Black, dispXLOC, dispYLOC)
                    dispXLOC = dispXLOC + (dX + SLsize.Width)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Bold symbols are never wrapped or split.
    ''' </summary>
    Public Sub boldsymb(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal prnttext As String)
        'Sub is for printing only bold symbols


        Dim boldsymbsize As XSize = gfx.MeasureString(prnttext, regSLFont_BL)

        'check if YLOC is in the margin
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)

        'check if dispXLoc is in the margin
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        'check if we are below the bottom margin
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Addpage(doc, page, gfx)
        End If

        gfx.DrawString(prnttext, regSLFont_BL, XBrushes.Black, dispXLOC, dispYLOC)
        dispXLOC = dispXLOC + boldsymbsize.Width

    End Sub

    ''' <summary>
    ''' boldsymb on the simplified report.
    ''' </summary>
    Public Sub simp_boldsymb(ByRef simpdoc As Object, ByRef simppage As Object, ByRef simp_gfx As XGraphics, ByVal prnttext As String)
        Dim boldsymbsize As XSize = simp_gfx.MeasureString(prnttext, regSLFont_BL)
        simp_dispYLOC = Math.Max(simp_dispYLOC, dispTopMarg + 15)
        simp_dispXLOC = Math.Max(simp_dispXLOC, dispLeftMarg + 0.062 * inch)
        If simp_dispYLOC > dispallowedH + dispTopMarg - 15 Then
            simp_dispYLOC = dispTopMarg + 5
            simpAddpage(simpdoc, simppage, simp_gfx)
        End If
        simp_gfx.DrawString(prnttext, regSLFont_BL, XBrushes.Black, simp_dispXLOC, simp_dispYLOC)
        simp_dispXLOC = simp_dispXLOC + boldsymbsize.Width
    End Sub

    Public Sub symbsubreg(ByRef doc As Object, ByRef page As Object, ByRef gfx As XGraphics, ByVal prntSLtext As String, ByVal prntSBtext As String)
        'This routine prints a symbol with a subscript (regular typeface)

        'spaces in the symbol text become "@" and are skipped; the subscript is printed after the symbol text
        Dim SLsize, SPsize, regsize As XSize

        SLsize = gfx.MeasureString(prntSLtext, regSLFont)
        SPsize = gfx.MeasureString(prntSBtext, regSPFont)
        regsize = gfx.MeasureString(".", regFont)

        'check if YLOC is in the margin
        dispYLOC = Math.Max(dispYLOC, dispTopMarg + 15)

        'check if dispXLoc is in the margin
        dispXLOC = Math.Max(dispXLOC, dispLeftMarg + 0.062 * inch)

        'check if we are below the bottom margin
        If dispYLOC > dispallowedH + dispTopMarg - 15 Then
            dispYLOC = dispTopMarg + 5
            Addpage(doc, page, gfx)
        End If

        'check if entire paragraph will fit on the existing line
        Dim spacedtext As String
        ' A literal "@" in the symbol text is treated the same as a space: it is skipped and X
        ' advances by one dot width.
        spacedtext = Replace(prntSLtext, " ", "@")

        ' The subscript width is included, so symbol and subscript stay together on one line.
        If dispXLOC + SLsize.Width + SPsize.Width < dispallowedL + dispLeftMarg Then
            For Each c As Char In spacedtext.ToCharArray
                If c = "@" Then
                    dispXLOC = dispXLOC + regsize.Width
                ElseIf c = "ϕ" Then
                    ' "ϕ" and "Ψ" are printed through symb as "f" and "Y" in the symbol font.
                    symb(doc, page, gfx, "f")
                    Dim symSize As XSize = gfx.MeasureString("", regSLFont)
                    dispXLOC = dispXLOC + symSize.Width
                ElseIf c = "Ψ" Then
                    symb(doc, page, gfx, "Y")
                    Dim symSize As XSize = gfx.MeasureString("", regSLFont)
                    dispXLOC = dispXLOC + symSize.Width
                Else
                    ' Characters are drawn one at a time so each one can be checked for the mapped
                    ' symbols.
                    gfx.DrawString(c, regSLFont, XBrushes.Black, dispXLOC, dispYLOC)
                    Dim tempsize As XSize = gfx.MeasureString(c, regSLFont)
                    dispXLOC = dispXLOC + tempsize.Width
                End If
            Next
            'prints subscript
            gfx.DrawString(prntSBtext, regSPFont, XBrushes.Black, dispXLOC, dispYLOC + CInt(SLsize.Height / 5))
            ' A dot-width gap follows the subscript here; the wrap path adds none.
            dispXLOC = dispXLOC + (SPsize.Width + regsize.Width)
        Else
            'here we are going to the next line to place the symbol text
            dispYLOC = dispYLOC + dY
            If dispYLOC > dispallowedH + dispTopMarg - 15 Then
                Addpage(doc, page, gfx)
                dispYLOC = dispTopMarg + 15
            End If

            dispXLOC = dispLeftMarg + 0.062 * inch
            ' On a wrapped line the symbol text is drawn whole, without the "@", "ϕ" and "Ψ"
            ' handling.
            gfx.DrawString(prntSLtext, regSLFont, XBrushes.Black, dispXLOC, dispYLOC)
            dispXLOC = dispXLOC + SLsize.Width

            'prints subscript
            gfx.DrawString(prntSBtext, regSPFont, XBrushes.Black, dispXLOC, dispYLOC + CInt(SLsize.Height / 5))
            dispXLOC = dispXLOC + SPsize.Width

        End If

    End Sub
End Class
