Imports System.Reflection

Public Class MainWindowTests
    ''' <summary>
    ''' Every test resets the layout to Grid, because the perimeter test leaves Perimeter behind on
    ''' the shared Form1.
    ''' </summary>
    Private Shared Function Main() As Form1
        Dim f = WindowsApplication1.My.MyProject.Forms.Form1
        f.Grid_Combo.Text = "Grid"
        Return f
    End Function

    <Fact>
    Public Sub GridCountGivesRowsAndColumns()
        Dim f = Main()
        f.AnchorNo_Box.Text = "12"
        ' Calling the validating handler directly turns 12 grid anchors into 3 rows of 4 and
        ' unlocks the spacing box.
        f.AnchorNo_Box_Validating(f.AnchorNo_Box, EventArgs.Empty)
        Assert.Equal("3", f.Row_Box.Text)
        Assert.Equal("4", f.Column_Box.Text)
        Assert.False(f.Sx_Box.ReadOnly)
    End Sub

    <Fact>
    Public Sub PerimeterCountGivesRowsAndColumns()
        Dim f = Main()
        f.Grid_Combo.Text = "Perimeter"
        f.AnchorNo_Box.Text = "10"
        ' A 3 by 4 perimeter holds 4 + 4 anchors in the top and bottom rows plus one on each side
        ' of the middle row, which makes 10.
        f.AnchorNo_Box_Validating(f.AnchorNo_Box, EventArgs.Empty)
        Assert.Equal("3", f.Row_Box.Text)
        Assert.Equal("4", f.Column_Box.Text)
    End Sub

    <Fact>
    Public Sub ZeroResetsTheLayout()
        Dim f = Main()
        f.AnchorNo_Box.Text = "6"
        f.AnchorNo_Box_Validating(f.AnchorNo_Box, EventArgs.Empty)
        f.Sx_Box.Text = "4"
        f.AnchorNo_Box.Text = "0"
        ' A count of 0 clears the row and spacing boxes and locks the spacing box again.
        f.AnchorNo_Box_Validating(f.AnchorNo_Box, EventArgs.Empty)
        Assert.Equal("", f.Row_Box.Text)
        Assert.Equal("", f.Sx_Box.Text)
        Assert.True(f.Sx_Box.ReadOnly)
    End Sub

    <Fact>
    Public Sub LeavingASpacingBoxRedrawsWithTheTypedValue()
        Dim f = Main()
        f.AnchorNo_Box.Text = "4"
        f.AnchorNo_Box_Validating(f.AnchorNo_Box, EventArgs.Empty)
        Dim before = f.Arrange_Picture.Image
        indexchange = 0
        f.Sx_Box.Text = "7.5"
        ' Modified is set by hand because assigning Text in code clears it.
        f.Sx_Box.Modified = True
        f.Layout_Validating(f.Sx_Box, EventArgs.Empty)
        Assert.NotSame(before, f.Arrange_Picture.Image)
        Assert.Equal(7.5!, GetType(Form1).GetField("SCOL1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
        ' indexchange starts at 0, so the value 1 shows that this edit set it.
        Assert.Equal(1, indexchange)
    End Sub
End Class
