Imports System.Reflection

Public Class ReportTests
    ' The 2 x 2 headed bolt group under tension, moment and shear (ACI 318-14, SDC B) run from the
    ' Run button in the test's own licensed state; then the result row's report button is clicked.
    Private Shared Function RunAndClickReport(buttonText As String) As Output
        Dim f = WindowsApplication1.My.MyProject.Forms
        RunTests.SetUp("Headed Bolt")
        appPath = AppDomain.CurrentDomain.BaseDirectory
        f.Form1.AnalysisToolStripButton.PerformClick()
        Dim report = f.ResultPanel.QresultMain_Panel.Controls.OfType(Of Button)().First(Function(b) b.Text = buttonText)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(report, {EventArgs.Empty})
        Return f.Output
    End Function

    Private Shared Function PdfText(pdf As String, pageNo As Integer) As String
        Using p = Process.Start(New ProcessStartInfo("pdftotext", "-f " & pageNo & " -l " & pageNo & " """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

    <Fact>
    Public Sub ReportButtonSavesBothReportsOnNumberedPagesAndOpensTheViewer()
        Dim viewer = RunAndClickReport("Detailed")
        Assert.Contains("Quick Anchor", filename)
        Assert.Contains("Quick Anchor", simpfilename)
        Assert.True(prntpagenumber > 1)
        For i = 1 To prntpagenumber
            Assert.Contains("Page " & i & " of " & prntpagenumber, PdfText(filename, i))
        Next
        Assert.Contains("PROJECT INFORMATION", PdfText(filename, 1))
        Assert.Contains("SUMMARY OF STRENGTH CALCULATIONS", PdfText(filename, prntpagenumber))
        Assert.Contains("SUMMARY OF UTILIZATION RATIOS", PdfText(simpfilename, 1))
        Assert.True(viewer.Visible)
        Assert.Equal("Page 1 of " & prntpagenumber, viewer.Label1.Text)
        Assert.True(viewer.NextButton.Visible And Not viewer.simp_NextButton.Visible)
        viewer.Close()
    End Sub

    <Fact>
    Public Sub ViewerNextAndLastMoveToTheirPage()
        Dim viewer = RunAndClickReport("Detailed")
        viewer.NextButton.PerformClick()
        Assert.Equal(2, disppagenumber)
        Assert.Equal("Page 2 of " & prntpagenumber, viewer.Label1.Text)
        viewer.LastIconButton.PerformClick()
        Assert.Equal(prntpagenumber, disppagenumber)
        viewer.SimpleOutputButton.PerformClick()
        Assert.Equal("Page 1 of " & simp_prntpagenumber, viewer.Label2.Text)
        viewer.Close()
    End Sub

    <Fact>
    Public Sub ReportEmbedsTheTypefacePickedInTheFontDialog()
        Dim f = WindowsApplication1.My.MyProject.Forms
        ' OnApply raises the dialog's Apply event, as its Apply button does (OK calls the same handler).
        Dim apply = GetType(FontDialog).GetMethod("OnApply", BindingFlags.NonPublic Or BindingFlags.Instance)
        f.Form1.FontDialog1.Font = New Font("Liberation Mono", 11)
        apply.Invoke(f.Form1.FontDialog1, {EventArgs.Empty})
        Try
            RunAndClickReport("Detailed").Close()
            For Each pdf In {filename, simpfilename}
                Using p = Process.Start(New ProcessStartInfo("pdffonts", """" & pdf & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Assert.Contains("+Liberation Mono", p.StandardOutput.ReadToEnd())
                End Using
            Next
        Finally
            f.Form1.FontDialog1.Font = New Font("Times New Roman", 11)
            apply.Invoke(f.Form1.FontDialog1, {EventArgs.Empty})
        End Try
    End Sub

    ' The writers called directly on a fresh report, as a run starts it (Form1's Run calls NewReports).
    <Fact>
    Public Sub WritersWrapAndStartANewPageInsteadOfLosingOrOverprintingText()
        Dim o = WindowsApplication1.My.MyProject.Forms.Output
        o.NewReports()
        ' Text and subscript too wide for the rest of the line go on the next line.
        Dim y = dispYLOC
        dispXLOC = dispLeftMarg + dispallowedL - 10
        o.regsubreg(doc, page, gfx, "Abc", "xyz")
        Assert.True(dispYLOC > y)
        ' Trailing text under a root sign advances X by its width in the regular font it is drawn in.
        dispXLOC = 200
        o.regsubreg_sqrt2(doc, page, gfx, "f", "c", "")
        Dim x = dispXLOC
        dispXLOC = 200
        o.regsubreg_sqrt2(doc, page, gfx, "f", "c", "WWWW")
        Dim w = gfx.MeasureString("WWWW", o.regFont).Width
        Assert.InRange(dispXLOC - x, w - 1, w + 1)
        ' Each simplified writer past the bottom limit, and bold text wrapping off the last line,
        ' starts a new page.
        Dim bottom = dispallowedH + dispTopMarg - 15
        For Each write As Action In {Sub() o.simp_reg(simpdoc, simppage, simp_gfx, "Alpha"), Sub() o.simp_bold(simpdoc, simppage, simp_gfx, "Beta"), Sub() o.simp_symb(simpdoc, simppage, simp_gfx, "f")}
            simp_dispYLOC = bottom + 1
            write()
        Next
        simp_dispYLOC = bottom
        simp_dispXLOC = dispLeftMarg + dispallowedL - 20
        o.simp_bold(simpdoc, simppage, simp_gfx, "Gamma Delta")
        Assert.Equal(5, simpdoc.PageCount)
        Assert.True(simp_dispYLOC <= bottom)
    End Sub
End Class
