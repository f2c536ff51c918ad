Imports System.Diagnostics

Public Class ReportTests
    ' Starts both reports as the run does, writes lines lines on each through the program's
    ' writers, and saves them in the test bin folder.
    Private Shared Sub WriteReports(lines As Integer)
        Dim o = WindowsApplication1.My.MyProject.Forms.Output
        appPath = AppDomain.CurrentDomain.BaseDirectory
        o.NewReports()
        For i = 1 To lines
            o.reg(doc, page, gfx, "Detailed line " & i)
            o.NewLine(doc, page, gfx)
            o.simp_reg(simpdoc, simppage, simp_gfx, "Simplified line " & i)
            o.simp_NewLine(simpdoc, simppage, simp_gfx)
        Next
        o.SaveReports()
    End Sub

    Private Shared Function PdfText(pdf As String, pageNo As Integer) As String
        Using p = Process.Start(New ProcessStartInfo("pdftotext", "-f " & pageNo & " -l " & pageNo & " """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

    <Fact>
    Public Sub EveryPageOfAReportIsNumbered()
        WriteReports(100)
        Assert.True(prntpagenumber > 1)
        Assert.Contains("Quick Anchor", filename)
        For i = 1 To prntpagenumber
            Assert.Contains("Page " & i & " of " & prntpagenumber, PdfText(filename, i))
        Next
    End Sub

    <Fact>
    Public Sub SimplifiedWritersPutTheirTextOnTheSimplifiedReport()
        Dim o = WindowsApplication1.My.MyProject.Forms.Output
        appPath = AppDomain.CurrentDomain.BaseDirectory
        o.NewReports()
        o.simp_regsubreg(simpdoc, simppage, simp_gfx, "Sub", "script")
        o.simp_regsupreg(simpdoc, simppage, simp_gfx, "Super", "power")
        o.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "Bold", "index")
        o.simp_boldsymb(simpdoc, simppage, simp_gfx, "W")
        o.SaveReports()
        Dim simpText = PdfText(simpfilename, 1).Replace(" ", "")
        For Each t As String In {"Subscript", "Superpower", "BoldindexW"}
            Assert.Contains(t, simpText)
        Next
        Assert.DoesNotContain("Subscript", PdfText(filename, 1).Replace(" ", ""))
    End Sub

    <Fact>
    Public Sub ViewerNextAndLastMoveToTheirPage()
        WriteReports(100)
        run_Done = True
        simprun_Done = False
        Using f As New Output
            f.Show()
            Application.DoEvents()
            Assert.Equal(1, disppagenumber)
            f.NextButton.PerformClick()
            Assert.Equal(2, disppagenumber)
            Assert.Equal("Page 2 of " & prntpagenumber, f.Label1.Text)
            f.LastIconButton.PerformClick()
            Assert.Equal(prntpagenumber, disppagenumber)
            Assert.NotNull(f.PictureBox1.Image)
        End Using
    End Sub
End Class
