Public Class StartTests
    <Fact>
    Public Sub Form1_LoadDrawsEveryAnchorOfTheDefaultArrangement()
        Dim f = WindowsApplication1.My.MyProject.Forms.Form1
        f.Grid_Combo.Text = "Grid"
        f.AnchorNo_Box.Text = "0"
        f.Text1_Validating(f.AnchorNo_Box, EventArgs.Empty)
        f.Form1_Load(f, EventArgs.Empty)
        Dim pic = TryCast(f.Arrange_Picture.Image, Bitmap)
        Assert.NotNull(pic)
        ' the dots are centred from the bottom-left anchor (A1XLOC, A1YLOC) at NSCOL, NSROW pixels apart
        Dim v = Function(name As String) CSng(GetType(Form1).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
        For i = 0 To v("NROW1") - 1
            For j = 0 To v("NCOL1") - 1
                Dim dot = pic.GetPixel(v("A1XLOC") + j * v("NSCOL"), v("A1YLOC") - i * v("NSROW"))
                Assert.True(dot.GetBrightness() < 0.2, $"no anchor drawn in row {i + 1}, column {j + 1}")
            Next
        Next
    End Sub
End Class
