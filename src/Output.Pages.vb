' Builds the two PDF reports of a run (detailed and simplified), numbers their pages, saves them,
' and then shows and prints them from this form. NewReports sets the Letter layout fields and
' opens both documents, and the checks then write into them. SaveReports must run next: it stamps
' page numbers, saves each file under a new id, and records each report's page count. The viewer
' and print handlers use only those saved files and counts. They render pages through pdftoppm,
' and the current page of each report is kept in disppagenumber or simp_disppagenumber.
Imports System
Imports System.Drawing.Printing
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf


Partial Public Class Output
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stamps a "Page x of n" label on the document's pages, walking them by index and replacing
    ''' the page and graphics references the caller passes in.
    ''' </summary>
    Public Sub writePageNo(ByRef doc, ByRef page, ByRef gfx)
        gfx.Dispose()
        Dim num As String = doc.Pages.Count.ToString
        Dim i As Object
        For i = 0 To doc.Pages.Count - 1
            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Presentation)
            page = doc.Pages(i)
            Dim pageNum As String = i.ToString
            If i = 0 Then
                ' The label for index 0 shows the total count rather than 0.
                pageNum = doc.Pages.Count.ToString
            End If
            Dim st As String = "Page " + pageNum + " of " + num
            ' The label is right-aligned to bodyright by subtracting its measured width. It sits
            ' 0.26 inch below the body's bottom: with inch = 96, y = 72 + 912 + 24.96 = 1008.96.
            Dim sizepage As XSize = gfx.MeasureString(st, regFont)
            gfx.DrawString(st, regFont, XBrushes.Black, bodyright - sizepage.Width, dispTopMarg + dispallowedH + 0.26 * inch)
            gfx.Dispose()
        Next i
        gfx.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the company line at the left margin and a "Page n of " label near the right edge, both
    ''' 10 units below the bottom margin (1056 - 72 + 10 = 994).
    ''' </summary>
    Private Sub FooterDisplay(ByVal footergraph As XGraphics, ByVal number As Integer)
        Dim xfoot As Integer
        ' Two-digit page numbers are wider, so the label starts further left. With a 72 right
        ' margin, the x position is 744 - 75 = 669 for pages 1 to 9 and 744 - 84 = 660 from page
        ' 10.
        If number < 10 Then
            xfoot = 75
        Else
            xfoot = 84
        End If
        footergraph.DrawString("Sample Structural Consultants Inc. | 100 Main Street, Springfield, ST 00000", HFFont, blackBrush, dispLeftMarg, 1056 - dispBotMarg + 10)
        footergraph.DrawString("Page " & number & " of ", HFFont, blackBrush, 816 - dispRightMarg - xfoot, 1056 - dispBotMarg + 10)
    End Sub

    Private Sub simp_FooterDisplay(ByVal footergraph As XGraphics, ByVal number As Integer)
        Dim xfoot As Integer
        If number < 10 Then
            xfoot = 75
        Else
            xfoot = 84
        End If
        footergraph.DrawString("Sample Structural Consultants Inc. | 100 Main Street, Springfield, ST 00000", HFFont, blackBrush, dispLeftMarg, 1056 - dispBotMarg + 10)
        footergraph.DrawString("Page " & number & " of ", HFFont, blackBrush, 816 - dispRightMarg - xfoot, 1056 - dispBotMarg + 10)
    End Sub


    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' The report fonts are made with each Output, so PDFsharp gets its font resolver first.
    ''' </summary>
    Shared Sub New()
        ReportFontResolver.Register()
    End Sub

    ''' <summary>
    ''' Starts a new Letter page on doc, its graphics in 1/96 inch (816 x 1056, as FooterDisplay
    ''' assumes), with the footer.
    ''' </summary>
    Public Sub Addpage(ByRef doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics)
        ' The previous page's graphics are disposed before the next page is added, so only one
        ' drawing context stays open per document.
        If gfx IsNot Nothing Then gfx.Dispose()
        page = doc.AddPage()
        page.Size = PageSize.Letter
        gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Presentation)
        ' PageCount already includes the page just added, so the footer gets that page's 1-based
        ' number.
        FooterDisplay(gfx, doc.PageCount)
    End Sub

    Public Sub simpAddpage(ByRef simpdoc As PdfDocument, ByRef simppage As PdfPage, ByRef simp_gfx As XGraphics)
        If simp_gfx IsNot Nothing Then simp_gfx.Dispose()
        simppage = simpdoc.AddPage()
        simppage.Size = PageSize.Letter
        simp_gfx = XGraphics.FromPdfPage(simppage, XGraphicsUnit.Presentation)
        ' This works the same way as Addpage, but on the simplified document and its own footer
        ' routine.
        simp_FooterDisplay(simp_gfx, simpdoc.PageCount)
    End Sub

    ''' <summary>
    ''' Starts both reports of a run (called before the checks write them): the Letter page layout,
    ''' new documents with their first page, and the project information and inputs heading the
    ''' detailed report. Check_Strength starts the simplified report over with its own heading.
    ''' </summary>
    Public Sub NewReports()
        ' The page size and margins are in Presentation units (96 per inch), matching the 816 x
        ' 1056 Letter page. The margins are 72 each, which makes dispallowedL = 672, dispallowedH
        ' = 912 and bodyright = 744.
        inch = 96
        dispLeftMarg = 0.75 * inch
        dispRightMarg = 0.75 * inch
        dispTopMarg = 0.75 * inch
        dispBotMarg = 0.75 * inch
        dispallowedL = 816 - dispLeftMarg - dispRightMarg
        dispallowedH = 1056 - dispTopMarg - dispBotMarg
        bodyright = 816 - dispRightMarg
        sq_offset = 0.08 * inch
        doc = New PdfDocument
        simpdoc = New PdfDocument
        ' The graphics fields are cleared so that Addpage has no earlier context to dispose when a
        ' new run starts.
        gfx = Nothing
        simp_gfx = Nothing
        NewPage()
        ' The fields are passed ByRef, so Addpage leaves doc's new page and graphics in page and
        ' gfx for the writes that follow.
        Addpage(doc, page, gfx)
        simp_NewPage()
        simpAddpage(simpdoc, simppage, simp_gfx)

        bold(doc, page, gfx, "PROJECT INFORMATION")
        NewLine(doc, page, gfx, 2)
        For Each s As String In {"Project: " & pro9, "Company: " & comp9, "Prepared by: " & prep9, "Phone: " & phn9, "Email: " & email9}
            reg(doc, page, gfx, s)
            NewLine(doc, page, gfx)
        Next
        NewLine(doc, page, gfx)
        bold(doc, page, gfx, "INPUTS")
        NewLine(doc, page, gfx, 2)
        ' When indexb is greater than 3, the anchor is described by company, family and ESR.
        ' Otherwise the text selected in the anchor type combo is used.
        For Each s As String In {"Code: " & code & ", Seismic Design Category: " & SDCat,
                                 If(indexb > 3, "Anchor Family: " & company & ", " & family & ", " & ESR, "Anchor Type: " & AnchorProperties.AnchorType_Combo.Text),
                                 "Anchor diameter = " & D & " in, effective embedment depth = " & H & " in, Ase = " & Ase & " sq.in, futa = " & Futa & " psi, fy = " & Fy & " psi",
                                 "Concrete: f'c = " & Fc & " psi, member thickness = " & Hc & " in",
                                 "Arrangement: " & arrtype & ", " & N & " anchors, " & NROW & " rows x " & NCOL & " columns, spacing sx = " & SX & " in, sy = " & SY & " in",
                                 "Edge distances: left = " & CXLEFT & " in, right = " & CXRIGHT & " in, top = " & CYTOP & " in, bottom = " & CYBOTTOM & " in",
                                 "Base plate: " & PLX & " in x " & PLY & " in",
                                 "Factored loads: Nu = " & Nutot & " kips, Mux = " & Muxtot & " kip-in, Muy = " & Muytot & " kip-in, Vux = " & Vuxtot & " kips, Vuy = " & Vuytot & " kips, Tu = " & Tutot & " kip-in"}
            reg(doc, page, gfx, s)
            NewLine(doc, page, gfx)
        Next
    End Sub

    ''' <summary>
    ''' Numbers the pages of both reports and saves them in appPath under this run's ids; the viewer
    ''' reads them through filename/simpfilename and their page counts prntpagenumber/simp_prntpagenumber.
    ''' </summary>
    Public Sub SaveReports()
        ' Page numbers are stamped while both documents are still open, before saving.
        writePageNo(doc, page, gfx)
        writePageNo(simpdoc, simppage, simp_gfx)
        ' Each save raises the ids, so a later run writes new files instead of reusing the earlier
        ' names.
        filenameid = filenameid + 1
        simpfilenameid = simpfilenameid + 1
        filename = System.IO.Path.Combine(appPath, "Quick Anchor Report " & filenameid & ".pdf")
        simpfilename = System.IO.Path.Combine(appPath, "Quick Anchor Simplified Report " & simpfilenameid & ".pdf")
        ' The counts are taken here because ShowPage, the Last buttons and PrintReport rely on
        ' them, not on the documents.
        prntpagenumber = doc.PageCount
        simp_prntpagenumber = simpdoc.PageCount
        doc.Save(filename)
        simpdoc.Save(simpfilename)
    End Sub

    ''' <summary>
    ''' Renders page n of a saved report with pdftoppm (poppler-utils), scaled to the picture height.
    ''' </summary>
    Private Function PageImage(ByVal pdf As String, ByVal n As Integer) As Image
        ' The temporary name depends only on the process id, so every render overwrites the same
        ' PNG. pdftoppm with -singlefile appends ".png" to it.
        Dim png As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "report_page_" & Process.GetCurrentProcess().Id)
        ' The -f and -l options both take n, so only that page is rendered. The -scale-to option
        ' sizes the long side, which for a portrait Letter page is the height.
        Using p As Process = Process.Start(New ProcessStartInfo("pdftoppm", "-png -singlefile -f " & n & " -l " & n & " -scale-to " & PictureBox1.Height & " """ & pdf & """ """ & png & """") With {.UseShellExecute = False})
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("pdftoppm could not render page " & n & " of " & pdf)
        End Using
        ' The bytes are read into memory, so the returned Image does not hold the temporary file
        ' open for the next render.
        Return Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(png & ".png")))
    End Function

    ''' <summary>
    ''' Shows page n (kept within 1 to the page count) of the simplified or the detailed report.
    ''' </summary>
    Private Sub ShowPage(ByVal simp As Boolean, ByVal n As Integer)
        Dim count As Integer = If(simp, simp_prntpagenumber, prntpagenumber)
        ' The page number is clamped to the report's range. With count = 3, n = 0 gives 1 and n =
        ' 5 gives 3. With count = 0 the result is 1.
        n = Math.Max(1, Math.Min(n, count))
        ' The clamped page is stored, so Previous and Next step from the page actually shown.
        If simp Then simp_disppagenumber = n Else disppagenumber = n
        Dim lbl As Label = If(simp, Label2, Label1)
        lbl.Text = "Page " & n & " of " & count
        PictureBox1.Image = PageImage(If(simp, simpfilename, filename), n)
    End Sub

    ''' <summary>
    ''' Shows the simplified or the detailed set of buttons and page 1 of that report.
    ''' </summary>
    Private Sub ShowReport(ByVal simp As Boolean)
        ' Only one report's navigation buttons, print button and page label are visible at a time.
        ' Each set of handlers works on its own report.
        For Each c As Control In {simp_FirstButton, simp_PreviousButton, simp_NextButton, simp_LastButton, simp_PrintButton, simp_FirstIconButton, simp_PreviousIconButton, simp_NextIconButton, simp_LastIconButton, Label2}
            c.Visible = simp
        Next
        For Each c As Control In {FirstButton, PreviousButton, NextButton, LastButton, PrintButton, FirstIconButton, PreviousIconButton, NextIconButton, LastIconButton, Label1}
            c.Visible = Not simp
        Next
        ShowPage(simp, 1)
    End Sub

    ''' <summary>
    ''' Prints every page of a saved report, as its page image, on the printer the PrintDialog gives.
    ''' </summary>
    Private Sub PrintReport(ByVal pdf As String, ByVal count As Integer)
        Dim pd As New PrintDocument With {.DocumentName = System.IO.Path.GetFileName(pdf)}
        ' The lambda captures n and advances it once per page. With count = 2, page 1 sets n = 2
        ' and asks for more, then page 2 sets n = 3 and stops.
        Dim n As Integer = 1
        AddHandler pd.PrintPage, Sub(s As Object, e As PrintPageEventArgs)
                                     ' Each printed page is the PNG that pdftoppm renders at the
                                     ' viewer's height, stretched over the whole page bounds.
                                     e.Graphics.DrawImage(PageImage(pdf, n), e.PageBounds)
                                     n = n + 1
                                     e.HasMorePages = n <= count
                                 End Sub
        Using dlg As New PrintDialog With {.Document = pd, .UseEXDialog = True}
            ' If the dialog is cancelled, nothing is printed.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Try
                pd.Print()
            Catch ex As InvalidPrinterException
                ' Mono's dialog lets OK through with no printer installed; the printing system's
                ' own message tells the user so.
                MessageBox.Show(ex.Message, "Print")
            End Try
        End Using
    End Sub

    Private Sub SimpleOutputButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleOutputButton.Click
        ShowReport(True)
    End Sub

    Private Sub DetailedOutputButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailedOutputButton.Click
        ShowReport(False)
    End Sub

    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        PrintReport(filename, prntpagenumber)
    End Sub

    Private Sub simp_PrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles simp_PrintButton.Click
        PrintReport(simpfilename, simp_prntpagenumber)
    End Sub

    Private Sub FirstButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstButton.Click, FirstIconButton.Click
        ShowPage(False, 1)
    End Sub

    Private Sub PreviousButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousButton.Click, PreviousIconButton.Click
        ' Going back from page 1 asks for page 0, and ShowPage clamps that to 1.
        ShowPage(False, disppagenumber - 1)
    End Sub

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextButton.Click, NextIconButton.Click
        ' Going past the last page is clamped by ShowPage to the page count.
        ShowPage(False, disppagenumber + 1)
    End Sub

    Private Sub LastButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LastButton.Click, LastIconButton.Click
        ShowPage(False, prntpagenumber)
    End Sub

    Private Sub simp_FirstButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles simp_FirstButton.Click, simp_FirstIconButton.Click
        ShowPage(True, 1)
    End Sub

    Private Sub simp_PreviousButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles simp_PreviousButton.Click, simp_PreviousIconButton.Click
        ' The simplified report follows the same clamping as the detailed one, using its own
        ' current page and count.
        ShowPage(True, simp_disppagenumber - 1)
    End Sub

    Private Sub simp_NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles simp_NextButton.Click, simp_NextIconButton.Click
        ShowPage(True, simp_disppagenumber + 1)
    End Sub

    Private Sub simp_LastButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles simp_LastButton.Click, simp_LastIconButton.Click
        ShowPage(True, simp_prntpagenumber)
    End Sub

End Class
