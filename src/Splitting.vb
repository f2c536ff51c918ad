Public Class Splitting

    ''' <summary>
    ''' ACI 318 check of the minimum spacing, edge distance and member thickness that preclude
    ''' splitting (D.8 in 318-05 to 318-11, 17.7 in 318-14, 17.9 in 318-19) for the installation
    ''' case chosen. Reads the layout from the forms, so openfile can call it while the dialog is
    ''' not shown, and sets Splitting_Safe to "OK" or to the reason it fails.
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim da As Double = Val(AnchorProperties.da_Box.Text)
        Dim hef As Double = Val(AnchorProperties.hef_Box.Text)
        ' Post-installed types: the selected product's da, and its hef except for adhesive, as the run takes them.
        Dim type As String = AnchorProperties.AnchorType_Combo.Text
        If {"Adhesive", "Undercut", "Expansion", "Screw"}.Contains(type) And AnchorProperties.AnchorList.SelectedIndices.Count > 0 Then
            Dim item As Integer = AnchorProperties.AnchorList.SelectedIndices(0)
            da = diap(item)
            If type <> "Adhesive" Then hef = hefp(item)
        End If
        Dim ha As Double = Val(Form1.Hc_Box.Text)
        Dim sec As String = "D.8"
        If code = "ACI 318-14" Then sec = "17.7"
        If code = "ACI 318-19" Then sec = "17.9"

        ' Minimum spacing 4da for untorqued cast-in anchors, 6da otherwise. Minimum edge distance
        ' 6da for torqued cast-in, undercut, screw and adhesive anchors, 8da for torque-controlled
        ' and 10da for displacement-controlled expansion anchors (no product test data); for
        ' untorqued cast-in anchors it is the cover of reinforcement, which is not checked here.
        Dim ks As Integer = IIf(Option1.Checked, 4, 6)
        Dim kc As Integer = 0
        If Option2.Checked Or Option3.Checked Or Option6.Checked Then kc = 6
        If Option4.Checked Then kc = 8
        If Option5.Checked Then kc = 10

        Dim edge As Double = Math.Min(Math.Min(Val(Form1.CL_Box.Text), Val(Form1.CR_Box.Text)), Math.Min(Val(Form1.CT_Box.Text), Val(Form1.CB_Box.Text)))
        Splitting_Safe = "OK"
        If (Val(Form1.Column_Box.Text) > 1 And Val(Form1.Sx_Box.Text) < ks * da) Or (Val(Form1.Row_Box.Text) > 1 And Val(Form1.Sy_Box.Text) < ks * da) Then
            Splitting_Safe = "Spacing < " & ks & "da (" & sec & ")"
        End If
        If edge < kc * da Then Splitting_Safe = "Edge distance < " & kc & "da (" & sec & ")"
        ' Expansion, undercut and screw anchors: hef not more than the greater of 2ha/3 and ha - 4 in.
        If (Option3.Checked Or Option4.Checked Or Option5.Checked) And hef > Math.Max(2 * ha / 3, ha - 4) Then
            Splitting_Safe = "hef > max(2ha/3, ha - 4) (" & sec & ")"
        End If
        Result_Label.Text = "Concrete splitting: " & Splitting_Safe
    End Sub

    Private Sub Option_CheckedChanged(sender As Object, e As EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged, Option3.CheckedChanged, Option4.CheckedChanged, Option5.CheckedChanged, Option6.CheckedChanged
        indexchange = 1
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' The verdict follows the case chosen even when Check was not pressed.
        Button1_Click(sender, e)
        Me.Close()
    End Sub
End Class
