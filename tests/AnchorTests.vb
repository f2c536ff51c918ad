''' <summary>
''' Tests the AnchorProperties dialog through the project's default form: the product list a
''' post-installed type loads, the fields a product sets, the save/open round trip of type,
''' condition and multi-selection, and a steel grade's strengths. All tests share this form and the
''' module-level fields, so each one sets the options it relies on.
''' </summary>
Public Class AnchorTests
    ''' <summary>
    ''' This is the default instance, so state left by one test is seen by the next.
    ''' </summary>
    Private ReadOnly A As AnchorProperties = WindowsApplication1.My.MyProject.Forms.AnchorProperties

    <Fact>
    Public Sub PostInstalledListComesFromDatabase()
        WindowsApplication1.My.MyProject.Forms.MaterialProperties.ConCrack_Combo.Text = "No"
        SDCat = "A or B"
        A.AnchorType_Combo.Text = "Headed Bolt"
        ' A Headed Bolt type fills no product rows.
        Assert.Equal(0, A.AnchorList.Items.Count)
        A.AnchorType_Combo.Text = "Expansion"
        Dim rows = A.AnchorList.Items.Cast(Of String)().Where(Function(s) s.StartsWith("Sample Co")).ToList()
        Assert.Equal(3, rows.Count)
        Assert.Contains("Sample Wedge W", rows(2))
        ' the 1/2 in. wedge has no uncracked pullout value, so its cracked one is raised by 1.4
        A.LoadProduct(2)
        Assert.Equal(0.5!, CSng(D))
        Assert.Equal(3.25!, CSng(H))
        Assert.Equal(3000.0!, CSng(Npp))
        Assert.Equal(1.4!, CSng(CHIcp))
        Assert.Equal(7000.0!, CSng(Vsap))
    End Sub

    <Fact>
    Public Sub SaveAndOpenKeepTheSelection()
        A.Show()
        A.AnchorType_Combo.Text = "Screw"
        A.AnchorType_Combo.Text = "Expansion"
        A.AnchorList.SetSelected(0, True)
        ' Two rows are selected, so the saved selection holds more than one index.
        A.AnchorList.SetSelected(2, True)
        A.CondBox.Text = "Saturated"
        A.SaveAndClose()
        Assert.False(A.Visible)
        ' The entries of AncPropSave from index 16 on are the selected indices, as text.
        Assert.Equal({"0", "2"}, AncPropSave.Skip(16).ToArray())

        filepath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "anchor-test.txt")
        filesave(1)
        ' only the anchor lines are read back, so the other dialogs' state plays no part
        IO.File.WriteAllLines(filepath, IO.File.ReadAllLines(filepath).Where(Function(l) l.StartsWith("TACH") Or l.StartsWith("AN")))
        ' Type and condition are changed before opening, so the asserts show that openfile
        ' restores them.
        A.AnchorType_Combo.Text = "Screw"
        A.CondBox.Text = "Dry"
        openfile(1)
        Assert.Equal("Expansion", A.AnchorType_Combo.Text)
        Assert.Equal("Saturated", A.CondBox.Text)
        Assert.Equal({0, 2}, A.AnchorList.SelectedIndices.Cast(Of Integer)().ToArray())
        Assert.Equal({"0", "2"}, AncPropSave.Skip(16).ToArray())
    End Sub

    <Fact>
    Public Sub SteelGradeGivesItsStrengths()
        A.AnchorType_Combo.Text = "Headed Bolt"
        A.SteelType_Combo.Text = "OTHER"
        Assert.False(A.futa_Box.ReadOnly)
        ' A listed grade fills futa and fy and locks fy_Box, whereas "OTHER" leaves the boxes
        ' editable.
        A.SteelType_Combo.Text = "ASTM F 1554 Grade 55"
        Assert.Equal("75000", A.futa_Box.Text)
        Assert.Equal("55000", A.fy_Box.Text)
        Assert.True(A.fy_Box.ReadOnly)
        ' adhesive rods take theirs from the Rod table
        A.AnchorType_Combo.Text = "Adhesive"
        A.SteelType_Combo.Text = "ASTM A193 Gr.B7-CS"
        Assert.Equal("125000", A.futa_Box.Text)
        Assert.Equal("105000", A.fy_Box.Text)
    End Sub

End Class
