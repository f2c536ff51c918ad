''' <summary>
''' Checks the project file round trip through filesave and openfile on the shared dialog instances.
''' Typed inputs, option buttons and checkboxes from every dialog are saved to a temp file,
''' overwritten with other values, then read back and compared. The second test saves a file, starts
''' a new project with the New button, and shows that Save then opens a Save As dialog and leaves
''' the earlier file as it was. Both tests rely on the module variable filepath naming the file that
''' filesave writes.
''' </summary>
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
        ' Maps each control to the text expected after reopening; the combo values are entries
        ' from the combos' own lists.
        Dim inputs As New Dictionary(Of Control, String) From {
            {pi.ProjectTitle_Box, "Pump base"}, {f.Grid_Combo, "Perimeter"}, {f.AnchorNo_Box, "10"}, {f.Row_Box, "3"},
            {f.Column_Box, "4"}, {f.Sx_Box, "6"}, {f.CT_Box, "9"}, {f.Lpx_Box, "21"}, {f.ex_Box, "1.5"}, {f.Hc_Box, "24"},
            {ap.da_Box, "0.75"}, {ap.hef_Box, "8"}, {ap.Abrg_Box, "0.91"}, {ap.SteelType_Combo, "ASTM F 1554 Grade 55"},
            {mp.fc_Box, "5000"}, {mp.ConType_Combo, "Sand-Light-Wt"}, {mp.Grout_Combo, "Yes"}, {mp.D629x_Box, "7.5"},
            {ld.Nu_Box, "12"}, {ld.Vuy_Box, "-3"}, {ld.Muzseis_force_Box, "4"},
            {cp.Code_Combo, "ACI 318-14"}, {cp.SDC_Combo, "B"}, {cp.Overstrength_Box, "2.5"}}
        f.BasePlate_CheckBox.Checked = True
        ifplate = "Yes"
        For Each kv In inputs
            kv.Key.Text = kv.Value
        Next
        sp.Option4.Checked = True
        cp.Weld_Checkbox.Checked = True
        ap.SaveAndClose()
        filepath = TempFile()
        ' filesave writes to filepath, which was just set to a fresh temp name.
        filesave(1)
        For Each kv In inputs
            ' Every input is overwritten before reopening, combos with their first item and boxes
            ' with 1, so the later comparison shows what openfile restored.
            kv.Key.Text = If(TypeOf kv.Key Is ComboBox, CType(kv.Key, ComboBox).Items(0).ToString, "1")
        Next
        ' Option1 and the cleared weld box are the opposite of the saved state, so these checks
        ' also show restored values.
        sp.Option1.Checked = True
        cp.Weld_Checkbox.Checked = False
        openfile(1)
        For Each kv In inputs
            Assert.Equal(kv.Value, kv.Key.Text)
        Next
        Assert.True(sp.Option4.Checked)
        Assert.True(cp.Weld_Checkbox.Checked)
        Assert.True(f.BasePlate_CheckBox.Checked)
    End Sub

    <Fact>
    Public Sub SaveAfterNewAsksForANewFileAndLeavesTheEarlierOne()
        Dim f = WindowsApplication1.My.MyProject.Forms.Form1
        f.AnchorNo_Box.Text = "4"
        filepath = TempFile()
        ' The path is copied aside because filepath is a shared module variable.
        Dim earlier = filepath
        filesave(1)
        ' The saved text is kept so the end of the test can show that nothing rewrote the file.
        Dim saved = IO.File.ReadAllText(earlier)
        f.AnchorNo_Box.Text = "6"
        indexchange = 0
        f.NewToolStripButton.PerformClick()
        ' Save now opens the Save As dialog; the user cancels it.
        Dim asked As String = Nothing
        ' The timer ticks inside the modal dialog's message loop, records the title of each open
        ' form other than Form1, and closes it.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot f).ToList()
                                   asked = m.Text
                                   m.Close()
                               Next
                           End Sub
        t.Start()
        ' PerformClick returns only after the dialog has closed, so the timer can be stopped right
        ' after it.
        f.SaveToolStripButton.PerformClick()
        t.Stop()
        Assert.Equal("Save As", asked)
        ' Unchanged content shows that cancelling the dialog left the earlier file untouched.
        Assert.Equal(saved, IO.File.ReadAllText(earlier))
    End Sub
End Class
