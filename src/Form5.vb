''' <summary>
''' Asked by Form1_FormClosing when the inputs have unsaved changes.
''' </summary>
Public Class Form5
    Private Sub Yes_Button_Click(sender As Object, e As EventArgs) Handles Yes_Button.Click
        ' Save works as Save As when there is no file yet; a cancelled Save As leaves indexchange
        ' set, so the window stays open.
        Form1.SaveToolStripButton.PerformClick()
        If indexchange = 0 Then No_Button_Click(sender, e) Else Close()
    End Sub

    Private Sub No_Button_Click(sender As Object, e As EventArgs) Handles No_Button.Click
        Close()
        ' Set after closing this prompt: leaving it can validate a box on Form1, which marks a change.
        indexchange = 0
        Form1.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Close()
    End Sub
End Class
