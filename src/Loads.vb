Public Class Loads

    ''' <summary>
    ''' Every load box takes numbers only, with the filter of Form1's ex_Box_KeyPress.
    ''' </summary>
    Private Sub Box_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Nu_Box.KeyPress, Mux_Box.KeyPress, Muy_Box.KeyPress, Vux_Box.KeyPress, Vuy_Box.KeyPress, Muz_Box.KeyPress, Nuseis_force_Box.KeyPress, Muxseis_force_Box.KeyPress, Muyseis_force_Box.KeyPress, Vuxseis_force_Box.KeyPress, Vuyseis_force_Box.KeyPress, Muzseis_force_Box.KeyPress, Nus_Box.KeyPress, Muxs_Box.KeyPress, Muys_Box.KeyPress
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.Handled = True
        If Asc(e.KeyChar) = 46 Then
            If sender.Text.IndexOf(e.KeyChar) <> -1 Then e.Handled = True
        End If
        If Asc(e.KeyChar) = 45 Then
            If Val(sender.Text) = 0 Then sender.Text = "" : sender.Select(0, 0)
            If sender.Text.IndexOf(e.KeyChar) <> -1 Or sender.Text.length <> 0 Then e.Handled = True
        End If
    End Sub

    Private Sub Box_TextChanged(sender As Object, e As EventArgs) Handles Nu_Box.TextChanged, Mux_Box.TextChanged, Muy_Box.TextChanged, Vux_Box.TextChanged, Vuy_Box.TextChanged, Muz_Box.TextChanged, Nuseis_force_Box.TextChanged, Muxseis_force_Box.TextChanged, Muyseis_force_Box.TextChanged, Vuxseis_force_Box.TextChanged, Vuyseis_force_Box.TextChanged, Muzseis_force_Box.TextChanged, Nus_Box.TextChanged, Muxs_Box.TextChanged, Muys_Box.TextChanged
        indexchange = 1
    End Sub

    Private Sub Loads_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Sustained loads are used (and saved) for adhesive anchors only.
        If Me.Visible Then Sustain_GroupBox.Enabled = (AnchorProperties.AnchorType_Combo.Text = "Adhesive")
    End Sub

    ''' <summary>
    ''' Draws the symbol of each sustained load, with its subscript, to the left of its box.
    ''' </summary>
    Private Sub Sustain_GroupBox_Paint(sender As Object, e As PaintEventArgs) Handles Sustain_GroupBox.Paint
        Dim symbols() As String = {"N", "M", "M"}
        Dim subscripts() As String = {"ua,s", "ux,s", "uy,s"}
        Dim boxes() As TextBox = {Nus_Box, Muxs_Box, Muys_Box}
        Dim subfont As New Font(Sustain_GroupBox.Font.FontFamily, 7, FontStyle.Bold)
        For k As Integer = 0 To 2
            Dim x As Single = boxes(k).Left - 60
            e.Graphics.DrawString(symbols(k), Sustain_GroupBox.Font, Brushes.Black, x, boxes(k).Top + 2)
            e.Graphics.DrawString(subscripts(k), subfont, Brushes.Black, x + 12, boxes(k).Top + 8)
            e.Graphics.DrawString("=", Sustain_GroupBox.Font, Brushes.Black, x + 44, boxes(k).Top + 2)
        Next
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Closing a dialog shown with ShowDialog only hides it, so the values stay for the run.
        Me.Close()
    End Sub
End Class
