Public Class MaterialProperties

    ''' <summary>
    ''' The combos take only their listed items: typed characters are thrown away.
    ''' </summary>
    Private Sub Combo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ConType_Combo.KeyPress, ConCrack_Combo.KeyPress, Grout_Combo.KeyPress, Tension_Combo.KeyPress, Shear_Combo.KeyPress
        e.Handled = True
    End Sub

    Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ConType_Combo.SelectedIndexChanged, ConCrack_Combo.SelectedIndexChanged, Grout_Combo.SelectedIndexChanged, Tension_Combo.SelectedIndexChanged
        indexchange = 1
    End Sub

    Private Sub Shear_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Shear_Combo.SelectedIndexChanged
        indexchange = 1
        ' The edge reinforcement choices apply only with supplementary shear reinforcement; "No"
        ' is the first choice, as openfile reads an old "Option 1".
        EdgeOption1.Enabled = (Shear_Combo.Text = "Yes")
        EdgeOption2.Enabled = EdgeOption1.Enabled
        EdgeOption3.Enabled = EdgeOption1.Enabled
        If Shear_Combo.Text <> "Yes" Then EdgeOption1.Checked = True
    End Sub

    Private Sub Box_TextChanged(sender As Object, e As EventArgs) Handles fc_Box.TextChanged, epsilon0_Box.TextChanged, epsilonu_Box.TextChanged, EdgeOption1.CheckedChanged, EdgeOption2.CheckedChanged, EdgeOption3.CheckedChanged
        indexchange = 1
    End Sub

    ''' <summary>
    ''' A nonzero design strength of anchor reinforcement marks the flag "Yes" and is the value
    ''' filesave writes; zero or blank marks "No".
    ''' </summary>
    Private Sub D529_Box_TextChanged(sender As Object, e As EventArgs) Handles D529_Box.TextChanged
        D529 = IIf(Val(D529_Box.Text) <> 0, "Yes", "No")
        Tcb529 = Val(D529_Box.Text)
    End Sub

    Private Sub D629x_Box_TextChanged(sender As Object, e As EventArgs) Handles D629x_Box.TextChanged
        D629x = IIf(Val(D629x_Box.Text) <> 0, "Yes", "No")
        Vcb629x = Val(D629x_Box.Text)
    End Sub

    Private Sub D629y_Box_TextChanged(sender As Object, e As EventArgs) Handles D629y_Box.TextChanged
        D629y = IIf(Val(D629y_Box.Text) <> 0, "Yes", "No")
        Vcb629y = Val(D629y_Box.Text)
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Closing a dialog shown with ShowDialog only hides it, so the values stay for the run.
        Me.Close()
    End Sub
End Class
