Public Class ProjectFileTests
    Private Shared Function TempFile() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "proj" & Guid.NewGuid().ToString("N") & ".txt")
    End Function

    <Fact>
    Public Sub SavedProjectReopensWithTheInputsOfEveryDialog()
        Dim f = WindowsApplication1.My.MyProject.Forms.Form1
        Dim ap = WindowsApplication1.My.MyProject.Forms.AnchorProperties
        Dim mp = WindowsApplication1.My.MyProject.Forms.MaterialProperties
        Dim ld = WindowsApplication1.My.MyProject.Forms.Loads
        Dim cp = WindowsApplication1.My.MyProject.Forms.CodePreferences
        Dim sp = WindowsApplication1.My.MyProject.Forms.Splitting
        Dim pi = WindowsApplication1.My.MyProject.Forms.ProjectInformation
        ap.AnchorType_Combo.Text = "Headed Bolt"
        Dim inputs As New Dictionary(Of Control, String) From {
            {pi.ProjectTitle_Box, "Pump base"}, {f.Grid_Combo, "Perimeter"}, {f.AnchorNo_Box, "10"}, {f.Row_Box, "3"},
            {f.Column_Box, "4"}, {f.Sx_Box, "6"}, {f.CT_Box, "9"}, {f.Lpx_Box, "21"}, {f.ex_Box, "1.5"}, {f.Hc_Box, "24"},
            {ap.da_Box, "0.75"}, {ap.hef_Box, "8"}, {ap.Abrg_Box, "0.91"}, {ap.SteelType_Combo, "ASTM F 1554 Grade 55"},
            {mp.fc_Box, "5000"}, {mp.ConType_Combo, "Sand-Light-Wt"}, {mp.Grout_Combo, "Yes"},
            {ld.Nu_Box, "12"}, {ld.Vuy_Box, "-3"}, {ld.Muzseis_force_Box, "4"},
            {cp.Code_Combo, "ACI 318-14"}, {cp.SDC_Combo, "B"}, {cp.Overstrength_Box, "2.5"}}
        f.BasePlate_CheckBox.Checked = True
        ifplate = "Yes"
        For Each kv In inputs
            kv.Key.Text = kv.Value
        Next
        sp.Option4.Checked = True
        ap.SaveAndClose()
        filepath = TempFile()
        filesave(1)
        For Each kv In inputs
            kv.Key.Text = If(TypeOf kv.Key Is ComboBox, CType(kv.Key, ComboBox).Items(0).ToString, "1")
        Next
        sp.Option1.Checked = True
        openfile(1)
        For Each kv In inputs
            Assert.Equal(kv.Value, kv.Key.Text)
        Next
        Assert.True(sp.Option4.Checked)
        Assert.True(f.BasePlate_CheckBox.Checked)
    End Sub

    <Fact>
    Public Sub OpeningKeepsTheExtraAnchorListEntries()
        Dim lines As New List(Of String) From {"TACH.  Type of Anchor = ".PadRight(39) & "Adhesive"}
        Dim saved() As String = {"Adhesive", "0.5", "0.142", "", "", "6", "12", "Hammer Drill", "180", "Dry", "Continuous", "110", "", "", "", "Yes", "0", "2"}
        For j = 0 To saved.Length - 1
            lines.Add(("AN" & j.ToString("00") & ".").PadRight(39) & saved(j))
        Next
        code = "ACI 318-19"
        ifplate = "Yes"
        filepath = TempFile()
        IO.File.WriteAllLines(filepath, lines)
        openfile(1)
        Assert.Equal(18, AncPropSave.Length)
        Assert.Equal("0", AncPropSave(16))
        Assert.Equal("2", AncPropSave(17))
        Assert.Equal({0, 2}, WindowsApplication1.My.MyProject.Forms.AnchorProperties.AnchorList.SelectedIndices.Cast(Of Integer)())
    End Sub
End Class
