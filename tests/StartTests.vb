''' <summary>
''' Starts the program in two ways. First, Form1_Load runs on the shared form after its anchor count
''' is cleared, and the test checks that the pixel at each anchor position of the default
''' arrangement is dark. Second, the built program is launched under mono from a temp folder whose
''' name begins like the report files. That test checks the old report PDF is deleted while a user's
''' other PDF stays.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Form1_LoadDrawsEveryAnchorOfTheDefaultArrangement()
        Dim f = WindowsApplication1.My.MyProject.Forms.Form1
        f.Grid_Combo.Text = "Grid"
        ' A count of 0 resets the layout first, so the drawing comes from Form1_Load's own
        ' defaults rather than from an earlier test.
        f.AnchorNo_Box.Text = "0"
        f.AnchorNo_Box_Validating(f.AnchorNo_Box, EventArgs.Empty)
        f.Form1_Load(f, EventArgs.Empty)
        Dim pic = TryCast(f.Arrange_Picture.Image, Bitmap)
        Assert.NotNull(pic)
        ' the dots are centred from the bottom-left anchor (A1XLOC, A1YLOC) at NSCOL, NSROW pixels apart
        Dim v = Function(name As String) CSng(GetType(Form1).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
        For i = 0 To v("NROW1") - 1
            For j = 0 To v("NCOL1") - 1
                Dim dot = pic.GetPixel(v("A1XLOC") + j * v("NSCOL"), v("A1YLOC") - i * v("NSROW"))
                ' A brightness under 0.2 counts as a drawn dot.
                Assert.True(dot.GetBrightness() < 0.2, $"no anchor drawn in row {i + 1}, column {j + 1}")
            Next
        Next
    End Sub

    <Fact>
    Public Sub StartDeletesOnlyOldReportsFromAProgramFolderNamedAfterIt()
        ' the program installed in "Quick Anchor ..." with a user's own PDF beside it, started on its own
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "Quick Anchor " & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        ' Copies the test's build output so the program runs from the new folder.
        For Each f In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            IO.File.Copy(f, IO.Path.Combine(dir, IO.Path.GetFileName(f)))
        Next
        Dim report = IO.Path.Combine(dir, "Quick Anchor Report 1.pdf"), own = IO.Path.Combine(dir, "notes.pdf")
        IO.File.WriteAllText(report, "") : IO.File.WriteAllText(own, "")
        Using p = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(dir, "WindowsApplication1.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = dir})
            Dim t = Stopwatch.StartNew()
            ' Waits up to 60 seconds for the report to vanish, then one second more so any further
            ' deletion can happen before the process is killed.
            While IO.File.Exists(report) And t.Elapsed.TotalSeconds < 60
                Threading.Thread.Sleep(200)
            End While
            Threading.Thread.Sleep(1000)
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        End Using
        ' Both results are read before the folder is deleted, so the assertions do not depend on
        ' the cleanup.
        Dim stale = IO.File.Exists(report), kept = IO.File.Exists(own)
        IO.Directory.Delete(dir, True)
        Assert.False(stale)
        Assert.True(kept)
    End Sub
End Class
