''' <summary>
''' Form where the user picks the ACI 318 edition, seismic category, load-combination source and
''' attachment options. Each handler copies its control's value into variables held outside the form
''' as soon as the control changes. Choosing an edition in Code_Combo drives most of the form: it
''' refills LC_Combo, shows or hides the section-reference labels, and enables or fixes the
''' overstrength and anchor-reinforcement inputs here and on MaterialProperties. It also rewrites
''' label texts on MaterialProperties and Loads. When Title equals the free-edition title, the
''' attachment-load and overstrength boxes are not read, and their variables keep whatever they held
''' before.
''' </summary>
Public Class CodePreferences

    ''' <summary>
    ''' Nothing runs on load, so the controls show their preset states until the user changes one of
    ''' them.
    ''' </summary>
    Private Sub CodePreferences_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Check_CheckedChanged(sender As Object, e As EventArgs) Handles Stmin_Checkbox.CheckedChanged, Weld_Checkbox.CheckedChanged
        ' This handler is raised for both checkboxes alongside each box's own handler below; it
        ' only sets the indexchange flag and does not look at which box changed or its state.
        indexchange = 1
    End Sub

    Private Sub SDC_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SDC_Combo.SelectedIndexChanged
        ' Text is read rather than SelectedIndex, so SDCat holds the displayed item string.
        SDCat = SDC_Combo.Text
    End Sub

    Private Sub Code_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Code_Combo.SelectedIndexChanged
        ' code is set before the branches, so both If chains use the new edition. An edition text
        ' matching none of the five leaves every control as it was and falls to the Appendix D
        ' wording at the end.
        code = Code_Combo.Text

        ' One bold font, made at the first change, is applied to LC_Combo, not Code_Combo, each
        ' time the edition changes.
        Static CodeBoldFont As New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
        LC_Combo.Font = CodeBoldFont

        If code = "ACI 318-05" Then
            D529 = "No"
            D629x = "No"
            D629y = "No"


            ' For 05, the D529/D629 flags become "No" and the matching boxes are zeroed and
            ' disabled. The later editions only re-enable the boxes and leave their values and
            ' flags as they were.
            MaterialProperties.D529_Box.Text = Format(0, "0.0")
            MaterialProperties.D629x_Box.Text = Format(0, "0.0")
            MaterialProperties.D629y_Box.Text = Format(0, "0.0")

            MaterialProperties.D529_Box.Enabled = False
            MaterialProperties.D629x_Box.Enabled = False
            MaterialProperties.D629y_Box.Enabled = False


            ' Setting the text raises Overstrength_Box_TextChanged, so omega becomes 2.5 here
            ' unless the free-edition title is active; the box is then locked so that 05 and 08
            ' keep that value.
            Overstrength_Box.Text = "2.5"
            Overstrength_Box.Enabled = False

            D3343_Label.Visible = False
            D335_08_Label.Visible = False
            D335_05_Label.Visible = True
            D3334_Label.Visible = False
            D336_Label.Visible = False
            IBC1908_Label.Visible = True
            ' Items and text are cleared first, then this edition's choices are added and Text is
            ' set to one of them. That makes the item the selection, which updates LC through
            ' LC_Combo_SelectedIndexChanged.
            LC_Combo.Items.Clear()
            LC_Combo.Text = String.Empty
            LC_Combo.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
            LC_Combo.Text = "ACI 318 Section 9.2"

            ' Adhesive anchors are refused for 05 and 08: the edition is forced to 19, and code is
            ' also set directly, so the second If chain below writes the 19 wording on this pass
            ' even though the control changes above were made for 05.
            If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
                MessageBox.Show("Adhesive anchors are not allowed in " & code & ". Quick Anchor switches to ACI 318-19.")
                Code_Combo.Text = "ACI 318-19"
                code = "ACI 318-19"
            End If

        ElseIf code = "ACI 318-08" Then
            MaterialProperties.D529_Box.Enabled = True
            MaterialProperties.D629x_Box.Enabled = True
            MaterialProperties.D629y_Box.Enabled = True

            Overstrength_Box.Text = "2.5"
            Overstrength_Box.Enabled = False

            D3343_Label.Visible = False
            D335_08_Label.Visible = True
            D335_05_Label.Visible = False
            D3334_Label.Visible = False
            D336_Label.Visible = True
            IBC1908_Label.Visible = False
            LC_Combo.Items.Clear()
            LC_Combo.Text = String.Empty
            LC_Combo.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
            LC_Combo.Text = "ACI 318 Section 9.2"

            If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
                MessageBox.Show("Adhesive anchors are not allowed in " & code & ". Quick Anchor switches to ACI 318-19.")
                Code_Combo.Text = "ACI 318-19"
                code = "ACI 318-19"
            End If

        ElseIf code = "ACI 318-11" Then
            MaterialProperties.D529_Box.Enabled = True
            MaterialProperties.D629x_Box.Enabled = True
            MaterialProperties.D629y_Box.Enabled = True
            ' Under the free-edition title the overstrength box keeps its current enabled state,
            ' which is disabled if 05 or 08 was chosen earlier. Otherwise the box is opened for
            ' input and keeps its current text, for example 2.5 left over from 05.
            If Title = "Quick Anchor v3 Free Edition" Then
                'empty
            Else
                Overstrength_Box.Enabled = True
            End If

            D3343_Label.Visible = True
            D335_08_Label.Visible = False
            D335_05_Label.Visible = False
            D3334_Label.Visible = True
            D336_Label.Visible = False
            IBC1908_Label.Visible = False
            LC_Combo.Items.Clear()
            LC_Combo.Text = String.Empty
            LC_Combo.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
            LC_Combo.Text = "ACI 318 Section 9.2"
        ElseIf code = "ACI 318-14" Then
            MaterialProperties.D529_Box.Enabled = True
            MaterialProperties.D629x_Box.Enabled = True
            MaterialProperties.D629y_Box.Enabled = True
            If Title = "Quick Anchor v3 Free Edition" Then
                'empty
            Else
                Overstrength_Box.Enabled = True
            End If

            D3343_Label.Visible = True
            D335_08_Label.Visible = False
            D335_05_Label.Visible = False
            D3334_Label.Visible = True
            D336_Label.Visible = False
            IBC1908_Label.Visible = False
            LC_Combo.Items.Clear()
            LC_Combo.Text = String.Empty
            ' 14 and 19 offer a single load-combination choice, section 5.3, in place of the two
            ' choices used by 05 through 11.
            LC_Combo.Items.Add("ACI 318 Section 5.3")
            LC_Combo.Text = "ACI 318 Section 5.3"
        ElseIf code = "ACI 318-19" Then
            MaterialProperties.D529_Box.Enabled = True
            MaterialProperties.D629x_Box.Enabled = True
            MaterialProperties.D629y_Box.Enabled = True
            If Title = "Quick Anchor v3 Free Edition" Then
                'empty
            Else
                Overstrength_Box.Enabled = True
            End If

            D3343_Label.Visible = True
            D335_08_Label.Visible = False
            D335_05_Label.Visible = False
            D3334_Label.Visible = True
            D336_Label.Visible = False
            IBC1908_Label.Visible = False
            LC_Combo.Items.Clear()
            LC_Combo.Text = String.Empty
            LC_Combo.Items.Add("ACI 318 Section 5.3")
            LC_Combo.Text = "ACI 318 Section 5.3"
        End If

        ' Label texts are chosen apart from the control states: 14 and 19 insert the code string
        ' into chapter 17 references, while every other value, including 05, 08 and 11, gets fixed
        ' Appendix D wording.
        If code = "ACI 318-14" Then
            MaterialProperties.D529_Label.Text = "If anchor reinforcement for tension is provided in accordance with " & code & " [17.4.2.9] and Fig [R17.4.2.9], " & _
                "enter the design strength of anchor reinforcement (0.75 As fy)"
            MaterialProperties.D629_Label.Text = "If anchor reinforcement for shear is provided in accordance with " & code & " [17.5.2.9] " & ControlChars.NewLine & _
                "and Fig [R17.5.2.9], enter the design strength of anchor reinforcement (0.75 As fy)"
            Stmin_Label.Text = "The minimum thickness of steel attachments is greater of 3/8 in. and half the anchor diameter AND reinforcement is provided at the corners " & ControlChars.NewLine & _
                "(for applying " & code & " [17.5.2.3])"
            D3343_Label.Text = " - Per " & code & " sections 17.2.3.4.3(b) and 17.2.3.4.3(c) for tension, and 17.2.3.5.3(a) and 17.2.3.5.3(b) for shear"
            D3334_Label.Text = " - Per " & code & " sections 17.2.3.4.3(d) for tension, and 17.2.3.5.3(c) for shear"
            Loads.Sustain_GroupBox.Text = "Sustained loads. For adhesive anchors only, see 17.3.1.2"
        ElseIf code = "ACI 318-19" Then
            MaterialProperties.D529_Label.Text = "If anchor reinforcement for tension is provided in accordance with " & code & " [17.5.2.1(a)] and Fig [R17.5.2.1a], " & _
                "enter the design strength of anchor reinforcement (0.75 As fy)"
            MaterialProperties.D629_Label.Text = "If anchor reinforcement for shear is provided in accordance with " & code & " [17.5.2.1(b)] " & ControlChars.NewLine & _
                "and Fig [R17.5.2.1b], enter the design strength of anchor reinforcement (0.75 As fy)"
            Stmin_Label.Text = "The minimum thickness of steel attachments is greater of 3/8 in. and half the anchor diameter AND reinforcement is provided at the corners " & ControlChars.NewLine & _
                "(for applying " & code & " [17.7.2.2.2])"
            D3343_Label.Text = " - Per " & code & " sections 17.10.5.3(b) and 17.10.5.3(c) for tension, and 17.10.6.3(a) and 17.10.6.3(b) for shear"
            D3334_Label.Text = " - Per " & code & " sections 17.10.5.3(d) for tension, and 17.10.6.3(c) for shear"
            Loads.Sustain_GroupBox.Text = "Sustained loads. For adhesive anchors only, see 17.5.2.2"
        Else
            MaterialProperties.D529_Label.Text = "If anchor reinforcement for tension is provided in accordance with ACI 318 [D.5.2.9] and Fig [RD.5.2.9], " & _
                "enter the design strength of anchor reinforcement (0.75 As fy)"
            MaterialProperties.D629_Label.Text = "If anchor reinforcement for shear is provided in accordance with ACI 318 [D.6.2.9] " & ControlChars.NewLine & _
                "and Fig [RD.6.2.9], enter the design strength of anchor reinforcement (0.75 As fy)"
            Stmin_Label.Text = "The minimum thickness of steel attachments is greater of 3/8 in. and half the anchor diameter AND reinforcement is provided at the corners " & ControlChars.NewLine & _
                "(for applying ACI 318 [D.6.2.3])"
            ' These two texts name 318-11 for every edition that reaches this branch, but the
            ' D3343 and D3334 labels are made visible only by the 11, 14 and 19 branches, so among
            ' 05, 08 and 11 they show only for 11.
            D3343_Label.Text = " - Per ACI 318-11 sections D.3.3.4.3(b) and D.3.3.4.3(c) for tension, and D.3.3.5.3(a) and D.3.3.5.3(b) for shear"
            D3334_Label.Text = " - Per ACI 318-11 sections D.3.3.4.3(d) for tension, and D.3.3.5.3(c) for shear"
            Loads.Sustain_GroupBox.Text = "Sustained loads. For adhesive anchors only, see D.4.1.2"
        End If
    End Sub

    Private Sub LC_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LC_Combo.SelectedIndexChanged
        LC = LC_Combo.Text
    End Sub

    Private Sub Weld_Checkbox_CheckedChanged(sender As Object, e As EventArgs) Handles Weld_Checkbox.CheckedChanged
        ' Two separate Ifs cover both states, so welded is "Yes" or "No" after any change of the
        ' box.
        If Weld_Checkbox.Checked = True Then
            welded = "Yes"
        End If
        If Weld_Checkbox.Checked = False Then
            welded = "No"
        End If
    End Sub

    Private Sub Stmin_Checkbox_CheckedChanged(sender As Object, e As EventArgs) Handles Stmin_Checkbox.CheckedChanged
        If Stmin_Checkbox.Checked = True Then
            ' Same pattern as the weld box: D623 follows the checkbox as "Yes" or "No".
            D623 = "Yes"
        End If
        If Stmin_Checkbox.Checked = False Then
            D623 = "No"
        End If
    End Sub


    Private Sub Tension_Box_TextChanged(sender As Object, e As EventArgs) Handles Tension_Box.TextChanged
        ' Val reads leading numeric text and stops at the first character it cannot use, so "12.5
        ' kips" gives 12.5 and an empty or non-numeric box gives 0. Under the free-edition title,
        ' Nuatt is left unchanged.
        If Title = "Quick Anchor v3 Free Edition" Then
            'empty
        Else
            Nuatt = Val(Tension_Box.Text)
        End If
    End Sub

    Private Sub ShearX_Box_TextChanged(sender As Object, e As EventArgs) Handles ShearX_Box.TextChanged
        If Title = "Quick Anchor v3 Free Edition" Then
            'empty
        Else
            ' Same rule as Tension_Box: Vuxatt takes Val of the text, so "-3" gives -3, and it is
            ' not touched under the free-edition title.
            Vuxatt = Val(ShearX_Box.Text)
        End If
    End Sub

    Private Sub ShearY_Box_TextChanged(sender As Object, e As EventArgs) Handles ShearY_Box.TextChanged
        If Title = "Quick Anchor v3 Free Edition" Then
            'empty
        Else
            ' Vuyatt follows ShearY_Box the same way, with a blank box giving 0.
            Vuyatt = Val(ShearY_Box.Text)
        End If
    End Sub

    Private Sub Overstrength_Box_TextChanged(sender As Object, e As EventArgs) Handles Overstrength_Box.TextChanged
        If Title = "Quick Anchor v3 Free Edition" Then
            'empty
        Else
            ' omega also changes when the edition handler writes 2.5 into this box for 05 and 08,
            ' because that assignment raises this event.
            omega = Val(Overstrength_Box.Text)
        End If
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' No values are copied on close, since each handler above has already stored its control's
        ' value when that control changed.
        Me.Close()
    End Sub
End Class
