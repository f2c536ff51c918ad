Public Class StartTests
    <Fact>
    Public Sub Form1_LoadDrawsTheArrangementFromTheDefaultInputs()
        Dim f = WindowsApplication1.My.MyProject.Forms.Form1
        f.Form1_Load(f, EventArgs.Empty)
        Dim pic = TryCast(f.Arrange_Picture.Image, Bitmap)
        Assert.NotNull(pic)
        Dim dark = 0
        For x = 0 To pic.Width - 1 Step 2
            For y = 0 To pic.Height - 1 Step 2
                If pic.GetPixel(x, y).GetBrightness() < 0.2 Then dark += 1
            Next
        Next
        Assert.True(dark > 0, "the drawing shows no anchor")
    End Sub
End Class
