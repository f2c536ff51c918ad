''' <summary>
''' Drives the application's shared form instances through their boxes, combos and handlers, then
''' checks the module-level results. It covers the splitting verdict for a 2 x 2 group, the
''' load-combination list and overstrength value each code edition sets, the sustained-load group's
''' enabled state per anchor type, and the calculator's thread-count and head-size pair. Every test
''' reaches its forms through the Forms field, so each one sees the state earlier tests left on the
''' same instances. For that reason each test sets the anchor type it depends on before acting.
''' </summary>
Public Class InputFormsTests
    ''' <summary>
    ''' My.Forms keeps one default instance per form type, so these are the same form objects the
    ''' other test classes use.
    ''' </summary>
    Private Shared ReadOnly Forms As WindowsApplication1.My.MyProject.MyForms = WindowsApplication1.My.MyProject.Forms

    <Fact>
    Public Sub SplittingVerdictFailsForAnEdgeDistanceBelowTheMinimum()
        code = "ACI 318-19"
        Dim f1 = Forms.Form1
        f1.Column_Box.Text = "2" : f1.Row_Box.Text = "2"
        f1.Sx_Box.Text = "6" : f1.Sy_Box.Text = "6"
        f1.CL_Box.Text = "5" : f1.CR_Box.Text = "10" : f1.CT_Box.Text = "10" : f1.CB_Box.Text = "10"
        f1.Hc_Box.Text = "12"
        Forms.AnchorProperties.da_Box.Text = "0.75"
        Forms.AnchorProperties.hef_Box.Text = "6"
        ' Torque-controlled expansion anchor, the selected product Sample Wedge W of da 0.5 in.
        ' (not the hidden cast-in da): edge distance at least 8da = 4 in.
        Forms.AnchorProperties.AnchorType_Combo.Text = "Expansion"
        Forms.AnchorProperties.AnchorList.ClearSelected()
        Forms.AnchorProperties.AnchorList.SetSelected(2, True)
        Forms.Splitting.Option4.Checked = True
        ' The click handler is called directly with Form1 as the sender, and Splitting_Safe holds
        ' the verdict text it leaves behind.
        Forms.Splitting.Button1_Click(f1, EventArgs.Empty)
        Assert.Equal("OK", Splitting_Safe)

        ' Only the left edge changes, and that flips the verdict: 5 in. meets the 4 in. minimum of
        ' 8 x 0.5, while 3 in. does not.
        f1.CL_Box.Text = "3"
        Forms.Splitting.Button1_Click(f1, EventArgs.Empty)
        Assert.Equal("Edge distance < 8da (17.9)", Splitting_Safe)
    End Sub

    <Fact>
    Public Sub EachEditionSetsItsLoadCombinationsAndOverstrengthRule()
        Dim c = Forms.CodePreferences
        ' 318-08 turns adhesive anchors away with a message box
        Forms.AnchorProperties.AnchorType_Combo.Text = "Headed Bolt"
        c.Code_Combo.Text = "ACI 318-19"
        c.Overstrength_Box.Text = "1.5"
        ' Typing 1.5 under 318-19 and then switching to 318-08 shows that the edition change
        ' replaces the typed value with 2.5 and locks the box.
        c.Code_Combo.Text = "ACI 318-08"
        Assert.Equal({"ACI 318 Section 9.2", "ACI 318 Appendix C"}, c.LC_Combo.Items.Cast(Of String)())
        Assert.Equal("ACI 318 Section 9.2", LC)
        Assert.Equal(2.5, CDbl(omega))
        Assert.False(c.Overstrength_Box.Enabled)

        ' 318-05 locks the anchor reinforcement boxes; a later edition opens them again
        c.Code_Combo.Text = "ACI 318-05"
        ' Passing through 318-05 first shows that the later edition re-opens the boxes the earlier
        ' one locked and cuts the list to a single combination.
        c.Code_Combo.Text = "ACI 318-14"
        Assert.Equal({"ACI 318 Section 5.3"}, c.LC_Combo.Items.Cast(Of String)())
        Assert.Equal("ACI 318 Section 5.3", LC)
        Assert.True(c.Overstrength_Box.Enabled)
        Assert.True(Forms.MaterialProperties.D529_Box.Enabled And Forms.MaterialProperties.D629y_Box.Enabled)
    End Sub

    <Fact>
    Public Sub SustainedLoadsAreOpenForAdhesiveAnchorsOnly()
        Dim loadsForm = Forms.Loads
        Forms.AnchorProperties.AnchorType_Combo.Text = "Adhesive"
        ' The same instance is enabled after one Show and disabled after the next, so the state
        ' follows the anchor type current when the form is shown.
        loadsForm.Show()
        Assert.True(loadsForm.Sustain_GroupBox.Enabled)
        loadsForm.Hide()
        Forms.AnchorProperties.AnchorType_Combo.Text = "Headed Bolt"
        loadsForm.Show()
        Assert.False(loadsForm.Sustain_GroupBox.Enabled)
        loadsForm.Hide()
    End Sub

    <Fact>
    Public Sub CalculatorKeepsATypedThreadCountAndHeadSizeTogether()
        Forms.AnchorProperties.AnchorType_Combo.Text = "Headed Bolt"
        ' Form6 is built fresh rather than taken from My.Forms, and Using disposes it so no
        ' calculator stays open for later tests.
        Using calc As New Form6()
            calc.Combo1.Text = "1/2"
            calc.Text3.Text = "11"
            calc.Text4.Text = "0.9"
            Assert.Equal({"11", "0.9"}, {calc.Text3.Text, calc.Text4.Text})
            ' Retyping the thread count must leave the typed head size of 0.9 in place rather than
            ' refilling it from the 1/2 size.
            calc.Text3.Text = "12"
            Assert.Equal({"12", "0.9"}, {calc.Text3.Text, calc.Text4.Text})
        End Using
    End Sub
End Class
